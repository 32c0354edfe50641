' Binds grids of customers, their orders and order details to a LINQ to SQL data context, and lets
' the user browse, add, randomly modify and delete orders while timing each action and showing the
' SQL the context logs. One context lives for the whole form, so every query and change goes
' through the same change tracker until ProcessChanges submits it. The option buttons choose how
' data loads. Tables mode chains the binding sources through association DataMembers. The query
' and stored-procedure modes rebind the order and detail grids with fresh queries whenever the
' customer or order position moves. intOrderID and strProductIDs carry state from the grid loaders
' and GetNewOrder into GetNewDetail, and blnIsLoaded stops the contact-name handler from enabling
' Submit while bindings move.
Imports System.IO
Imports System.Data.Linq
Imports System.Text

Public Class frmLINQ2SQL
    'dataContext
    Private dcNwind As NwindLINQDataContext
    ''' <summary>
    ''' The context writes its generated SQL to swLog, which appends into sbLog; each action clears
    ''' sbLog first and copies it to txtLog afterwards, so the log box shows only that action's SQL.
    ''' </summary>
    Private sbLog As New StringBuilder
    Private swLog As New IO.StringWriter(sbLog)
    ''' <summary>
    ''' False while bindings are being moved, so ContactNameTextBox_TextChanged ignores text changes
    ''' caused by loading or navigation rather than typing.
    ''' </summary>
    Private blnIsLoaded As Boolean
    ''' <summary>
    ''' OrderID of the current order, set by LoadOrder_DetailsGrid and given to each new detail by
    ''' GetNewDetail; 0 when no order is current.
    ''' </summary>
    Private intOrderID As Integer
    ''' <summary>
    ''' Space-separated product IDs already used in the order being filled, checked by GetNewDetail
    ''' and cleared by GetNewOrder.
    ''' </summary>
    Private strProductIDs As String

    Private Sub frmLINQ2SQL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnIsLoaded = False

        dcNwind = New NwindLINQDataContext()   'construct the dataContext instance

        ' Set before the first load so the SQL from that load lands in the log.
        dcNwind.Log = swLog
        LoadFromTables()
        ' DoEvents lets pending binding messages from the load run while blnIsLoaded is still
        ' False, so they cannot enable Submit.
        Application.DoEvents()
        blnIsLoaded = True
    End Sub

    Private Sub btnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReload.Click
        ' Either query-based mode goes through LoadFromLinq; otherwise the whole-table binding is
        ' rebuilt.
        If optLinqQueries.Checked Or optLinqSproc.Checked Then
            LoadFromLinq()
        Else
            LoadFromTables()
        End If
    End Sub

    Private Sub LoadFromTables()
        'load the binding sources from tables. This loads all customers and all products so it's slow.
        Try
            Dim sw As New Stopwatch
            sbLog.Length = 0
            sbLog.Append("Load from Tables (All Customers)" & vbCrLf)
            sw.Start()
            ' Binding the whole table makes the customer grid enumerate it, pulling every
            ' customer. The Orders and Order_Details DataMembers then follow the entity
            ' associations from the current customer and current order, so the child grids track
            ' the parent position without any handler.
            CustomerBindingSource.DataSource = dcNwind.Customers
            OrdersBindingSource.DataSource = CustomerBindingSource
            OrdersBindingSource.DataMember = "Orders"
            Order_DetailsBindingSource.DataSource = OrdersBindingSource
            Order_DetailsBindingSource.DataMember = "Order_Details"
            ' Elapsed milliseconds become seconds with up to three decimals, e.g. 1234 ms shows as
            ' 1.234.
            txtTime.Text = Format((sw.ElapsedMilliseconds / 1000), "0.###")
            txtLog.Text = sbLog.ToString
            sw = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Exception Loading BindingSources from Tables")
        End Try
    End Sub

    Private Sub LoadFromLinq()
        Dim sw As New Stopwatch

        sbLog.Length = 0
        sbLog.Append("LoadFromLinq Procedure (US Customers)" & vbCrLf)
        sw.Start()
        If optLinqSproc.Checked Then
            ' The stored-procedure method takes the country as its argument; the query branch
            ' filters on the same country, translated into the SQL it sends.
            CustomerBindingSource.DataSource = dcNwind.uspGetCustomersByCountry("USA")
        Else
            CustomerBindingSource.DataSource = From Custs In dcNwind.Customers _
                                                            Where Custs.Country = "USA" _
                                                            Select Custs
        End If

        ' Orders must be rebound first, because LoadOrder_DetailsGrid reads whichever order is
        ' current in OrdersBindingSource.
        LoadOrdersGrid()
        LoadOrder_DetailsGrid()

        txtTime.Text = Format((sw.ElapsedMilliseconds / 1000), "0.###")
        txtLog.Text = sbLog.ToString
        sw = Nothing
    End Sub

    Private Sub LoadOrdersGrid()
        'allow the oreders grid to be loaded independently so the row order can be changed on orderID
        OrdersBindingSource.DataMember = ""
        ' DataMember is cleared first so the "Orders" member left by tables mode is not looked up
        ' on the query result. The query is deferred and runs when the binding source enumerates
        ' it, filtered on the customer ID in the text box, newest order first.
        OrdersBindingSource.DataSource = From Ords In dcNwind.Orders _
                                                        Where Ords.CustomerID = CustomerIDTextBox.Text _
                                                        Order By Ords.OrderID Descending _
                                                        Select Ords

        ' ResetBindings(True) tells bound controls that both the list and its schema changed, so
        ' the grid rebuilds from the new query.
        OrdersBindingSource.ResetBindings(True)
        OrdersDataGridView.Refresh()
    End Sub

    Private Sub LoadOrder_DetailsGrid()

        Dim objOrder As Order_

        'load the Order_DetailsBindingSource BEFORE OrdersBindingSource
        'because the Orders DataGridView moves the row to the top when the
        'ShippedDate changes in Beta 1 and it's Order_Details aren't populated.
        objOrder = CType(OrdersBindingSource.Current, Order_)
        ' A customer with no orders has no current order, and so no details. New details take
        ' this order's ID.
        intOrderID = If(objOrder Is Nothing, 0, objOrder.OrderID)

        ' DataMember is cleared for the same reason as in LoadOrdersGrid; the detail query reads
        ' intOrderID when the binding source enumerates it.
        Order_DetailsBindingSource.DataMember = ""
        Order_DetailsBindingSource.DataSource = From Dtls In dcNwind.Order_Details _
                                                                   Where Dtls.OrderID = intOrderID _
                                                                   Select Dtls

        OrdersBindingSource.ResetBindings(True)
        OrdersDataGridView.Refresh()

    End Sub

    Private Sub CustomerBindingSource_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerBindingSource.PositionChanged
        ' Queries and SProc modes reload the child grids here. Tables mode relies on the
        ' DataMember chain.
        If optLinqQueries.Checked Or optLinqSproc.Checked Then
            ' A freshly bound order list already sits at position 0, where MoveFirst raises no
            ' PositionChanged, so the order handler is called directly to load the first order's
            ' details.
            LoadOrdersGrid()
            OrdersBindingSource.MoveFirst()
            OrdersBindingSource_PositionChanged(Nothing, Nothing)
        End If
    End Sub

    Private Sub OrdersBindingSource_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OrdersBindingSource.PositionChanged
        ' Skipped when the customer has no orders, since there is then no current order whose
        ' details could be loaded.
        If (optLinqQueries.Checked Or optLinqSproc.Checked) AndAlso OrdersBindingSource.Current IsNot Nothing Then
            LoadOrder_DetailsGrid()
        End If
    End Sub

    ''' <summary>
    ''' Only shows a message; new rows are supplied by the AddingNew handlers below.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        Dim strMessage As String
        strMessage = "INSERT operations with autoincrement primary keys no longer work reliably with Beta 1." & vbCrLf & vbCrLf & _
            "According to the LINQ to SQL team, data binding should be better in Beta 2. This application will be updated when Beta 2 releases."

        MsgBox(strMessage, MsgBoxStyle.Exclamation, "Beta 1 INSERT with Autoincrement Problem")
    End Sub

    Private Sub OrdersBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles OrdersBindingSource.AddingNew
        ' Setting NewObject makes the binding source add this filled-in order instead of
        ' constructing an empty one, and EndEdit commits it to the list at once.
        e.NewObject = GetNewOrder()
        OrdersBindingSource.EndEdit()
        btnSubmitChanges.Enabled = True
    End Sub

    Public Function GetNewOrder() As Order_
        'allow adding new orders by creating a new instance with random data and binding the control to it
        Dim objNewOrder As New Order_

        With objNewOrder
            ' Customer and shipping fields come from the current customer's text boxes, and the
            ' rest is random. Rnd() is in [0, 1), so CInt(1 + Rnd() * 8) gives 1 to 9 after
            ' rounding; e.g. Rnd() = 0.3 gives 3.4, so EmployeeID is 3. ShipVia gets 1 to 3, and
            ' Freight 10 to 60 rounded to two decimals.
            .CustomerID = CustomerIDTextBox.Text
            .EmployeeID = CInt(1 + Rnd() * 8)
            .OrderDate = Today
            ' Due two weeks after today.
            .RequiredDate = DateAdd(DateInterval.Day, 14, Today)
            .ShipVia = CInt(1 + Rnd() * 2)
            .Freight = Math.Round(10 + Rnd() * 50, 2)
            .ShipName = CompanyNameTextBox.Text
            .ShipAddress = AddressTextBox.Text
            .ShipCity = CityTextBox.Text
            .ShipRegion = RegionTextBox.Text
            .ShipPostalCode = PostalCodeTextBox.Text
            .ShipCountry = CountryTextBox.Text
        End With

        'reset productIDS for next add
        strProductIDs = ""

        Return objNewOrder
    End Function

    Private Sub Order_DetailsBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles Order_DetailsBindingSource.AddingNew
        e.NewObject = GetNewDetail()
        Order_DetailsBindingSource.EndEdit()
        btnSubmitChanges.Enabled = True
    End Sub

    Public Function GetNewDetail() As Order_Detail
        Dim objNewOrderDetail As New Order_Detail
        ' Before any order has been added strProductIDs is Nothing, so it starts as a single space
        ' to make Contains callable.
        If strProductIDs Is Nothing Then strProductIDs = " "
        With objNewOrderDetail
            .OrderID = intOrderID
            ' Product IDs are drawn from 1 to 77 and redrawn while the drawn number's text already
            ' occurs in strProductIDs; e.g. with " 12 7 " a draw of 7 is redrawn.
            .ProductID = CInt(1 + Rnd() * 76)
            Do Until Not strProductIDs.Contains(.ProductID.ToString)
                .ProductID = CInt(1 + Rnd() * 76)
            Loop
            ' The product is kept, so the order's next detail takes another one.
            strProductIDs &= .ProductID.ToString & " "

            ' Quantity runs from 1 to 51 after rounding, and the Select picks the highest tier
            ' reached. Rnd() = 0.5 gives 26 and a 0.15 discount, while a quantity under 5 matches
            ' no case and keeps the Discount the new object starts with.
            .Quantity = CShort(1 + Rnd() * 50)
            .UnitPrice = Math.Round(1 + Rnd() * 75, 2)
            Select Case .Quantity
                Case Is >= 50
                    .Discount = 0.2
                Case Is >= 25
                    .Discount = 0.15
                Case Is >= 10
                    .Discount = 0.1
                Case Is >= 5
                    .Discount = 0.05
            End Select
        End With

        Return objNewOrderDetail
    End Function

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        'change the quantity and freight amounts of all modified orders and details
        sbLog.Length = 0
        ' Timing starts after the log is cleared, so only this update's SQL and duration are
        ' shown.
        Dim sw As New Stopwatch
        sw.Start()

        ' Deferred query over the current customer's orders; each order it returns is tracked by
        ' dcNwind, so the assignments below become pending updates rather than immediate writes.
        Dim objOrders2Modify = From ord In dcNwind.Orders _
                               Where ord.CustomerID = CustomerIDTextBox.Text _
                               Select ord

        'modify Orders and Details that match CustomerID
        For Each objOrder As Order_ In objOrders2Modify
            With objOrder
                .EmployeeID = 1 + CInt(Rnd() * 8)
                ' Every date moves one day later. RequiredDate is read through .Value, so each
                ' order needs a RequiredDate, while ShippedDate is shifted only when set.
                .OrderDate = DateAdd(DateInterval.Day, 1, .OrderDate)
                .RequiredDate = DateAdd(DateInterval.Day, 1, .RequiredDate.Value)
                If .ShippedDate IsNot Nothing Then
                    .ShippedDate = DateAdd(DateInterval.Day, 1, .ShippedDate.Value)
                End If
                ' The new ShipVia of 1 to 3 decides the freight change: Freight 32.38 becomes
                ' 35.62 with ShipVia 1, 29.14 with ShipVia 2, and stays 32.38 with ShipVia 3.
                .ShipVia = 1 + CInt(Rnd() * 2)
                If .Freight IsNot Nothing Then
                    'increase or decrease the freight by 10%
                    Select Case .ShipVia
                        Case 1
                            .Freight = CDec(Math.Round(1.1 * CDbl(.Freight.Value), 2))
                        Case 2
                            .Freight = CDec(Math.Round(0.9 * CDbl(.Freight.Value), 2))
                        Case 3
                            'no change for air, they claim machine wear and tear is irrelevant
                    End Select
                End If

                'get the parent's corresponding details
                Dim objOrderDetails2Modify = From dtl In dcNwind.Order_Details _
                                       Where dtl.OrderID = .OrderID _
                                       Select dtl

                'change details for this order
                For Each objOrderDetail As Order_Detail In objOrderDetails2Modify
                    With objOrderDetail
                        ' Same quantity, price and discount rule as GetNewDetail, except that a
                        ' detail whose new quantity is below 5 keeps its previous Discount.
                        .Quantity = CShort(1 + Rnd() * 50)
                        .UnitPrice = Math.Round(1 + Rnd() * 75, 2)
                        Select Case .Quantity
                            Case Is >= 50
                                .Discount = 0.2
                            Case Is >= 25
                                .Discount = 0.15
                            Case Is >= 10
                                .Discount = 0.1
                            Case Is >= 5
                                .Discount = 0.05
                        End Select
                    End With
                Next

            End With
        Next

        Application.DoEvents()
        ' All updates collected above go to the database in one ProcessChanges call, which also
        ' resolves concurrency conflicts.
        ProcessChanges()

        OrdersDataGridView.Refresh()
        Order_DetailsDataGridView.Refresh()
        txtTime.Text = Format((sw.ElapsedMilliseconds / 1000), "0.###")
        txtLog.Text = sbLog.ToString

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        'delete added orders and details
        Dim strMessage As String
        Dim rtnValue As Integer
        ' 11077 is the bound used by both delete choices; only orders above it are ever removed.
        strMessage = "Click Yes to delete all Orders with OrderID > 11077 or " & vbCrLf & vbCrLf & _
                     "Click No to delete the last " & nudAddOrders.Value.ToString & " orders or " & vbCrLf & vbCrLf & _
                     "Click Cancel to abandon deleting orders."
        rtnValue = MsgBox(strMessage, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Delete Added Orders")
        ' The log and timer start after the dialog, so time spent answering is not counted; Cancel
        ' exits before anything is removed.
        sbLog.Length = 0
        Dim sw As New Stopwatch
        sw.Start()

        If rtnValue = vbYes Then 'delete everthing with OrderID > 11077

            ' Details are removed before orders so no detail is left pointing at a removed order;
            ' the removals stay pending until ProcessChanges.
            Dim objOrder2Delete = From objDetail In dcNwind.Order_Details _
                                Where objDetail.OrderID > 11077 _
                                Order By objDetail.OrderID Descending _
                                Select objDetail
            'delete all orderdetails with OrderID > 11077
            For Each objDetail As Order_Detail In objOrder2Delete
                dcNwind.Order_Details.Remove(objDetail)
            Next


            Dim objOrder2Delete2 = From objOrder In dcNwind.Orders _
                                  Where objOrder.OrderID > 11077 _
                                  Order By objOrder.OrderID Descending _
                                  Select objOrder
            'delete all orders with OrderID > 11077
            For Each objOrder As Order_ In objOrder2Delete2
                dcNwind.Orders.Remove(objOrder)
            Next

        ElseIf rtnValue = vbNo Then
            'delete the last n orders in ID order
            '12/9/07: adding a .tolist to this query kill deleting orders. Don't ask me why.
            Dim objOrder2Delete3 = From objOrder In dcNwind.Orders _
                                  Where objOrder.OrderID > 11077 _
                                  Order By objOrder.OrderID Descending _
                                  Select objOrder Take CInt(nudAddOrders.Value)


            ' Take keeps the highest IDs above 11077: with nudAddOrders at 3 and orders 11078 to
            ' 11082, orders 11082, 11081 and 11080 are removed together with each one's details.
            For Each objOrder As Order_ In objOrder2Delete3
                'create a query for the details of this order
                Dim objDetails2Delete4 = From objDetail In dcNwind.Order_Details _
                                      Where objDetail.OrderID = objOrder.OrderID _
                                      Order By objDetail.OrderID Descending _
                                      Select objDetail


                'delete all the orderdetail that matched it
                For Each objDetail As Order_Detail In objDetails2Delete4
                    dcNwind.Order_Details.Remove(objDetail)
                Next
                'delete the order that matched it
                dcNwind.Orders.Remove(objOrder)
            Next
        Else
            Exit Sub 'they cancelled the operation
        End If

        ' Reloading in the current mode rebinds the grids so removed rows disappear.
        ProcessChanges()
        btnReload_Click(Nothing, Nothing)

        txtTime.Text = Format((sw.ElapsedMilliseconds / 1000), "0.###")
        txtLog.Text = sbLog.ToString
    End Sub

    Private Sub ProcessChanges()
        'display the concurrency values
        Try
            ' ContinueOnConflict attempts every change and gathers all conflicts before throwing,
            ' so the loop below can resolve them together.
            dcNwind.SubmitChanges(System.Data.Linq.ConflictMode.ContinueOnConflict)
        Catch cex As ChangeConflictException

            ' One prompt is shown per conflicting member, but the count in the message is of
            ' conflicting objects: two conflicting orders with three changed members each give six
            ' prompts that all say 2.
            For Each cc As ObjectChangeConflict In dcNwind.ChangeConflicts

                For Each m As MemberChangeConflict In cc.MemberConflicts
                    Dim strMessage As String
                    Dim intResponse As Integer

                    strMessage = dcNwind.ChangeConflicts.Count.ToString & " concurrency conflict(s) have been detected in " & _
                        "Object '" & cc.Object.ToString & "', " & _
                        "Member '" & m.Member.Name & "'" & vbCrLf & _
                        "Original Value = " & Convert.ToString(m.OriginalValue) & vbCrLf & _
                        "Current Value = " & Convert.ToString(m.CurrentValue) & vbCrLf & _
                        "Database Value = " & Convert.ToString(m.DatabaseValue) & vbCrLf & vbCrLf & _
                        "Click Yes to force the Refresh method to " & _
                        "keep the Current value that has been changed, but update the other values with " & _
                        "the database values." & vbCrLf & _
                        "Click No to force the Refresh method to " & _
                        "swap the Original value with the values retrieved from the database. " & _
                        "No current value is modified." & vbCrLf & _
                        "Click Cancel to force the Refresh method to " & _
                        "override all the current values with the values from the database."
                    intResponse = MsgBox(strMessage, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation, "Concurency Conflict Resolution for " & cc.Object.ToString)

                    ' Any answer other than Yes or No, including closing the box, takes the
                    ' OverwriteCurrentValues branch.
                    If intResponse = vbYes Then
                        m.Resolve(RefreshMode.KeepChanges)
                    ElseIf intResponse = vbNo Then
                        m.Resolve(RefreshMode.KeepCurrentValues)
                    Else
                        m.Resolve(RefreshMode.OverwriteCurrentValues)
                    End If

                Next
            Next

            ' With every member resolved, the changes are submitted again, this time stopping at
            ' the first conflict.
            dcNwind.SubmitChanges(ConflictMode.FailOnFirstConflict)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.Exclamation, "Non-Concurrency Exception Submitting Changes")
        End Try


    End Sub

    Private Sub OrdersDataGridView_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles OrdersDataGridView.UserAddedRow
        ' EndEdit commits the grid's row edit to the bound list, and Submit is enabled so the
        ' pending change can be sent.
        OrdersDataGridView.EndEdit()
        btnSubmitChanges.Enabled = True
    End Sub

    Private Sub OrdersDataGridView_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles OrdersDataGridView.UserDeletedRow
        OrdersDataGridView.EndEdit()
        btnSubmitChanges.Enabled = True
    End Sub

    ''' <summary>
    ''' Handling DataError replaces the grid's default error dialog with this message box.
    ''' </summary>
    Private Sub Order_DetailsDataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles Order_DetailsDataGridView.DataError
        Dim strMessage As String
        strMessage = "DataGridView data binding no longer works reliably with Beta 1." & vbCrLf & vbCrLf & _
            "According to the LINQ to SQL team, data binding should be better in Beta 2. This application will be updated when Beta 2 releases."
        MsgBox(strMessage, MsgBoxStyle.Exclamation, "Beta 1 DataBinding Problems")

    End Sub

    Private Sub Order_DetailsDataGridView_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles Order_DetailsDataGridView.UserAddedRow
        Order_DetailsDataGridView.EndEdit()
        btnSubmitChanges.Enabled = True
    End Sub

    Private Sub Order_DetailsDataGridView_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles Order_DetailsDataGridView.UserDeletedRow
        Order_DetailsDataGridView.EndEdit()
        btnSubmitChanges.Enabled = True
    End Sub

    Private Sub OrdersDataGridView_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles OrdersDataGridView.UserDeletingRow
        'repeated to address weird results with Dims defined at the top of the procedure
        Dim intOrderID As Integer = CInt(e.Row.Cells(0).Value)
        ' The OrderID is read from the row's first cell before the row leaves the grid; the local
        ' intOrderID hides the field, so the order used by GetNewDetail is unchanged.
        Dim strMessage As String = "Click Yes to delete OrderID " & intOrderID.ToString & _
            " or No to retain the order."
        If MsgBox(strMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Preparing to Delete OrderID " & intOrderID.ToString) = MsgBoxResult.Yes Then

            ' Details are removed first, then the order, and ProcessChanges submits both at once
            ' while the row is still being deleted from the grid.
            Dim objOrder2Delete = From dtl In dcNwind.Order_Details _
                                 Select dtl _
                                 Where dtl.OrderID = intOrderID

            For Each objDetail As Order_Detail In objOrder2Delete
                dcNwind.Order_Details.Remove(objDetail)
            Next

            Dim objOrder2Delete2 = From ord In dcNwind.Orders _
                                Select ord _
                                Where ord.OrderID = intOrderID

            'delete the order that matched it
            For Each objOrder As Order_ In objOrder2Delete2
                dcNwind.Orders.Remove(objOrder)
            Next

            'submit the changes
            ProcessChanges()

        Else
            ' No keeps the row in the grid and the order with its customer.
            e.Cancel = True
        End If

    End Sub

    Private Sub btnSubmitChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ProcessChanges()
        btnSubmitChanges.Enabled = False
    End Sub


    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        ' Navigation clears blnIsLoaded so the contact name changing with the new customer does
        ' not enable Submit; DoEvents lets pending binding messages run before the flag is set
        ' again.
        blnIsLoaded = False
        CustomerBindingSource.MoveFirst()
        Application.DoEvents()
        blnIsLoaded = True
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        'have to manually prevent current row from going negative
        If CustomerBindingSource.Position = 0 Then
            Exit Sub
        Else
            blnIsLoaded = False
            CustomerBindingSource.MovePrevious()
            Application.DoEvents()
            blnIsLoaded = True
        End If
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        'manually prevent current row from going out of bounds
        If CustomerBindingSource.Position >= CustomerBindingSource.Count - 1 Then
            ' With an empty list Position is -1 and Count - 1 is also -1, so the move is skipped
            ' then too.
            Exit Sub
        Else
            blnIsLoaded = False
            CustomerBindingSource.MoveNext()
            Application.DoEvents()
            blnIsLoaded = True
        End If
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        blnIsLoaded = False
        CustomerBindingSource.MoveLast()
        Application.DoEvents()
        blnIsLoaded = True
    End Sub


    Private Sub ContactNameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactNameTextBox.TextChanged
        ' Only a typed edit, not a load or navigation, enables Submit.
        If blnIsLoaded Then
            btnSubmitChanges.Enabled = True
        End If
    End Sub

    Private Sub btnSubmitChanges_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmitChanges.Click
        ' Submit stays disabled until the next edit, add or delete enables it again.
        ProcessChanges()
        btnSubmitChanges.Enabled = False
    End Sub


End Class
