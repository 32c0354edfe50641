Imports MySqlConnector

''' <summary>
''' Tests the synchronization agent between the server database Northwind and the client database
''' NorthwindClient. The constructor reloads both from their schema files with the mariadb
''' command-line client. `NewAgent` points the agent's two providers at those databases. Each test
''' first calls `Synchronize` once as a baseline, then changes rows on one or both sides with raw
''' SQL through `Sql` and `Count`, and synchronizes again. The assertions read the returned
''' statistics (uploaded, failed and downloaded counts) and the rows on each side. Together the
''' tests cover both directions of sync, per-table anchors, tombstone deletes, server-wins conflicts
''' and refused uploads.
''' </summary>
Public Class ClientSyncAgentTests

    Private Const Client As String = "Server=127.0.0.1;Port=3306;User ID=northwind;Password=northwind;Database=NorthwindClient"
    ''' <summary>
    ''' Same host as `Client`; only the Database differs.
    ''' </summary>
    Private Const Server As String = "Server=127.0.0.1;Port=3306;User ID=northwind;Password=northwind;Database=Northwind"

    Public Sub New()
        ' Fresh server and client databases; the schema files need the mariadb client (DELIMITER).
        For Each file In {"005_NorthwindModel/db/Northwind.sql", "003_LINQ2SQL/db/NorthwindClient.sql"}
            ' `bash -c` feeds the script to mariadb on standard input. Relative paths resolve from
            ' the test output folder, which is set as the working directory. The server script
            ' runs before the client script.
            Dim p As Process = Process.Start(New ProcessStartInfo("bash", "-c ""mariadb -h127.0.0.1 -unorthwind -pnorthwind < ../../" & file & """") With {
                .UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
            p.WaitForExit()
            ' A non-zero exit fails the constructor, so no test runs against a half-loaded
            ' database.
            Assert.Equal(0, p.ExitCode)
        Next
    End Sub

    ' Mono's settings read the runner's configuration, not the test's, so the providers are
    ' pointed at the databases here.
    Private Shared Function NewAgent() As LINQ2SQL.ClientSyncAgent
        Dim agent As New LINQ2SQL.ClientSyncAgent
        ' Replaces the agent's client provider with one on the test connection string.
        agent.ClientSyncProvider = New LINQ2SQL.ClientClientSyncProvider(Client)
        ' Keeps the server provider the agent created and replaces only its connection;
        ' `DirectCast` throws `InvalidCastException` if the provider is some other type.
        DirectCast(agent.ServerSyncProvider, LINQ2SQL.ClientServerSyncProvider).Connection =
            New System.Data.SqlClient.SqlConnection("Data Source=127.0.0.1;Initial Catalog=Northwind;User ID=northwind;Password=northwind")
        Return agent
    End Function

    Private Shared Function Sql(ByVal db As String, ByVal text As String, ByVal ParamArray values() As Object) As Object
        Using conn As New MySqlConnection(db)
            conn.Open()
            Dim cmd As New MySqlCommand(text, conn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function Count(ByVal db As String, ByVal table As String, ByVal where As String, ByVal ParamArray values() As Object) As Integer
        ' Only `values` are parameters; `table` and `where` are pasted into the text. For example,
        ' `Count(Server, "Orders", "OrderID = 20001")` runs `SELECT COUNT(*) FROM Orders WHERE
        ' OrderID = 20001`.
        Return CInt(Sql(db, "SELECT COUNT(*) FROM " & table & " WHERE " & where, values))
    End Function

    <Fact>
    Public Sub InsertsUpdatesAndDeletesReachTheOtherSide()
        Dim agent As LINQ2SQL.ClientSyncAgent = NewAgent()
        ' The baseline sync, so the next sync sees only the changes made below.
        agent.Synchronize()
        Sql(Client, "INSERT INTO Orders (OrderID, CustomerID, ShipCity) VALUES (20001, 'ALFKI', @p0)", "Oslo")
        Sql(Client, "INSERT INTO Order_Details (OrderID, ProductID, UnitPrice, Quantity, Discount) VALUES (20001, 7, 9.5, 2, 0)")
        Sql(Client, "UPDATE Customers SET City = @p0 WHERE CustomerID = 'BONAP'", "Lyon")
        Sql(Client, "DELETE FROM Order_Details WHERE OrderID = 10643 AND ProductID = 39")
        Sql(Server, "INSERT INTO Customers (CustomerID, CompanyName) VALUES ('SERVE', @p0)", "Server Station")
        Sql(Server, "UPDATE Orders SET Freight = 99.5 WHERE OrderID = @p0", 10730)
        Sql(Server, "DELETE FROM Order_Details WHERE OrderID = 11061 AND ProductID = @p0", 60)

        Dim stats = agent.Synchronize()
        ' The four client-side statements (two inserts, one update, one delete) are each uploaded
        ' as one change.
        Assert.Equal(4, stats.TotalChangesUploaded)
        Assert.Equal(0, stats.UploadChangesFailed)
        Assert.Equal(1, Count(Server, "Orders", "OrderID = 20001 AND ShipCity = 'Oslo'"))
        Assert.Equal(1, Count(Server, "Order_Details", "OrderID = 20001"))
        Assert.Equal("Lyon", Sql(Server, "SELECT City FROM Customers WHERE CustomerID = 'BONAP'"))
        Assert.Equal(0, Count(Server, "Order_Details", "OrderID = 10643 AND ProductID = 39"))
        Assert.Equal("Server Station", Sql(Client, "SELECT CompanyName FROM Customers WHERE CustomerID = 'SERVE'"))
        Assert.Equal(99.5D, CDec(Sql(Client, "SELECT Freight FROM Orders WHERE OrderID = 10730")))
        ' Removing product 60 leaves order 11061 with no detail rows on the client.
        Assert.Equal(0, Count(Client, "Order_Details", "OrderID = 11061"))
    End Sub

    <Fact>
    Public Sub BeginSynchronizeRunsTheSameInTheBackground()
        Dim agent As LINQ2SQL.ClientSyncAgent = NewAgent()
        agent.Synchronize()
        Sql(Server, "INSERT INTO Customers (CustomerID, CompanyName) VALUES ('BACKG', @p0)", "Background")
        ' Returns a worker whose completion event and `IsBusy` are used below.
        Dim worker = agent.BeginSynchronize()
        Dim done As New Threading.ManualResetEvent(False)
        AddHandler worker.RunWorkerCompleted, Sub(s, e)
                                                  Assert.Null(e.Error)
                                                  done.Set()
                                              End Sub
        ' Waits up to 30 seconds only while the worker is still busy; if it had already finished,
        ' the count check below runs at once.
        If worker.IsBusy Then Assert.True(done.WaitOne(30000))
        Assert.Equal(1, Count(Client, "Customers", "CustomerID = 'BACKG'"))
    End Sub

    <Fact>
    Public Sub TheAnchorAdvancesAndOnlyLaterChangesComeDown()
        Dim agent As LINQ2SQL.ClientSyncAgent = NewAgent()
        agent.Synchronize()
        ' The client keeps one ReceivedAnchor row per table name.
        Dim first As Date = CDate(Sql(Client, "SELECT ReceivedAnchor FROM __sync_anchors WHERE TableName = 'Customers'"))
        ' A sync with nothing new downloads zero changes, but the anchor still moves forward.
        Assert.Equal(0, agent.Synchronize().TotalChangesDownloaded)
        Dim second As Date = CDate(Sql(Client, "SELECT ReceivedAnchor FROM __sync_anchors WHERE TableName = 'Customers'"))
        Assert.True(second > first)

        ' Only the row changed since then comes down.
        Sql(Server, "UPDATE Customers SET Fax = 'y' WHERE CustomerID = 'LONDO'")
        ' Only the one row updated after the latest anchor comes down.
        Assert.Equal(1, agent.Synchronize().TotalChangesDownloaded)
        Assert.Equal("y", Sql(Client, "SELECT Fax FROM Customers WHERE CustomerID = 'LONDO'"))
    End Sub

    <Fact>
    Public Sub DeletesTravelByTombstonesOnly()
        Dim agent As LINQ2SQL.ClientSyncAgent = NewAgent()
        agent.Synchronize()
        Sql(Server, "DELETE FROM Order_Details WHERE OrderID = 10730")
        Sql(Server, "DELETE FROM Order_Details WHERE OrderID = 10692")
        ' Order_Details_Deleted holds the server's tombstones; removing the one for order 10692
        ' hides that delete from the client.
        Sql(Server, "DELETE FROM Order_Details_Deleted WHERE OrderID = 10692")
        agent.Synchronize()
        Assert.Equal(0, Count(Client, "Order_Details", "OrderID = 10730"))
        ' Order 10692 still has its detail row on the client, because no tombstone reported its
        ' deletion.
        Assert.Equal(1, Count(Client, "Order_Details", "OrderID = 10692"))
    End Sub

    <Fact>
    Public Sub ARowChangedOnBothSidesEndsAsTheServerHasIt()
        Dim agent As LINQ2SQL.ClientSyncAgent = NewAgent()
        agent.Synchronize()
        Sql(Client, "UPDATE Customers SET Phone = 'client' WHERE CustomerID = 'GREAL'")
        Sql(Server, "UPDATE Customers SET Phone = 'server' WHERE CustomerID = 'GREAL'")
        ' The client edits order 11062 while the server deletes it together with its details.
        Sql(Client, "UPDATE Orders SET ShipCity = 'client' WHERE OrderID = 11062")
        Sql(Server, "DELETE FROM Order_Details WHERE OrderID = 11062")
        Sql(Server, "DELETE FROM Orders WHERE OrderID = 11062")

        Dim stats = agent.Synchronize()
        ' Both client changes fail as conflicts; the server's phone value wins on both sides, and
        ' the deleted order is removed on the client as well.
        Assert.Equal(2, stats.UploadChangesFailed)
        Assert.Equal("server", Sql(Client, "SELECT Phone FROM Customers WHERE CustomerID = 'GREAL'"))
        Assert.Equal("server", Sql(Server, "SELECT Phone FROM Customers WHERE CustomerID = 'GREAL'"))
        Assert.Equal(0, Count(Client, "Orders", "OrderID = 11062"))
        Assert.Equal(0, Count(Server, "Orders", "OrderID = 11062"))
    End Sub

    <Fact>
    Public Sub AChangeTheServerRefusesIsCountedAndTheOthersGoOn()
        Dim agent As LINQ2SQL.ClientSyncAgent = NewAgent()
        agent.Synchronize()
        ' The server refuses the order with EmployeeID 99. The order 20003 and the BONAP update
        ' still upload, which gives 1 failed and 2 uploaded.
        Sql(Client, "INSERT INTO Orders (OrderID, CustomerID, EmployeeID) VALUES (20002, 'ALFKI', 99)")
        Sql(Client, "INSERT INTO Orders (OrderID, CustomerID, EmployeeID) VALUES (20003, 'ALFKI', 1)")
        Sql(Client, "UPDATE Customers SET ContactTitle = 'Manager' WHERE CustomerID = 'BONAP'")
        Sql(Server, "UPDATE Customers SET Phone = 'server' WHERE CustomerID = 'LONDO'")

        Dim stats = agent.Synchronize()
        Assert.Equal(1, stats.UploadChangesFailed)
        Assert.Equal(2, stats.TotalChangesUploaded)
        Assert.Equal(0, Count(Server, "Orders", "OrderID = 20002"))
        Assert.Equal(1, Count(Server, "Orders", "OrderID = 20003"))
        Assert.Equal("Manager", Sql(Server, "SELECT ContactTitle FROM Customers WHERE CustomerID = 'BONAP'"))
        Assert.Equal("server", Sql(Client, "SELECT Phone FROM Customers WHERE CustomerID = 'LONDO'"))
        ' The refused insert does not fail again on the following run.
        Assert.Equal(0, agent.Synchronize().UploadChangesFailed)
    End Sub

End Class
