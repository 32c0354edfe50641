Imports System.Configuration
Imports MySqlConnector

Public Class FormTests
    Implements IDisposable

    Private Const Nwind As String = "Server=127.0.0.1;Port=3306;User ID=northwind;Password=northwind;Database=NwindLINQ"
    Private ReadOnly frm As frmLINQ2SQL
    Private ReadOnly answered As New List(Of String)
    Private ReadOnly answerer As New Timer With {.Interval = 100}
    Private answer As String

    Public Sub New()
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", "-c ""mariadb -h127.0.0.1 -unorthwind -pnorthwind < ../../006_LINQ2SQL/db/NwindLINQ.sql""") With {
            .UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
        p.WaitForExit()
        ' Mono's settings read the runner's configuration, so the setting is given its value here.
        Dim settings = DirectCast(GetType(NwindLINQDataContext).Assembly.GetType("LINQ2SQL.My.MySettings").GetProperty("Default").GetValue(Nothing, Nothing), ApplicationSettingsBase)
        settings("NorthwindConnectionString") = Nwind
        ' Message boxes are answered with the button named in answer, and their captions kept.
        AddHandler answerer.Tick, Sub()
                                      ' The open forms are copied with ToList before the loop,
                                      ' because a click closes its box and changes
                                      ' Application.OpenForms while it is being walked.
                                      For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          ' Boxes are found by their type name, and the caption is
                                          ' recorded before the click so that it is kept even
                                          ' though the box then closes; if no button's text
                                          ' matches answer, First throws inside the Tick handler.
                                          If f.GetType().Name.Contains("MessageBox") Then
                                              answered.Add(f.Text)
                                              f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = answer).PerformClick()
                                          End If
                                      Next
                                  End Sub
        ' This Forms timer ticks from the message loop, including the modal loop a message box
        ' runs, so a box opened by a PerformClick is closed while that call is still waiting on
        ' it.
        answerer.Start()
        frm = Program.CreateForm()
        frm.Show()
        ' The form's first data load and the binding events it raises are pumped here, so every
        ' test starts from a loaded first customer.
        Settle()
    End Sub

    ''' <summary>
    ''' Stopping the timer first means no box shown during Close is clicked with a stale answer.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        answerer.Stop()
        frm.Close()
    End Sub

    ''' <summary>
    ''' This pumps the queue 20 times with 10 ms sleeps, about 200 ms in all, so binding updates,
    ''' grid events and timer ticks run before the next assertion; the tests drive the form on their
    ''' own thread, so nothing else processes those messages.
    ''' </summary>
    Private Shared Sub Settle()
        For i As Integer = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>
    ''' Each call opens its own connection and returns the first column of the first row. Tests use
    ''' it both to check what the form saved and to change rows behind the form's back.
    ''' </summary>
    Private Shared Function Sql(ByVal text As String) As Object
        Using conn As New MySqlConnection(Nwind)
            conn.Open()
            Return New MySqlCommand(text, conn).ExecuteScalar()
        End Using
    End Function

    ' A message goes to the application's message filters first, then, unless one takes it, to
    ' the grid, as the message loop sends it.
    Private Shared Sub Send(ByVal grid As DataGridView, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
        ' The grid's handle is passed, so creating the message also creates the handle if none
        ' exists yet.
        Dim m As Message = Message.Create(grid.Handle, msg, New IntPtr(wParam), New IntPtr(lParam))
        ' WndProc is protected, so it is reached by reflection through Control's declaration, and
        ' the call still dispatches to DataGridView's override.
        If Not Application.FilterMessage(m) Then GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {m})
        Settle()
    End Sub

    Private Shared Sub ClickNewRow(ByVal grid As DataGridView)
        Dim cell = grid.GetCellDisplayRectangle(0, grid.NewRowIndex, False)
        ' This sends a left-button-down, &H201, with y in the high word and x in the low word, 5
        ' pixels inside column 0 of the new row. For a cell at Left 40, Top 60 the value is 65 <<
        ' 16 Or 45 = 4259885.
        Send(grid, &H201, 0, (cell.Top + 5) << 16 Or (cell.Left + 5))
    End Sub

    <Fact>
    Public Sub LoadsTheTablesAndMovesThroughTheCustomers()
        ' Submit starts disabled because a fresh load has no pending changes.
        Assert.False(frm.btnSubmitChanges.Enabled)
        Assert.Equal(7, frm.CustomerBindingSource.Count)
        Assert.Equal("BERLI", frm.CustomerIDTextBox.Text)
        ' The first customer's orders and the first order's one detail are already filled, which
        ' shows the customer-to-orders-to-details chain follows the initial position.
        Assert.Equal({11069, 11070}, frm.OrdersBindingSource.List.Cast(Of Order_)().Select(Function(o) o.OrderID))
        Assert.Equal(11069, frm.Order_DetailsBindingSource.List.Cast(Of Order_Detail)().Single().OrderID)
        Assert.Contains("SELECT [CustomerID]", frm.txtLog.Text)

        frm.btnMoveNext.PerformClick()
        Assert.Equal("BLUEB", frm.CustomerIDTextBox.Text)
        Assert.Equal(3, frm.OrdersBindingSource.Count)
        frm.btnMoveLast.PerformClick()
        Assert.Equal("TORON", frm.CustomerIDTextBox.Text)
        frm.btnMovePrevious.PerformClick()
        Assert.Equal("SUMMI", frm.CustomerIDTextBox.Text)
        ' Setting Position directly does not pump messages, so Settle has to run before the
        ' details are read.
        frm.OrdersBindingSource.Position = 1
        Settle()
        Assert.Equal({28, 43}, frm.Order_DetailsBindingSource.List.Cast(Of Order_Detail)().Select(Function(d) d.ProductID))
        frm.btnMoveFirst.PerformClick()
        Assert.Equal("BERLI", frm.CustomerIDTextBox.Text)

        answer = "OK"
        frm.btnInsert.PerformClick()
        ' Insert shows exactly one box, and the OK answer lets the click return.
        Assert.Equal({"Beta 1 INSERT with Autoincrement Problem"}, answered)
    End Sub

    <Fact>
    Public Sub QueriesAndProcedureModesLoadTheUsaCustomers()
        ' Loading a current order's details resets the orders, so Mono's PositionChanged on every
        ' reset would recurse here. The last customer, and three orders added, the last one current
        ' as the grid leaves it, put the customers and the orders at positions beyond the USA
        ' customers and the first one's orders.
        frm.btnMoveLast.PerformClick()
        For i As Integer = 1 To 3
            frm.OrdersBindingSource.AddNew()
        Next
        frm.OrdersBindingSource.MoveLast()
        ' The query mode is chosen before Reload, which reads it to decide how to fetch the
        ' customers.
        frm.optLinqQueries.Checked = True
        frm.btnReload.PerformClick()
        Settle()
        Assert.Equal({"BLUEB", "CANYO", "SUMMI"}, frm.CustomerBindingSource.List.Cast(Of Customer)().Select(Function(c) c.CustomerID))
        Assert.Equal({11076, 11065, 11064}, frm.OrdersBindingSource.List.Cast(Of Order_)().Select(Function(o) o.OrderID))
        Assert.Equal(11076, frm.Order_DetailsBindingSource.List.Cast(Of Order_Detail)().Single().OrderID)

        ' A new order there is a row of the query's list, and gets a new detail row.
        frm.btnMoveFirst.PerformClick()
        ClickNewRow(frm.OrdersDataGridView)
        ClickNewRow(frm.Order_DetailsDataGridView)
        ' The new order joins the three loaded ones, so the count is 4, and its new detail row is
        ' that order's only detail.
        Assert.Equal(4, frm.OrdersBindingSource.Count)
        Assert.Equal(1, frm.Order_DetailsBindingSource.Count)

        frm.btnMoveNext.PerformClick()
        Assert.Equal({11074, 11066}, frm.OrdersBindingSource.List.Cast(Of Order_)().Select(Function(o) o.OrderID))
        frm.OrdersBindingSource.Position = 1
        Settle()
        Assert.Equal({16, 19}, frm.Order_DetailsBindingSource.List.Cast(Of Order_Detail)().Select(Function(d) d.ProductID))
        ' A new detail under an existing order takes the order's ID.
        ClickNewRow(frm.Order_DetailsDataGridView)
        ' Last is the row just added; it carries the second order's ID rather than a new order's.
        Assert.Equal(11066, frm.Order_DetailsBindingSource.List.Cast(Of Order_Detail)().Last().OrderID)

        ' The procedure's customers; the grids follow a move there too.
        frm.optLinqSproc.Checked = True
        frm.btnReload.PerformClick()
        Settle()
        ' The log shows the procedure's parameter, proving Reload went through the procedure and
        ' not the query.
        Assert.Contains("-- @Country: [USA]", frm.txtLog.Text)
        Assert.Equal(3, frm.CustomerBindingSource.Count)
        frm.btnMoveNext.PerformClick()
        Assert.Equal({11074, 11066}, frm.OrdersBindingSource.List.Cast(Of Order_)().Select(Function(o) o.OrderID))
        frm.OrdersBindingSource.Position = 1
        Settle()
        Assert.Equal({16, 19}, frm.Order_DetailsBindingSource.List.Cast(Of Order_Detail)().Select(Function(d) d.ProductID))

        ' A reload when the first customer has no orders shows no orders and no details.
        Sql("DELETE FROM `Order Details` WHERE OrderID IN (SELECT OrderID FROM Orders WHERE CustomerID = 'BLUEB')")
        Sql("DELETE FROM Orders WHERE CustomerID = 'BLUEB'")
        frm.btnReload.PerformClick()
        Settle()
        ' BLUEB is first after the reload, so with its orders gone both child lists must come back
        ' empty rather than keep the old rows.
        Assert.Equal(0, frm.OrdersBindingSource.Count)
        Assert.Equal(0, frm.Order_DetailsBindingSource.Count)
    End Sub

    <Fact>
    Public Sub UpdateMovesTheOrdersDatesThroughTheProcedures()
        frm.btnUpdate.PerformClick()
        Settle()
        ' The date is checked both in the database and in the loaded list, so the form must write
        ' through the procedures and also refresh what it shows.
        Assert.Equal(#5/5/1998#, CDate(Sql("SELECT OrderDate FROM Orders WHERE OrderID = 11069")))
        Assert.Equal(#5/5/1998#, frm.OrdersBindingSource.List.Cast(Of Order_)().First().OrderDate)
        Assert.Contains("uspUpdateOrder", frm.txtLog.Text)
        Assert.Contains("uspUpdateOrder_Detail", frm.txtLog.Text)
    End Sub

    <Fact>
    Public Sub AddedRowsAreSubmittedAndDeletedAboveTheCutOff()
        ' As a user does: a click on the orders' new row, then on the new order's details' new row.
        ClickNewRow(frm.OrdersDataGridView)
        ClickNewRow(frm.Order_DetailsDataGridView)
        ' The customer's two loaded orders plus the new one make 3.
        Assert.Equal(3, frm.OrdersBindingSource.Count)
        Assert.Equal(1, frm.Order_DetailsBindingSource.Count)
        frm.btnSubmitChanges.PerformClick()
        ' Order IDs above 11077 are taken as the rows this test added; both the order and its
        ' detail must reach the database.
        Assert.Equal(1L, CLng(Sql("SELECT COUNT(*) FROM Orders WHERE OrderID > 11077 AND CustomerID = 'BERLI'")))
        Assert.Equal(1L, CLng(Sql("SELECT COUNT(*) FROM `Order Details` WHERE OrderID > 11077")))

        answer = "Cancel"
        frm.btnDelete.PerformClick()
        ' Cancel leaves the added order in place, and the next click, answered Yes, removes it.
        Assert.Equal(1L, CLng(Sql("SELECT COUNT(*) FROM Orders WHERE OrderID > 11077")))
        answer = "Yes"
        frm.btnDelete.PerformClick()
        Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM Orders WHERE OrderID > 11077")))
        ' The totals return to the script's counts, so the delete removed the added detail along
        ' with its order.
        Assert.Equal(14L, CLng(Sql("SELECT COUNT(*) FROM Orders")))
        Assert.Equal(20L, CLng(Sql("SELECT COUNT(*) FROM `Order Details`")))
    End Sub

    <Fact>
    Public Sub AnOrderRowIsDeletedWithItsDetailsOnlyWhenConfirmed()
        ' As a user does: select an order row, press Delete and answer the confirmation.
        Dim pressDelete = Sub(row As Integer)
                              ' The selection is cleared first so that the Delete key, sent as a
                              ' key-down, &H100, acts on the one chosen row only.
                              frm.OrdersDataGridView.ClearSelection()
                              frm.OrdersDataGridView.Rows(row).Selected = True
                              Send(frm.OrdersDataGridView, &H100, Keys.Delete, 0)
                          End Sub
        answer = "Yes"
        pressDelete(1)
        Assert.Equal({"Preparing to Delete OrderID 11070"}, answered)
        Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM Orders WHERE OrderID = 11070")))
        Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM `Order Details` WHERE OrderID = 11070")))
        ' No keeps the row and the order.
        answer = "No"
        pressDelete(0)
        ' A second caption was recorded, yet the remaining order is still in the list.
        Assert.Equal(2, answered.Count)
        Assert.Equal(11069, frm.OrdersBindingSource.List.Cast(Of Order_)().Single().OrderID)
        frm.btnSubmitChanges.PerformClick()
        ' Submitting after the No confirms that the refused order is still stored for its
        ' customer.
        Assert.Equal("BERLI", Sql("SELECT CustomerID FROM Orders WHERE OrderID = 11069"))
        ' The customer's last order row.
        answer = "Yes"
        pressDelete(0)
        Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM `Order Details` WHERE OrderID = 11069")))
        ' Deleting the customer's last order empties both child lists instead of leaving a stale
        ' detail behind.
        Assert.Equal(0, frm.OrdersBindingSource.Count)
        Assert.Equal(0, frm.Order_DetailsBindingSource.Count)
        frm.btnMoveNext.PerformClick()
        ' Moving on loads the next customer's orders, showing the grids still follow the position
        ' after the lists were emptied.
        Assert.Equal(3, frm.OrdersBindingSource.Count)
        Assert.Equal({17, 41}, frm.Order_DetailsBindingSource.List.Cast(Of Order_Detail)().Select(Function(d) d.ProductID))
    End Sub

    <Fact>
    Public Sub AnEditedContactIsSavedAndAConflictIsResolvedAsChosen()
        ' As a user does: type, then leave the field, which writes the value to the customer.
        frm.ContactNameTextBox.Text = "Jonas Becker"
        ' WriteValue pushes the text to the bound customer without a change of focus, which is
        ' what enables Submit.
        frm.ContactNameTextBox.DataBindings("Text").WriteValue()
        Assert.True(frm.btnSubmitChanges.Enabled)
        frm.btnSubmitChanges.PerformClick()
        Assert.Equal("Jonas Becker", Sql("SELECT ContactName FROM Customers WHERE CustomerID = 'BERLI'"))

        ' Region was empty (null) before.
        Sql("UPDATE Customers SET ContactName = 'Lena Vogel', City = 'Potsdam', Region = 'BE' WHERE CustomerID = 'BERLI'")
        frm.ContactNameTextBox.Text = "Jonas Weber"
        frm.ContactNameTextBox.DataBindings("Text").WriteValue()
        ' The database now differs from the loaded customer, so Submit shows a conflict box,
        ' answered Yes here.
        answer = "Yes"
        frm.btnSubmitChanges.PerformClick()
        Assert.Equal(3, answered.Count)
        Assert.Equal("Jonas Weber", Sql("SELECT ContactName FROM Customers WHERE CustomerID = 'BERLI'"))
        ' The new contact name is saved while the city set in the database is kept, so only the
        ' edited column overwrote the stored row.
        Assert.Equal("Potsdam", Sql("SELECT City FROM Customers WHERE CustomerID = 'BERLI'"))
    End Sub

    <Fact>
    Public Sub NewOrdersAndDetailsGetValuesInTheirRanges()
        ' A fixed seed makes the 300 draws repeat on every run, and that many draws reach the ends
        ' of each range.
        Randomize(7)
        For i As Integer = 1 To 300
            Dim o As Order_ = frm.GetNewOrder()
            Assert.InRange(o.EmployeeID, 1, 9)
            Assert.InRange(o.ShipVia, 1, 3)
            Assert.InRange(o.Freight.Value, 10D, 60D)
            Assert.Equal(Date.Today.AddDays(14), o.RequiredDate.Value)
            Assert.Equal("BERLI", o.CustomerID)
            Dim d As Order_Detail = frm.GetNewDetail()
            Assert.InRange(d.ProductID, 1, 77)
            Assert.InRange(d.Quantity, 1S, 51S)
            Assert.InRange(d.UnitPrice, 1D, 76D)
            ' The discount depends on quantity tiers; for example a Quantity of 30 passes the 25
            ' test but fails the 50 test, so 0.15 is expected, and a Quantity of 4 gets 0.
            Dim expected As Single = If(d.Quantity >= 50, 0.2F, If(d.Quantity >= 25, 0.15F, If(d.Quantity >= 10, 0.1F, If(d.Quantity >= 5, 0.05F, 0F))))
            Assert.Equal(expected, d.Discount)
        Next
    End Sub

End Class
