Namespace LINQ2SQL
''' <summary>
''' Syncs the Orders table, with the same commands as the Customers and Order_Details adapters.
''' </summary>
Public Class OrdersSyncAdapter
Inherits Global.Microsoft.Synchronization.Data.Server.SyncAdapter

    ''' <summary>
    ''' The constructor fills in the commands first and then names the table they serve.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeCommands
        InitializeAdapterProperties
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeCommands()
        ' Client inserts keep the client's `OrderID`, `LastEditDate` and `CreationDate`, so the
        ' server row holds the same key and the same timestamps the anchors are compared with.
        Me.InsertCommand = New Global.System.Data.SqlClient.SqlCommand
        ' `SET @sync_rowcount = @@rowcount` reports how many rows the statement touched: 1 when
        ' the row was applied, 0 when it was not.
        Me.InsertCommand.CommandText = "INSERT INTO Northwind.dbo.Orders ([OrderID], [CustomerID], [EmployeeID], [OrderD" & _
            "ate], [RequiredDate], [ShippedDate], [ShipVia], [Freight], [ShipName], [ShipAddr" & _
            "ess], [ShipCity], [ShipRegion], [ShipPostalCode], [ShipCountry], [LastEditDate]," & _
            " [CreationDate]) VALUES (@OrderID, @CustomerID, @EmployeeID, @OrderDate, @Requir" & _
            "edDate, @ShippedDate, @ShipVia, @Freight, @ShipName, @ShipAddress, @ShipCity, @S" & _
            "hipRegion, @ShipPostalCode, @ShipCountry, @LastEditDate, @CreationDate) SET @syn" & _
            "c_rowcount = @@rowcount"
        Me.InsertCommand.CommandType = Global.System.Data.CommandType.Text
        ' Parameters carry the column names of the row being applied, with `@sync_` names for the
        ' framework's own values; `SqlClient` binds by name, so their order in the collection does
        ' not matter.
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OrderID", Global.System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CustomerID", Global.System.Data.SqlDbType.NChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EmployeeID", Global.System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OrderDate", Global.System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RequiredDate", Global.System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShippedDate", Global.System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipVia", Global.System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Freight", Global.System.Data.SqlDbType.Money))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipName", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipAddress", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipCity", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipRegion", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipPostalCode", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipCountry", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LastEditDate", Global.System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CreationDate", Global.System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_rowcount", Global.System.Data.SqlDbType.Int))
        ' `@sync_rowcount` is the only output parameter, and it is read back after the statement
        ' runs.
        Me.InsertCommand.Parameters("@sync_rowcount").Direction = Global.System.Data.ParameterDirection.Output
        Me.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand
        ' A delete applies only if it is forced or the server row has not been edited since the
        ' last anchor. With an anchor of 10:00 and a `LastEditDate` of 10:05, no row is removed
        ' and `@sync_rowcount` is 0; with `@sync_force_write` = 1 the delete goes through anyway.
        Me.DeleteCommand.CommandText = "DELETE FROM Northwind.dbo.Orders WHERE ([OrderID] = @OrderID) AND (@sync_force_w" & _
            "rite = 1 OR (LastEditDate <= @sync_last_received_anchor)) SET @sync_rowcount = @" & _
            "@rowcount"
        Me.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OrderID", Global.System.Data.SqlDbType.Int))
        ' `@sync_force_write` is a bit, and only the value 1 skips the `LastEditDate` test.
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_force_write", Global.System.Data.SqlDbType.Bit))
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_rowcount", Global.System.Data.SqlDbType.Int))
        Me.DeleteCommand.Parameters("@sync_rowcount").Direction = Global.System.Data.ParameterDirection.Output
        ' The update rewrites every column except `OrderID`, which only finds the row, and
        ' `CreationDate`, which keeps its first value so the row is never seen as a new insert
        ' again. The same anchor guard as the delete decides whether it applies.
        Me.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.UpdateCommand.CommandText = "UPDATE Northwind.dbo.Orders SET [CustomerID] = @CustomerID, [EmployeeID] = @Empl" & _
            "oyeeID, [OrderDate] = @OrderDate, [RequiredDate] = @RequiredDate, [ShippedDate] " & _
            "= @ShippedDate, [ShipVia] = @ShipVia, [Freight] = @Freight, [ShipName] = @ShipNa" & _
            "me, [ShipAddress] = @ShipAddress, [ShipCity] = @ShipCity, [ShipRegion] = @ShipRe" & _
            "gion, [ShipPostalCode] = @ShipPostalCode, [ShipCountry] = @ShipCountry, [LastEdi" & _
            "tDate] = @LastEditDate WHERE ([OrderID] = @OrderID) AND (@sync_force_write = 1 O" & _
            "R (LastEditDate <= @sync_last_received_anchor)) SET @sync_rowcount = @@rowcount"
        Me.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CustomerID", Global.System.Data.SqlDbType.NChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EmployeeID", Global.System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OrderDate", Global.System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RequiredDate", Global.System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShippedDate", Global.System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipVia", Global.System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Freight", Global.System.Data.SqlDbType.Money))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipName", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipAddress", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipCity", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipRegion", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipPostalCode", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipCountry", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LastEditDate", Global.System.Data.SqlDbType.DateTime))
        ' `@OrderID` comes after the SET values, but binding by name makes its position
        ' irrelevant.
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OrderID", Global.System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_force_write", Global.System.Data.SqlDbType.Bit))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_rowcount", Global.System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters("@sync_rowcount").Direction = Global.System.Data.ParameterDirection.Output
        ' The deleted-rows conflict query reads the order's tombstone from `Orders_Deleted`, so a
        ' conflict on a row deleted on the server can be told from one on an edited row.
        Me.SelectConflictDeletedRowsCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.SelectConflictDeletedRowsCommand.CommandText = "SELECT [OrderID], [DeletionDate] FROM Orders_Deleted WHERE ([OrderID] = @OrderID)"
        Me.SelectConflictDeletedRowsCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectConflictDeletedRowsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OrderID", Global.System.Data.SqlDbType.Int))
        ' The updated-rows conflict query returns the server's current copy of the order with
        ' every column the other commands use.
        Me.SelectConflictUpdatedRowsCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.SelectConflictUpdatedRowsCommand.CommandText = "SELECT [OrderID], [CustomerID], [EmployeeID], [OrderDate], [RequiredDate], [Ship" & _
            "pedDate], [ShipVia], [Freight], [ShipName], [ShipAddress], [ShipCity], [ShipRegi" & _
            "on], [ShipPostalCode], [ShipCountry], [LastEditDate], [CreationDate] FROM Northw" & _
            "ind.dbo.Orders WHERE ([OrderID] = @OrderID)"
        Me.SelectConflictUpdatedRowsCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectConflictUpdatedRowsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OrderID", Global.System.Data.SqlDbType.Int))
        ' Inserts are rows whose `CreationDate` lies in the half-open window (last anchor, new
        ' anchor]. With 10:00 and 10:30, a row created at exactly 10:00 belonged to the previous
        ' window and is skipped, while one created at 10:30 is taken. If the last anchor is NULL,
        ' the comparison matches no row.
        Me.SelectIncrementalInsertsCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.SelectIncrementalInsertsCommand.CommandText = "SELECT [OrderID], [CustomerID], [EmployeeID], [OrderDate], [RequiredDate], [Ship" & _
            "pedDate], [ShipVia], [Freight], [ShipName], [ShipAddress], [ShipCity], [ShipRegi" & _
            "on], [ShipPostalCode], [ShipCountry], [LastEditDate], [CreationDate] FROM Northw" & _
            "ind.dbo.Orders WHERE (CreationDate > @sync_last_received_anchor AND CreationDate" & _
            " <= @sync_new_received_anchor)"
        Me.SelectIncrementalInsertsCommand.CommandType = Global.System.Data.CommandType.Text
        ' The new anchor comes from the provider's `SELECT GETUTCDATE()`, so `CreationDate`,
        ' `LastEditDate` and `DeletionDate` have to hold UTC times for these windows to line up.
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime))
        ' Deletes are the tombstones in `Orders_Deleted` whose `DeletionDate` falls in the same
        ' window. The `IS NOT NULL` test returns none when there is no last anchor.
        Me.SelectIncrementalDeletesCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.SelectIncrementalDeletesCommand.CommandText = "SELECT [OrderID], [DeletionDate] FROM Orders_Deleted WHERE (@sync_last_received_" & _
            "anchor IS NOT NULL AND DeletionDate > @sync_last_received_anchor AND DeletionDat" & _
            "e <= @sync_new_received_anchor)"
        Me.SelectIncrementalDeletesCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime))
        ' Updates need an edit in the window and a creation at or before the last anchor, so each
        ' changed row is sent only once. With a window of 10:00 to 10:30, a row created at 10:10
        ' and edited at 10:20 comes only from the inserts query, while one created at 9:00 and
        ' edited at 10:20 comes only from this one.
        Me.SelectIncrementalUpdatesCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.SelectIncrementalUpdatesCommand.CommandText = "SELECT [OrderID], [CustomerID], [EmployeeID], [OrderDate], [RequiredDate], [Ship" & _
            "pedDate], [ShipVia], [Freight], [ShipName], [ShipAddress], [ShipCity], [ShipRegi" & _
            "on], [ShipPostalCode], [ShipCountry], [LastEditDate], [CreationDate] FROM Northw" & _
            "ind.dbo.Orders WHERE (LastEditDate > @sync_last_received_anchor AND LastEditDate" & _
            " <= @sync_new_received_anchor AND CreationDate <= @sync_last_received_anchor)"
        Me.SelectIncrementalUpdatesCommand.CommandType = Global.System.Data.CommandType.Text
        ' Both update anchors are `DateTime`, the same type the insert and delete windows use.
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime))
    End Sub

    ''' <summary>
    ''' `TableName` is the name under which the synchronization framework knows the table these
    ''' commands serve.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeAdapterProperties()
        Me.TableName = "Orders"
    End Sub
End Class
End Namespace
