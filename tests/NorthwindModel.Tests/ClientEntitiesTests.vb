Imports System.ComponentModel

''' <summary>
''' Tests the generated entity classes and their context `ClientEntities` against the server
''' Northwind database. The constructor reloads that database with the mariadb client, so changes
''' left by the synchronization tests do not leak in. One context is used through each test, so
''' navigation and queries return the same tracked instances. The tests cover seeded row counts,
''' relationships seen from both ends (navigation properties and the helpers on the FK_ types), the
''' employee self-relationship, validation in constructors and setters, and change events and key
''' protection.
''' </summary>
Public Class ClientEntitiesTests

    Private ReadOnly ctx As New ClientEntities("Server=127.0.0.1;Port=3306;User ID=northwind;Password=northwind;Database=Northwind")

    Public Sub New()
        ' The seed as the schema file lays it (the synchronization tests change the database).
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", "-c ""mariadb -h127.0.0.1 -unorthwind -pnorthwind < ../../005_NorthwindModel/db/Northwind.sql""") With {
            .UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
        ' Waits for mariadb and fails the test on a non-zero exit.
        p.WaitForExit()
        Assert.Equal(0, p.ExitCode)
    End Sub

    <Fact>
    Public Sub EntitySetsAndRelationshipsFromBothEnds()
        ' Counts in this order: Categories, Customers, Employees, Order_Details, Orders, Products,
        ' Shippers, Suppliers.
        Assert.Equal({3, 4, 5, 6, 5, 6, 3, 2}, {ctx.Categories.Count(), ctx.Customers.Count(), ctx.Employees.Count(), ctx.Order_Details.Count(),
                                               ctx.Orders.Count(), ctx.Products.Count(), ctx.Shippers.Count(), ctx.Suppliers.Count()})
        Dim order As Orders = ctx.Orders.Single(Function(o) o.OrderID = 10692)
        Dim alfki As Customers = order.Customers
        Assert.Equal("ALFKI", alfki.CustomerID)
        ' The navigation property and a query for the same key return one instance.
        Assert.Same(alfki, ctx.Customers.Single(Function(c) c.CustomerID = "ALFKI"))
        Assert.Same(alfki, FK_Orders_Customers.GetCustomersReference(order).Value)
        Assert.Equal({10643, 10692}, alfki.Orders.Select(Function(o) o.OrderID).OrderBy(Function(i) i))
        Assert.Contains(order, FK_Orders_Customers.GetOrdersEntities(alfki))
        Assert.Equal("Grant", order.Employees.LastName)
        Assert.Contains(order, order.Employees.Orders)

        Dim product As Products = ctx.Products.Single(Function(p) p.ProductID = 3)
        Assert.Equal("Condiments", product.Categories.CategoryName)
        Assert.Equal("Bayou Kitchens", FK_Products_Suppliers.GetSuppliers(product).CompanyName)
        Assert.Equal({3, 4, 6}, FK_Products_Suppliers.GetProductsEntities(product.Suppliers).Select(Function(p) p.ProductID).OrderBy(Function(i) i))
        Assert.Equal({3, 4}, product.Categories.Products.Select(Function(p) p.ProductID).OrderBy(Function(i) i))

        Dim bonap As Customers = ctx.Customers.Single(Function(c) c.CustomerID = "BONAP")
        Assert.Single(bonap.Orders)
        ' Setting the reference moves the order from ALFKI's collection to BONAP's without any
        ' save.
        order.Customers = bonap
        Assert.Contains(order, bonap.Orders)
        Assert.DoesNotContain(order, alfki.Orders)
    End Sub

    <Fact>
    Public Sub AnEmployeesManagerAndReportsAreTheTwoEndsOfOneRelationship()
        Dim ellis As Employees = ctx.Employees.Single(Function(e) e.EmployeeID = 4)
        ' Employees64 holds one employee; here it leads from employee 4 to the employee with no
        ' Employees64 of its own.
        Dim victor As Employees = ellis.Employees64
        Assert.Equal("Hale", victor.LastName)
        Assert.Same(victor, ellis.Employees64Reference.Value)
        Assert.Null(victor.Employees64)
        ' Employees63 is the other end of the same relationship: employees 1, 3 and 4 all point at
        ' this one.
        Assert.Equal({1, 3, 4}, victor.Employees63.Select(Function(e) e.EmployeeID).OrderBy(Function(i) i))
        Assert.Equal({5}, FK_Employees_Employees.GetEmployees63Entities(ellis).Select(Function(e) e.EmployeeID))
        Assert.Empty(ctx.Employees.Single(Function(e) e.EmployeeID = 5).Employees63)
    End Sub

    <Fact>
    Public Sub ConstructorsAndSettersRefuseWhatTheModelForbids()
        ' Nothing for a required value makes the constructor throw `ConstraintException`.
        Assert.Throws(Of ConstraintException)(Function() New Employees(1, Nothing, "Nina"))
        Assert.Throws(Of ConstraintException)(Function() New Categories(1, Nothing))
        Dim shipper As New Shippers(7, "Tide Lines")
        shipper.Phone = Nothing
        ' 4001 characters is more than CompanyName accepts.
        Assert.Throws(Of ArgumentException)(Sub() shipper.CompanyName = New String("x"c, 4001))
        Dim line As New Order_Details(1, 2, 3.5D, 4S, 0F)
        ' The limits allow 4 decimal places and 15 integer digits. 1.23456 has 5 decimal places
        ' and 1000000000000000 has 16 integer digits, so both are refused, while
        ' 999999999999999.9999 fits.
        Assert.Throws(Of ArgumentException)(Sub() line.UnitPrice = 1.23456D)
        Assert.Throws(Of ArgumentException)(Sub() line.UnitPrice = 1000000000000000D)
        line.UnitPrice = 999999999999999.9999D
        Dim o As New Orders(1)
        ' Nullable columns accept Nothing.
        o.ShippedDate = Nothing
        o.Freight = Nothing
        Assert.Null(o.ShippedDate)
    End Sub

    <Fact>
    Public Sub EachChangeIsReportedBeforeAndAfterAndTrackedKeysStay()
        Dim reports As New List(Of String)
        Dim c As New Customers("ZZZZZ", "Zed")
        ' The changing handler sees the old City and the changed handler sees the new one; the old
        ' value is Nothing, which joins as an empty string, hence "changing City " with a trailing
        ' space.
        AddHandler c.PropertyChanging, Sub(s, e) reports.Add("changing " & e.PropertyName & " " & c.City)
        AddHandler c.PropertyChanged, Sub(s, e) reports.Add("changed " & e.PropertyName & " " & c.City)
        c.City = "Oslo"
        Assert.Equal({"changing City ", "changed City Oslo"}, reports)
        ' An entity no context tracks may change its key.
        c.CustomerID = "YYYYY"

        Dim tracked As Customers = ctx.Customers.Single(Function(x) x.CustomerID = "GREAL")
        ' A tracked entity refuses a key change and keeps its old key.
        Assert.Throws(Of InvalidOperationException)(Sub() tracked.CustomerID = "GRRRR")
        Assert.Equal("GREAL", tracked.CustomerID)
        tracked.City = "Portland"
        ' Querying again returns the tracked instance with its unsaved City.
        Assert.Same(tracked, ctx.Customers.Single(Function(x) x.CustomerID = "GREAL"))
        Assert.Equal("Portland", tracked.City)
    End Sub

End Class
