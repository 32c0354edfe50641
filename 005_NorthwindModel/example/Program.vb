' Example for 005: ClientEntities over the Northwind database.
Module Program

    Sub Main()
        Dim ctx As New ClientEntities()
        ' Each `Count()` runs its own query, so the eight numbers need not come from one moment of
        ' the database.
        Console.WriteLine("Categories {0}, Customers {1}, Employees {2}, Order_Details {3}, Orders {4}, Products {5}, Shippers {6}, Suppliers {7}",
                          ctx.Categories.Count(), ctx.Customers.Count(), ctx.Employees.Count(), ctx.Order_Details.Count(),
                          ctx.Orders.Count(), ctx.Products.Count(), ctx.Shippers.Count(), ctx.Suppliers.Count())

        ' `Single` throws unless exactly one row matches, and the same holds for the order,
        ' product and employee lookups below.
        Dim alfki As Customers = ctx.Customers.Single(Function(c) c.CustomerID = "ALFKI")
        Console.WriteLine("{0}'s orders: {1}", alfki.CompanyName, String.Join(", ", alfki.Orders.Select(Function(o) o.OrderID)))

        Dim order As Orders = ctx.Orders.Single(Function(o) o.OrderID = 10730)
        ' The employee is reached twice, once through `Employees` and once through
        ' `EmployeesReference.Value`, and the two names printed come from the one related row.
        Console.WriteLine("Order {0}: customer {1}, employee {2} {3}", order.OrderID, order.Customers.CompanyName,
                          order.Employees.FirstName, order.EmployeesReference.Value.LastName)

        Dim product As Products = ctx.Products.Single(Function(p) p.ProductID = 5)
        ' The category and supplier are read through the relationship classes' shared
        ' `GetCategories` and `GetSuppliers` helpers, not through properties of the product.
        Console.WriteLine("Product {0}: category {1}, supplier {2}", product.ProductName,
                          FK_Products_Categories.GetCategories(product).CategoryName, FK_Products_Suppliers.GetSuppliers(product).CompanyName)

        Dim ellis As Employees = ctx.Employees.Single(Function(e) e.EmployeeID = 4)
        ' `Employees64` is used here as the one person employee 4 reports to, and `Employees63` as
        ' the list of people reporting to employee 4.
        Console.WriteLine("{0} {1} reports to {2} {3}; reports: {4}", ellis.FirstName, ellis.LastName, ellis.Employees64.FirstName,
                          ellis.Employees64.LastName, String.Join(", ", ellis.Employees63.Select(Function(e) e.FirstName & " " & e.LastName)))

        Dim added As New Employees(0, "Lane", "Ivy")
        Try
            ' A `ConstraintException` from this assignment is caught and printed; if none is
            ' thrown, nothing is printed.
            added.LastName = Nothing
        Catch ex As ConstraintException
            Console.WriteLine("A new employee's LastName refuses Nothing: {0}", ex.Message)
        End Try
    End Sub

End Module
