' Example for 004: ClientSyncAgent synchronizes the client and the server Northwind.
Imports MySqlConnector

Module Program

    ''' <summary>
    ''' `Run` and `Report` open these two databases directly, beside the agent's own
    ''' synchronization.
    ''' </summary>
    Private Const Client As String = "Server=127.0.0.1;Port=3306;User ID=northwind;Password=northwind;Database=NorthwindClient"
    Private Const Server As String = "Server=127.0.0.1;Port=3306;User ID=northwind;Password=northwind;Database=Northwind"

    Sub Main()
        Dim agent As New LINQ2SQL.ClientSyncAgent()
        Report("First synchronization", agent.Synchronize())

        ' Each side gets one update, one insert and one delete, so the second synchronization has
        ' each kind of change to carry in each direction.
        Run(Client, "UPDATE Customers SET ContactTitle = @p0 WHERE CustomerID = 'BONAP'", "Owner and Chef")
        Run(Client, "INSERT INTO Customers (CustomerID, CompanyName, Country) VALUES (@p0, 'Client Corner', 'Norway')", "CLIEN")
        Run(Client, "DELETE FROM Order_Details WHERE OrderID = 11062 AND ProductID = @p0", 4)
        Run(Server, "UPDATE Customers SET Phone = @p0 WHERE CustomerID = 'GREAL'", "(503) 555-0000")
        Run(Server, "INSERT INTO Customers (CustomerID, CompanyName, Country) VALUES (@p0, 'Server Station', 'Italy')", "SERVE")
        Run(Server, "DELETE FROM Order_Details WHERE OrderID = 10692 AND ProductID = @p0", 63)
        Console.WriteLine("Changed on the client: BONAP's title, customer CLIEN added, detail 11062/4 deleted.")
        Console.WriteLine("Changed on the server: GREAL's phone, customer SERVE added, detail 10692/63 deleted.")

        ' `BeginSynchronize` hands back a `BackgroundWorker`, and `IsBusy` is polled every 50 ms
        ' until the run ends.
        Dim worker As ComponentModel.BackgroundWorker = agent.BeginSynchronize()
        While worker.IsBusy
            Threading.Thread.Sleep(50)
        End While
        ' `Nothing` is passed because the background run's statistics are not read here, so
        ' `Report` prints the title alone before the tables.
        Report("Second synchronization (in the background)", Nothing)
    End Sub

    Private Sub Run(ByVal db As String, ByVal sql As String, ByVal value As Object)
        Using conn As New MySqlConnection(db)
            conn.Open()
            Dim cmd As New MySqlCommand(sql, conn)
            cmd.Parameters.AddWithValue("@p0", value)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub Report(ByVal title As String, ByVal stats As Microsoft.Synchronization.Data.SyncStatistics)
        ' `If` keeps `stats` from being read when it is `Nothing`, as for the background run.
        Console.WriteLine(title & If(stats Is Nothing, "", String.Format(": {0} uploaded, {1} failed, {2} downloaded",
                          stats.TotalChangesUploaded, stats.UploadChangesFailed, stats.TotalChangesDownloaded)))
        For Each db In {Client, Server}
            Using conn As New MySqlConnection(db)
                conn.Open()
                Console.WriteLine("  " & conn.Database)
                ' Customers are listed by ID with their title and phone, so BONAP, GREAL, CLIEN
                ' and SERVE can be compared across both databases.
                Using r = New MySqlCommand("SELECT CustomerID, ContactTitle, Phone FROM Customers ORDER BY CustomerID", conn).ExecuteReader()
                    While r.Read()
                        Console.WriteLine("    {0} {1}, {2}", r(0), r(1), r(2))
                    End While
                End Using
                ' All details come back as one string of OrderID/ProductID pairs such as
                ' "10692/63"; with no rows `GROUP_CONCAT` gives NULL, which `ToString` prints as
                ' an empty list.
                Dim details = New MySqlCommand("SELECT GROUP_CONCAT(CONCAT(OrderID, '/', ProductID) ORDER BY OrderID, ProductID) FROM Order_Details", conn).ExecuteScalar()
                Console.WriteLine("    details: " & details.ToString())
            End Using
        Next
    End Sub

End Module
