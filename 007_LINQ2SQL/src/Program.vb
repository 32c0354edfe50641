' Starts frmLINQ2SQL, with adaptations to Mono's data binding. Mono's CurrencyManager tells the
' chained BindingSources and the grids about a new list before it moves its position onto it,
' so a chained source or a grid that then reads the current row fails when the new list is
' shorter than the old position, or when the parent still stands at -1. Hence:
' - the designer's chain is undone before the form loads (the customers are still at -1);
'   LoadFromTables chains the sources again;
' - when the current customer or order becomes another one, the grids that follow it are let
'   go before the lists under them are replaced (and the orders go back to their first row, on
'   which the details depend), and bound again once the change is through; a grid also finds
'   its columns' properties only when its DataSource is set.
Module Program

    <STAThread()>
    Sub Main()
        Application.Run(CreateForm())
    End Sub

    Friend Function CreateForm() As frmLINQ2SQL
        Dim frm As New frmLINQ2SQL
        Dim rebindPending As Boolean = False
        Dim rebind As MethodInvoker = Sub()
                                          rebindPending = False
                                          frm.OrdersDataGridView.DataSource = frm.OrdersBindingSource
                                          frm.Order_DetailsDataGridView.DataSource = frm.Order_DetailsBindingSource
                                      End Sub
        Dim release As Action(Of Boolean) = Sub(orders As Boolean)
                                                If orders Then frm.OrdersDataGridView.DataSource = Nothing
                                                frm.Order_DetailsDataGridView.DataSource = Nothing
                                                If Not rebindPending AndAlso frm.IsHandleCreated Then
                                                    rebindPending = True
                                                    frm.BeginInvoke(rebind)
                                                End If
                                            End Sub
        Dim customer As Object = Nothing, order As Object = Nothing
        AddHandler frm.CustomerBindingSource.CurrentChanged, Sub()
                                                                  If frm.CustomerBindingSource.Current Is customer Then Return
                                                                  customer = frm.CustomerBindingSource.Current
                                                                  release(True)
                                                                  If frm.OrdersBindingSource.Count > 0 Then frm.OrdersBindingSource.Position = 0
                                                              End Sub
        AddHandler frm.OrdersBindingSource.CurrentChanged, Sub()
                                                                If frm.OrdersBindingSource.Current Is order Then Return
                                                                order = frm.OrdersBindingSource.Current
                                                                release(False)
                                                            End Sub
        frm.OrdersDataGridView.DataSource = Nothing
        frm.Order_DetailsDataGridView.DataSource = Nothing
        frm.Order_DetailsBindingSource.DataSource = Nothing
        frm.OrdersBindingSource.DataSource = Nothing
        AddHandler frm.Load, Sub() rebind()
        Return frm
    End Function

End Module
