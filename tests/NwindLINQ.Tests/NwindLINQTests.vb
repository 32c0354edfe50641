Imports System.IO
Imports System.Reflection

''' <summary>
''' Tests `NwindLINQDataContext` on the NwindLINQ database, which the constructor rebuilds with the
''' mariadb client before every test. `db` writes its SQL to `log`, so tests can check whether a
''' stored procedure or generated SQL did the work. `Fresh` gives a new context for reading what was
''' committed. The tests cover associations, stored-procedure methods, and custom insert, update and
''' delete methods that replace generated SQL for some classes only. They also cover concurrency
''' checks through TimeStamp and member conflicts, and how each RefreshMode resolves them.
''' `ChangedElsewhere` sets up the customer conflict several tests share.
''' </summary>
Public Class NwindLINQTests

    ' Mono's settings read the runner's configuration, not the test's, so the tests name the database.
    Friend Const Nwind As String = "Server=127.0.0.1;Port=3306;User ID=northwind;Password=northwind;Database=NwindLINQ"
    Private ReadOnly log As New StringWriter
    Private ReadOnly db As New NwindLINQDataContext(Nwind) With {.Log = log}

    Public Sub New()
        ' A fresh NwindLINQ for every test; its schema file needs the mariadb client (DELIMITER).
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", "-c ""mariadb -h127.0.0.1 -unorthwind -pnorthwind < ../../006_LINQ2SQL/db/NwindLINQ.sql""") With {
            .UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
        p.WaitForExit()
        Assert.Equal(0, p.ExitCode)
    End Sub

    Private Function Fresh() As NwindLINQDataContext
        Return New NwindLINQDataContext(Nwind)
    End Function

    <Fact>
    Public Sub QueriesProceduresAndCustomWritesWorkTogether()
        ' Order 11068 leads to its customer, its employee, that employee's own Employee, its
        ' details with their products, and its shipper.
        Dim order As Order_ = db.Orders.Single(Function(o) o.OrderID = 11068)
        Assert.Equal("Summit Provisions", order.Customer.CompanyName)
        Assert.Equal("Lowe", order.Employee.LastName)
        Assert.Equal("Hale", order.Employee.Employee.LastName)
        Assert.Equal({28, 43}, order.Order_Details.Select(Function(d) d.ProductID).OrderBy(Function(i) i))
        Assert.Equal("Product 28", order.Order_Details.First().Product.ProductName)
        Assert.Contains(order, order.Shipper.Orders)
        ' The procedure returns the three USA customers ordered by ID.
        Assert.Equal({"BLUEB", "CANYO", "SUMMI"}, db.uspGetCustomersByCountry("USA").Select(Function(c) c.CustomerID))

        Dim added As New Order_ With {.CustomerID = "LYONM", .EmployeeID = 6, .OrderDate = #5/7/1998#, .ShipVia = 1,
                                      .ShipName = "Lyon Marche", .ShipAddress = "3 rue Neuve", .ShipCity = "Lyon", .ShipCountry = "France"}
        added.Order_Details.Add(New Order_Detail With {.ProductID = 9, .UnitPrice = 9.5D, .Quantity = 5, .Discount = 0.05F})
        db.Orders.Add(added)
        ' The order and its detail go through `uspInsertOrder` and `uspInsertOrder_Detail`. The
        ' order's new ID, 11078, comes back and is copied into the detail, and the TimeStamp is
        ' filled in.
        db.SubmitChanges()
        Assert.Equal(11078, added.OrderID)
        Assert.Equal(11078, added.Order_Details(0).OrderID)
        Assert.NotNull(added.TimeStamp)
        Dim saved As Order_ = Fresh().Orders.Single(Function(o) o.OrderID = 11078)
        Assert.Equal(5S, saved.Order_Details.Single().Quantity)
        Assert.Contains("uspInsertOrder", log.ToString())
        Assert.Contains("uspInsertOrder_Detail", log.ToString())
        Assert.DoesNotContain("INSERT INTO", log.ToString())
    End Sub

    <Fact>
    Public Sub CustomMethodsReplaceGeneratedSqlForTheirClassesOnly()
        ' Shipper updates run through `uspUpdateShipper`; the customer update in the same submit
        ' is generated SQL that also compares TimeStamp in its WHERE.
        Dim shipper As Shipper = db.Shippers.Single(Function(s) s.ShipperID = 3)
        Dim version As Byte() = shipper.TimeStamp
        shipper.Phone = "(503) 555-0999"
        Dim customer As Customer = db.Customers.Single(Function(c) c.CustomerID = "MADRI")
        customer.Fax = "(91) 555 01 23"
        db.SubmitChanges()
        Assert.Contains("uspUpdateShipper", log.ToString())
        Assert.DoesNotContain("UPDATE [Shippers]", log.ToString())
        Assert.Contains("UPDATE [Customers] SET [Fax] = @p0 WHERE [CustomerID] = @p1 AND [TimeStamp] = @p2", log.ToString())
        ' After the update the shipper's TimeStamp holds a new value.
        Assert.False(version.SequenceEqual(shipper.TimeStamp))
        Assert.Equal("(503) 555-0999", Fresh().Shippers.Single(Function(s) s.ShipperID = 3).Phone)

        ' The delete runs through `uspDeleteShipper`, so no DELETE text appears in the log.
        db.Shippers.Remove(shipper)
        db.SubmitChanges()
        Assert.Contains("uspDeleteShipper", log.ToString())
        Assert.DoesNotContain("DELETE", log.ToString())
        Assert.Empty(Fresh().Shippers.Where(Function(s) s.ShipperID = 3))
    End Sub

    ''' <summary>
    ''' Maps its own method to the same procedure under another name, to show that the procedure
    ''' name comes from the attribute.
    ''' </summary>
    Private Class ByAttributeName
        Inherits NwindLINQDataContext

        Public Sub New()
            MyBase.New(Nwind)
        End Sub

        <StoredProcedure(Name:="dbo.uspGetCustomersByCountry")>
        Public Function InCountry(<Parameter(Name:="@Country")> ByVal place As String) As IEnumerable(Of Customer)
            ' `ExecuteMethodCall` reads the procedure and parameter mapping from the attributes on
            ' the current method.
            Return ExecuteMethodCall(Of Customer)(Me, CType(MethodBase.GetCurrentMethod(), MethodInfo), place)
        End Function
    End Class

    <Fact>
    Public Sub ProcedureArgumentsBindByTheirParameterNamesAndOutputsComeBack()
        Dim ctx As New ByAttributeName
        Dim canyo As Customer = ctx.InCountry("USA").Single(Function(c) c.CustomerID = "CANYO")
        ' Rows from a procedure go through the same identity cache as table queries.
        Assert.Same(canyo, ctx.Customers.Single(Function(c) c.CustomerID = "CANYO"))

        ' `id` is passed by reference; the procedure writes the new OrderID into it: 11078, then
        ' 11079 on the second call.
        Dim id As Nullable(Of Integer) = 0
        Assert.Equal(1, db.uspInsertOrder("BERLI", 1, #6/1/1998#, Nothing, Nothing, 2, 3D, "x", "y", "Berlin", Nothing, Nothing, "Germany", id))
        Assert.Equal(11078, id)
        id = 0
        db.uspInsertOrder("BERLI", 1, #6/1/1998#, Nothing, Nothing, 2, 3D, "x", "y", "Berlin", Nothing, Nothing, "Germany", id)
        Assert.Equal(11079, id)
    End Sub

    ''' <summary>
    ''' Loads BERLI in `db`, then commits changes to ContactName and City through another context.
    ''' It then changes ContactName and Phone in `db` without submitting. ContactName changed on
    ''' both sides, City only elsewhere, Phone only here.
    ''' </summary>
    Private Function ChangedElsewhere() As Customer
        Dim mine As Customer = db.Customers.Single(Function(c) c.CustomerID = "BERLI")
        Dim other As NwindLINQDataContext = Fresh()
        Dim theirs As Customer = other.Customers.Single(Function(c) c.CustomerID = "BERLI")
        theirs.ContactName = "Lena Vogel"
        theirs.City = "Potsdam"
        other.SubmitChanges()
        mine.ContactName = "Jonas Becker"
        mine.Phone = "030-5550999"
        Return mine
    End Function

    <Fact>
    Public Sub ARowChangedElsewhereIsAConflictAndNothingIsWritten()
        Dim mine As Customer = ChangedElsewhere()
        Dim shipper As Shipper = db.Shippers.Single(Function(s) s.ShipperID = 1)
        shipper.Phone = "0"
        ' `ContinueOnConflict` gathers every conflict and then throws. The one conflict is the
        ' customer; its members are City and ContactName, not Phone.
        Dim ex As ChangeConflictException = Assert.Throws(Of ChangeConflictException)(Sub() db.SubmitChanges(ConflictMode.ContinueOnConflict))
        Dim cc As ObjectChangeConflict = db.ChangeConflicts.Single()
        Assert.Same(mine, cc.Object)
        Assert.Equal({"City", "ContactName"}, cc.MemberConflicts.Select(Function(m) m.Member.Name).OrderBy(Function(n) n))
        Dim name As MemberChangeConflict = cc.MemberConflicts.Single(Function(m) m.Member.Name = "ContactName")
        ' Original, current and database values: the seeded contact, this context's edit and the
        ' other context's committed name.
        Assert.Equal({"Jonas Weber", "Jonas Becker", "Lena Vogel"}, {name.OriginalValue, name.CurrentValue, name.DatabaseValue})
        ' The whole submit was rolled back, the shipper too.
        Assert.Equal("(503) 555-0101", Fresh().Shippers.Single(Function(s) s.ShipperID = 1).Phone)
    End Sub

    <Fact>
    Public Sub ASubmitAfterAConflictSavesANewOrderAndItsDetailUnderTheOrdersNewNumber()
        Dim mine As Customer = ChangedElsewhere()
        Dim added As New Order_ With {.EmployeeID = 1, .OrderDate = #6/1/1998#, .ShipVia = 2}
        added.Order_Details.Add(New Order_Detail With {.ProductID = 7, .UnitPrice = 30D, .Quantity = 2})
        ' A new order with a detail, added under the customer that is in conflict.
        mine.Orders.Add(added)
        Assert.Throws(Of ChangeConflictException)(Sub() db.SubmitChanges(ConflictMode.ContinueOnConflict))
        For Each m As MemberChangeConflict In db.ChangeConflicts.Single().MemberConflicts
            ' `KeepChanges` keeps this context's edits and takes the database value for the rest,
            ' so the next submit goes through.
            m.Resolve(RefreshMode.KeepChanges)
        Next
        db.SubmitChanges(ConflictMode.FailOnFirstConflict)
        Dim saved As Order_ = Fresh().Orders.Single(Function(o) o.OrderID = added.OrderID)
        Assert.Equal("BERLI", saved.CustomerID)
        ' The detail was saved under the order's newly generated number.
        Assert.Equal(7, saved.Order_Details.Single().ProductID)
        Assert.Equal("Jonas Becker", Fresh().Customers.Single(Function(c) c.CustomerID = "BERLI").ContactName)
    End Sub

    <Fact>
    Public Sub ACategoryUpdateConflictsOnlyWhenTheRowChangedElsewhere()
        Dim seafood As Category = db.Categories.Single(Function(c) c.CategoryID = 8)
        seafood.Description = "Fish and shellfish"
        db.SubmitChanges()
        Assert.Equal("Fish and shellfish", Fresh().Categories.Single(Function(c) c.CategoryID = 8).Description)

        Dim other As NwindLINQDataContext = Fresh()
        other.Categories.Single(Function(c) c.CategoryID = 8).CategoryName = "Fish"
        other.SubmitChanges()
        ' The other context changed only CategoryName, yet this Description update still
        ' conflicts.
        seafood.Description = "Seaweed"
        Assert.Throws(Of ChangeConflictException)(Sub() db.SubmitChanges())
    End Sub

    <Fact>
    Public Sub ACustomWriteTheDatabaseRefusesFailsWithTheDatabasesError()
        Dim added As New Order_ With {.CustomerID = "LYONM", .EmployeeID = 6, .OrderDate = #5/7/1998#, .ShipVia = 1}
        ' Product 999 fails the detail's foreign key inside the custom insert.
        added.Order_Details.Add(New Order_Detail With {.ProductID = 999, .UnitPrice = 1D, .Quantity = 1})
        db.Orders.Add(added)
        Dim ex = Assert.Throws(Of MySqlConnector.MySqlException)(Sub() db.SubmitChanges())
        Assert.Contains("foreign key", ex.Message)
        ' The order written before the failing detail was rolled back as well.
        Assert.Empty(Fresh().Orders.Where(Function(o) o.CustomerID = "LYONM" AndAlso o.OrderDate = #5/7/1998#))
    End Sub

    ''' <summary>
    ''' KeepCurrentValues keeps every value this context holds, so City goes back to Berlin over the
    ''' other context's Potsdam. KeepChanges keeps only this context's edits and takes Potsdam.
    ''' OverwriteCurrentValues takes all database values, so only the phone set afterwards is saved.
    ''' </summary>
    <Theory>
    <InlineData(RefreshMode.KeepCurrentValues, "Jonas Becker", "Berlin", "030-5550999")>
    <InlineData(RefreshMode.KeepChanges, "Jonas Becker", "Potsdam", "030-5550999")>
    <InlineData(RefreshMode.OverwriteCurrentValues, "Lena Vogel", "Potsdam", "030-5550123")>
    Public Sub EachRefreshModeDecidesWhatIsSaved(ByVal mode As RefreshMode, ByVal contact As String, ByVal city As String, ByVal phone As String)
        Dim mine As Customer = ChangedElsewhere()
        Assert.Throws(Of ChangeConflictException)(Sub() db.SubmitChanges(ConflictMode.ContinueOnConflict))
        For Each m As MemberChangeConflict In db.ChangeConflicts.Single().MemberConflicts
            m.Resolve(mode)
        Next
        ' After an overwrite this context's edits are gone; a change made afterwards is still
        ' tracked and saved.
        If mode = RefreshMode.OverwriteCurrentValues Then mine.Phone = "030-5550123"
        db.SubmitChanges()
        Dim saved As Customer = Fresh().Customers.Single(Function(c) c.CustomerID = "BERLI")
        Assert.Equal({contact, city, phone}, {saved.ContactName, saved.City, saved.Phone})
    End Sub

End Class
