' Example for 006: NwindLINQDataContext with its stored procedures and custom insert, update and delete.
Imports System.Data.Linq
Imports LINQ2SQL

Module Program

    Sub Main()
        Dim db As New NwindLINQDataContext()

        ' `Customer`, `Employee`, `Shipper`, and each detail's `Product` and `Category`, are
        ' reached through the loaded order's references.
        Dim order As Order_ = db.Orders.Single(Function(o) o.OrderID = 11070)
        Console.WriteLine("Order {0}: {1}, taken by {2} {3}, shipped by {4}", order.OrderID, order.Customer.CompanyName,
                          order.Employee.FirstName, order.Employee.LastName, order.Shipper.CompanyName)
        For Each d As Order_Detail In order.Order_Details
            ' `{3:0.00}` prints the unit price with exactly two decimals.
            Console.WriteLine("  {0} x {1} ({2}) at {3:0.00}", d.Quantity, d.Product.ProductName, d.Product.Category.CategoryName, d.UnitPrice)
        Next

        ' The stored procedure's rows are reduced to their customer IDs and joined with commas.
        Console.WriteLine("uspGetCustomersByCountry(""USA""): {0}",
                          String.Join(", ", db.uspGetCustomersByCountry("USA").Select(Function(c) c.CustomerID)))

        ' Orders, details and shippers go through the context's own methods and the usp procedures.
        Dim added As New Order_ With {.CustomerID = "TORON", .EmployeeID = 3, .OrderDate = Date.Today, .ShipVia = 3,
                                      .ShipName = "Toronto Pantry", .ShipAddress = "77 King St.", .ShipCity = "Toronto", .ShipCountry = "Canada"}
        ' `UnitPrice` is a `Decimal` literal and `Discount` a `Single`, so each has an explicit
        ' type suffix.
        added.Order_Details.Add(New Order_Detail With {.ProductID = 5, .UnitPrice = 12.5D, .Quantity = 6, .Discount = 0.05F})
        db.Orders.Add(added)
        Dim shipper As Shipper = db.Shippers.Single(Function(s) s.ShipperID = 2)
        shipper.Phone = "(503) 555-0199"
        ' One `SubmitChanges` writes the new order, its detail and the shipper's new phone
        ' together.
        db.SubmitChanges()
        ' The phone is read back through a new context, so the value shown is the one in the
        ' database, not `db`'s object.
        Console.WriteLine("Added order {0} with {1} detail; shipper {2}'s phone is now {3}", added.OrderID, added.Order_Details.Count,
                          shipper.ShipperID, New NwindLINQDataContext().Shippers.Single(Function(s) s.ShipperID = 2).Phone)

        ' Another user changes the customer after it was read here.
        Dim customer As Customer = db.Customers.Single(Function(c) c.CustomerID = "TORON")
        ' A second context changes `ContactTitle` after `db` has read the customer, so `db`'s
        ' original values for that row no longer match the database.
        Dim other As New NwindLINQDataContext()
        other.Customers.Single(Function(c) c.CustomerID = "TORON").ContactTitle = "Owner"
        other.SubmitChanges()
        customer.ContactName = "Grace Lin"
        Try
            ' `ContinueOnConflict` tries every change and collects all conflicts before throwing
            ' `ChangeConflictException`.
            db.SubmitChanges(ConflictMode.ContinueOnConflict)
        Catch ex As ChangeConflictException
            For Each cc As ObjectChangeConflict In db.ChangeConflicts
                For Each m As MemberChangeConflict In cc.MemberConflicts
                    Console.WriteLine("Conflict on {0}: original {1}, current {2}, database {3}", m.Member.Name, m.OriginalValue, m.CurrentValue, m.DatabaseValue)
                    ' `KeepChanges` keeps the members this context changed and takes the database
                    ' values for the rest. Here `ContactName` stays "Grace Lin" and `ContactTitle`
                    ' becomes "Owner".
                    m.Resolve(RefreshMode.KeepChanges)
                Next
            Next
            ' The second submit runs only after a conflict, against the refreshed original values;
            ' without a conflict the first submit has already saved.
            db.SubmitChanges()
        End Try
        Dim saved As Customer = New NwindLINQDataContext().Customers.Single(Function(c) c.CustomerID = "TORON")
        Console.WriteLine("Resolved: {0}, {1}", saved.ContactName, saved.ContactTitle)

        ' The detail is removed before its order, and one `SubmitChanges` deletes both.
        db.Order_Details.Remove(added.Order_Details(0))
        db.Orders.Remove(added)
        db.SubmitChanges()
        Console.WriteLine("Deleted order {0}", added.OrderID)
    End Sub

End Module
