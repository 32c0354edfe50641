' Starts frmLINQ2SQL, with adaptations to Mono's data binding. Mono's CurrencyManager tells the
' chained BindingSources and the grids about a new list before it moves its position onto it,
' so a chained source or a grid that then reads the current row fails when the new list is
' shorter than the old position. Hence:
' - an orders or details list that is replaced by one that ends before the position (the
'   customer's last order deleted, a new order's empty details), or a list with rows that
'   replaces an empty one under a current parent row, has its position set right (Refresh)
'   before the grid or the chained details read it;
' - when the current customer or order becomes another one, the grids that follow it are let
'   go before the lists under them are replaced (and the orders go back to their first row, on
'   which the details depend), and bound again once the change is through; a grid also finds
'   its columns' properties only when its DataSource is set; a reload, which replaces the
'   customers, does the same first, from the first customer;
' - the form's PositionChanged handlers run only on a move, after the text boxes show the new
'   row, and the orders' one once a grid's click is through (RaiseOnMovesOnly);
' - a click on a grid's new row adds one row, and the orders grid's Delete key asks the form
'   first (GridInputFilter).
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
        ' The details source is let go here; LoadFromTables chains it again after the handler below,
        ' so that the handler runs before the details read the orders.
        frm.Order_DetailsBindingSource.DataSource = Nothing
        For Each source As BindingSource In {frm.OrdersBindingSource, frm.Order_DetailsBindingSource}
            Dim cm As CurrencyManager = source.CurrencyManager, parent = If(source Is frm.OrdersBindingSource, frm.CustomerBindingSource, frm.OrdersBindingSource)
            AddHandler cm.MetaDataChanged, Sub() If cm.Position >= cm.Count OrElse (cm.Position < 0 AndAlso parent.Position >= 0) Then cm.Refresh()
        Next
        RaiseOnMovesOnly(frm, frm.CustomerBindingSource, "CustomerBindingSource_PositionChanged", False)
        RaiseOnMovesOnly(frm, frm.OrdersBindingSource, "OrdersBindingSource_PositionChanged", True)
        Application.AddMessageFilter(New GridInputFilter With {.Grid = frm.OrdersDataGridView, .Source = frm.OrdersBindingSource, .Release = release, .Orders = True})
        Application.AddMessageFilter(New GridInputFilter With {.Grid = frm.Order_DetailsDataGridView, .Source = frm.Order_DetailsBindingSource, .Release = release})
        Dim reload = DirectCast([Delegate].CreateDelegate(GetType(EventHandler), frm, "btnReload_Click"), EventHandler)
        RemoveHandler frm.btnReload.Click, reload
        AddHandler frm.btnReload.Click, Sub(sender As Object, e As EventArgs)
                                            release(True)
                                            frm.CustomerBindingSource.Position = 0
                                            If frm.OrdersBindingSource.Count > 0 Then frm.OrdersBindingSource.Position = 0
                                            reload(sender, e)
                                        End Sub
        Return frm
    End Function

    ' The form's PositionChanged handlers reload the grids in Queries mode. Mono differs from .NET
    ' three ways here, so the handler is called through this:
    ' - it raises PositionChanged on every reset of a list, also when the position stays (loading
    '   the details resets the orders, whose handler would load the details again, endlessly);
    ' - it raises it before the bound text boxes show the new row (the orders query reads them);
    ' - an orders grid that moves the position on a click still works on its rows afterwards, so
    '   the orders handler, which resets that grid, runs once the click is through.
    Private Sub RaiseOnMovesOnly(ByVal frm As frmLINQ2SQL, ByVal source As BindingSource, ByVal handlerName As String, ByVal afterward As Boolean)
        Dim handler = DirectCast([Delegate].CreateDelegate(GetType(EventHandler), frm, handlerName), EventHandler)
        RemoveHandler source.PositionChanged, handler
        Dim last As Integer = source.Position
        AddHandler source.PositionChanged, Sub(sender As Object, e As EventArgs)
                                               If source.Position = last Then Return
                                               last = source.Position
                                               For Each b As Binding In source.CurrencyManager.Bindings
                                                   b.ReadValue()
                                               Next
                                               If afterward AndAlso frm.IsHandleCreated Then
                                                   frm.BeginInvoke(handler, sender, e)
                                               Else
                                                   handler(sender, e)
                                               End If
                                           End Sub
    End Sub

    ' Two inputs that Mono's grid handles unlike .NET's:
    ' - it adds a row as soon as its new row is entered, and a second one as it moves onto the
    '   first: a click on the new row is taken here and adds the one row that the form fills in,
    '   with the grid let go meanwhile (it would put the row after its new row);
    ' - it removes the selected rows on the Delete key without raising UserDeletingRow, whose
    '   handler (the orders') asks for the confirmation: the event is raised here first, as the
    '   grid raises it on .NET, and a cancelled row stays. The grid loses its other rows as it
    '   removes one, so it is bound again afterwards.
    Private NotInheritable Class GridInputFilter
        Implements IMessageFilter

        Public Grid As DataGridView
        Public Source As BindingSource
        Public Release As Action(Of Boolean)
        Public Orders As Boolean

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            If Grid.IsDisposed OrElse m.HWnd <> Grid.Handle Then Return False
            If m.Msg = &H201 Then
                Dim lParam As Integer = m.LParam.ToInt32()
                If Grid.NewRowIndex < 0 OrElse Grid.HitTest(lParam And &HFFFF, lParam >> 16).RowIndex <> Grid.NewRowIndex Then Return False
                Release(Orders)
                Source.Position = Source.IndexOf(Source.AddNew())
                Source.EndEdit()
                Return True
            End If
            If m.Msg <> &H100 OrElse CInt(m.WParam) <> Keys.Delete OrElse Not Orders Then Return False
            For Each row As DataGridViewRow In Grid.SelectedRows
                If row.IsNewRow Then Continue For
                Dim e As New DataGridViewRowCancelEventArgs(row)
                GetType(DataGridView).GetMethod("OnUserDeletingRow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid, New Object() {e})
                If e.Cancel Then Return True
            Next
            Grid.BeginInvoke(Release, True)
            Return False
        End Function
    End Class

End Module
