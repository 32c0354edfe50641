' Example for 003: ClientDataContext over the client Northwind.
Module Program

    ''' <summary>
    ''' Each `Print` call walks customers, their orders and those orders' details, so one listing
    ''' shows every change made below.
    ''' </summary>
    Sub Main()
        Dim db As New LINQ2SQL.ClientDataContext()
        Print(db)

        ' `Single` throws unless exactly one customer has the ID "ALFKI".
        Dim alfki As LINQ2SQL.Customer = (From c In db.Customers Where c.CustomerID = "ALFKI").Single()
        alfki.ContactTitle = "Owner"
        db.SubmitChanges()
        Console.WriteLine("Changed ALFKI's contact title to {0}.", alfki.ContactTitle)

        Dim order As New LINQ2SQL.Order_ With {.OrderDate = Date.Today, .ShipCity = "Berlin"}
        order.Order_Details.Add(New LINQ2SQL.Order_Detail With {.ProductID = 11, .UnitPrice = 21D, .Quantity = 3, .Discount = 0})
        ' Adding the order to ALFKI's `Orders`, with its one detail already attached, lets the
        ' next `SubmitChanges` write both rows under that customer.
        alfki.Orders.Add(order)
        db.SubmitChanges()
        Console.WriteLine("Added order {0} for {1} with {2} detail.", order.OrderID, order.CustomerID, order.Order_Details.Count)
        ' A new context is printed rather than `db`, so the listing does not come from the objects
        ' `db` already holds.
        Print(New LINQ2SQL.ClientDataContext())

        ' The detail goes before its order, and both removals are written by the single
        ' `SubmitChanges` that follows.
        db.Order_Details.Remove(order.Order_Details(0))
        db.Orders.Remove(order)
        db.SubmitChanges()
        Console.WriteLine("Deleted order {0}.", order.OrderID)
        Print(New LINQ2SQL.ClientDataContext())
    End Sub

    Private Sub Print(ByVal db As LINQ2SQL.ClientDataContext)
        For Each c In From cust In db.Customers Order By cust.CustomerID
            Console.WriteLine("{0} {1} ({2})", c.CustomerID, c.CompanyName, c.ContactTitle)
            For Each o In c.Orders
                ' `{1:d}` prints the order date in the short date format.
                Console.WriteLine("  order {0} of {1:d}: {2}", o.OrderID, o.OrderDate,
                                  String.Join(", ", o.Order_Details.Select(Function(d) d.Quantity & " x product " & d.ProductID)))
            Next
        Next
    End Sub

End Module
