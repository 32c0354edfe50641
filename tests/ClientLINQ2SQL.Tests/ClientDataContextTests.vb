Imports System.IO

''' <summary>
''' Tests the NorthwindClient data context against a MariaDB server. Each test gets a new class
''' instance, so the constructor rebuilds the database and `log` starts empty every time. Each test
''' reads, edits and submits through the one context `db`, whose SQL text is captured in `log`.
''' Results are then checked through separate contexts built on the same connection string, so they
''' read committed rows rather than `db`'s tracked objects. The tests cover navigation from both
''' ends of an association, one object per key, single-column updates, all-or-nothing submits and
''' foreign-key fixup.
''' </summary>
Public Class ClientDataContextTests

    ' Mono's settings read the runner's configuration, not the test's, so the tests name the database.
    Private Const Client As String = "Server=127.0.0.1;Port=3306;User ID=northwind;Password=northwind;Database=NorthwindClient"
    ''' <summary>
    ''' Receives every statement `db` sends, so tests can search it for SELECT or UPDATE text.
    ''' </summary>
    Private ReadOnly log As New StringWriter
    ''' <summary>
    ''' Tracks every object loaded or added during a test; the assertions that need database state
    ''' build a new `ClientDataContext` instead.
    ''' </summary>
    Private ReadOnly db As New ClientDataContext(Client) With {.Log = log}

    Public Sub New()
        ' A fresh NorthwindClient for every test.
        Using conn As New MySqlConnector.MySqlConnection("Server=127.0.0.1;Port=3306;User ID=northwind;Password=northwind")
            conn.Open()
            ' The script sits two folders above the test output folder and runs as one command
            ' text through `ExecuteNonQuery`.
            Dim cmd As New MySqlConnector.MySqlCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../003_LINQ2SQL/db/NorthwindClient.sql")), conn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Public Sub QueriesFollowTheAssociationsFromBothEnds()
        ' Sorting by CustomerID and taking one row picks the lowest German ID; `Single` throws if
        ' `Take` returns no row.
        Dim alfki As Customer = (From c In db.Customers Where c.Country = "Germany" Order By c.CustomerID Select c).Take(1).Single()
        Assert.Equal("Alfreds Futterkiste", alfki.CompanyName)
        ' The IDs are sorted first so the check does not depend on the order in which the
        ' collection was loaded.
        Assert.Equal({10643, 10692}, alfki.Orders.Select(Function(o) o.OrderID).OrderBy(Function(i) i))
        Dim detail As Order_Detail = alfki.Orders.First(Function(o) o.OrderID = 10643).Order_Details.First(Function(d) d.ProductID = 39)
        Assert.Equal(21S, detail.Quantity)
        ' `Assert.Same` shows that navigating back up from the detail returns the tracked
        ' instance, not a second copy of the customer.
        Assert.Same(alfki, detail.Order_.Customer)

        ' Starts from the detail side; `Single` requires exactly one detail row for order 10730.
        Dim fromDetails As Order_Detail = db.Order_Details.Single(Function(d) d.OrderID = 10730)
        Assert.Equal("BONAP", fromDetails.Order_.Customer.CustomerID)
        ' Loading the order's detail collection includes the detail object that is already
        ' tracked.
        Assert.Contains(fromDetails, fromDetails.Order_.Order_Details)
        Assert.Contains("SELECT", log.ToString())
    End Sub

    <Fact>
    Public Sub InsertUpdateAndDeleteRoundTrip()
        Dim greal As Customer = db.Customers.Single(Function(c) c.CustomerID = "GREAL")
        greal.Phone = "(503) 555-0000"
        Dim order As New Order_ With {.ShipCity = "Eugene", .Freight = 3.5D}
        ' The detail has no OrderID yet; the submit has to give it the key generated for its
        ' order.
        order.Order_Details.Add(New Order_Detail With {.ProductID = 7, .UnitPrice = 30D, .Quantity = 2, .Discount = 0.1F})
        ' Adding the order to a tracked customer's collection is the only step that puts it in the
        ' context, and it sets the order's customer (checked below as GREAL).
        greal.Orders.Add(order)
        db.SubmitChanges()
        ' The new key must come after the seeded order 11061, which shows the generated ID was
        ' read back into the object.
        Assert.True(order.OrderID > 11061)

        Dim check As New ClientDataContext(Client)
        Assert.Equal("(503) 555-0000", check.Customers.Single(Function(c) c.CustomerID = "GREAL").Phone)
        Dim saved As Order_ = check.Orders.Single(Function(o) o.OrderID = order.OrderID)
        Assert.Equal("GREAL", saved.CustomerID)
        ' Discount round-trips as the Single 0.1F.
        Assert.Equal(0.1F, saved.Order_Details.Single().Discount)

        ' Both deletes go into one submit, the detail before its order.
        db.Order_Details.Remove(order.Order_Details(0))
        db.Orders.Remove(order)
        db.SubmitChanges()
        Assert.Empty(New ClientDataContext(Client).Orders.Where(Function(o) o.OrderID = order.OrderID))
        Assert.Empty(New ClientDataContext(Client).Order_Details.Where(Function(d) d.OrderID = order.OrderID))
        ' greal.Orders still holds the deleted order; a later submit does not insert it again.
        db.SubmitChanges()
        Assert.Empty(New ClientDataContext(Client).Orders.Where(Function(o) o.OrderID = order.OrderID))
    End Sub

    <Fact>
    Public Sub OneObjectPerKeyAndItKeepsItsOwnValues()
        Dim first As Customer = db.Customers.Single(Function(c) c.CustomerID = "BONAP")
        first.City = "Lyon"
        Dim again As Customer = db.Customers.Single(Function(c) c.CustomerID = "BONAP")
        Assert.Same(first, again)
        Assert.Equal("Lyon", again.City)
        Assert.Same(first, db.Orders.Single(Function(o) o.OrderID = 10730).Customer)
    End Sub

    <Fact>
    Public Sub OnlyChangedColumnsAreUpdated()
        Dim bonap As Customer = db.Customers.Single(Function(c) c.CustomerID = "BONAP")
        ' A submit after only loading a row writes nothing, because reading does not mark the
        ' object as changed.
        db.SubmitChanges()
        Assert.DoesNotContain("UPDATE", log.ToString())

        bonap.Fax = Nothing
        db.SubmitChanges()
        ' Splitting on LF and calling `Single` requires exactly one logged line that starts with
        ' UPDATE.
        Dim update As String = log.ToString().Split({vbLf}, StringSplitOptions.None).Single(Function(l) l.StartsWith("UPDATE"))
        ' Only the changed Fax column is in SET, and the WHERE compares the key alone.
        Assert.Equal("UPDATE [Customers] SET [Fax] = @p0 WHERE [CustomerID] = @p1", update.Trim())
        Assert.Null(New ClientDataContext(Client).Customers.Single(Function(c) c.CustomerID = "BONAP").Fax)
    End Sub

    <Fact>
    Public Sub AValueTheColumnCannotHoldFailsTheSubmitAndNothingIsWritten()
        ' A valid pending change that must be undone when the insert in the same submit fails.
        db.Customers.Single(Function(c) c.CustomerID = "BONAP").City = "Lyon"
        ' The seven-character key is more than the CustomerID column holds, so the server rejects
        ' it with a "too long" error.
        Dim longKey As New Customer With {.CustomerID = "LONGKEY", .CompanyName = "Long Key"}
        db.Customers.Add(longKey)
        Dim ex = Assert.Throws(Of MySqlConnector.MySqlException)(Sub() db.SubmitChanges())
        Assert.Contains("too long", ex.Message)
        Dim check As New ClientDataContext(Client)
        ' Matching on the prefix also catches a truncated key, so no shortened row can slip past
        ' this check.
        Assert.Empty(check.Customers.Where(Function(c) c.CustomerID.StartsWith("LONGK")))
        ' The City change from the same submit was rolled back as well.
        Assert.Equal("Marseille", check.Customers.Single(Function(c) c.CustomerID = "BONAP").City)
    End Sub

    <Fact>
    Public Sub TheAttachActionSetsTheReferenceAndSoTheForeignKey()
        Dim bonap As Customer = db.Customers.Single(Function(c) c.CustomerID = "BONAP")
        Dim order As Order_ = db.Orders.Single(Function(o) o.OrderID = 11061)
        ' Order 11061 belongs to GREAL; adding it to BONAP's collection moves it there.
        bonap.Orders.Add(order)
        Assert.Same(bonap, order.Customer)
        Assert.DoesNotContain(order, db.Customers.Single(Function(c) c.CustomerID = "GREAL").Orders)
        db.SubmitChanges()
        ' After the submit the foreign-key column follows the reference set by the add.
        Assert.Equal("BONAP", order.CustomerID)
        Assert.Equal("BONAP", New ClientDataContext(Client).Orders.Single(Function(o) o.OrderID = 11061).CustomerID)
    End Sub

End Class
