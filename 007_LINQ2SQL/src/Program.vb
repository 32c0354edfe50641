' Starts frmLINQ2SQL, with two adaptations to Mono's data binding:
' - a BindingSource chained by DataMember fails when its parent gets its first rows (the parent
'   still stands at position -1 when the child asks for the current row), so the designer's chain
'   is undone before the form loads, and again when Queries or SProc is chosen, before LoadFromLinq
'   replaces the customers under it (from the first customer, as a new list starts there);
'   LoadFromTables chains the sources again;
' - a DataGridView finds its columns' properties only when its DataSource is set, so the grids
'   are bound again once the form's Load has given the sources their rows.
Module Program

    <STAThread()>
    Sub Main()
        Application.Run(CreateForm())
    End Sub

    Friend Function CreateForm() As frmLINQ2SQL
        Dim frm As New frmLINQ2SQL
        Dim unchain As EventHandler = Sub(sender As Object, e As EventArgs)
                                          If sender Is frm OrElse DirectCast(sender, RadioButton).Checked Then
                                              frm.Order_DetailsBindingSource.DataSource = Nothing
                                              frm.OrdersBindingSource.DataSource = Nothing
                                              frm.CustomerBindingSource.Position = 0
                                          End If
                                      End Sub
        unchain(frm, EventArgs.Empty)
        AddHandler frm.optLinqQueries.CheckedChanged, unchain
        AddHandler frm.optLinqSproc.CheckedChanged, unchain
        AddHandler frm.Load, Sub()
                                 frm.OrdersDataGridView.DataSource = Nothing
                                 frm.OrdersDataGridView.DataSource = frm.OrdersBindingSource
                                 frm.Order_DetailsDataGridView.DataSource = Nothing
                                 frm.Order_DetailsDataGridView.DataSource = frm.Order_DetailsBindingSource
                             End Sub
        Return frm
    End Function

End Module
