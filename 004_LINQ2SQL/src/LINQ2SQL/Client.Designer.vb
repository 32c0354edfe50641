#Region "Auto-generated classes for Client_Bidirectional_Server_Bidirectional database"

Imports Microsoft.Synchronization.Data.Server

Namespace LINQ2SQL

Public Class Order_DetailsSyncAdapter
    Inherits SyncAdapter

	#Region " Constructor "
    Public Sub New()
        InitializeCommands
        InitializeAdapterProperties
    End Sub
	#End Region
	
	#Region " Initialization "
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeCommands()
        Me.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.InsertCommand.CommandText = "INSERT INTO Northwind.dbo.Order_Details ([OrderID], [ProductID], [UnitPrice], [Q" & _
            "uantity], [Discount], [LastEditDate], [CreationDate]) VALUES (@OrderID, @Product" & _
            "ID, @UnitPrice, @Quantity, @Discount, @LastEditDate, @CreationDate) SET @sync_ro" & _
            "wcount = @@rowcount"
        Me.InsertCommand.CommandType = Global.System.Data.CommandType.Text
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OrderID", Global.System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProductID", Global.System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@UnitPrice", Global.System.Data.SqlDbType.Money))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Quantity", Global.System.Data.SqlDbType.SmallInt))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Discount", Global.System.Data.SqlDbType.Real))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LastEditDate", Global.System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CreationDate", Global.System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_rowcount", Global.System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters("@sync_rowcount").Direction = Global.System.Data.ParameterDirection.Output
        Me.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.DeleteCommand.CommandText = "DELETE FROM Northwind.dbo.Order_Details WHERE ([OrderID] = @OrderID AND [ProductI" & _
            "D] = @ProductID) AND (@sync_force_write = 1 OR (LastEditDate <= @sync_last_recei" & _
            "ved_anchor)) SET @sync_rowcount = @@rowcount"
        Me.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OrderID", Global.System.Data.SqlDbType.Int))
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProductID", Global.System.Data.SqlDbType.Int))
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_force_write", Global.System.Data.SqlDbType.Bit))
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_rowcount", Global.System.Data.SqlDbType.Int))
        Me.DeleteCommand.Parameters("@sync_rowcount").Direction = Global.System.Data.ParameterDirection.Output
        Me.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.UpdateCommand.CommandText = "UPDATE Northwind.dbo.Order_Details SET [UnitPrice] = @UnitPrice, [Quantity] = @Qua" & _
            "ntity, [Discount] = @Discount, [LastEditDate] = @LastEditDate WHERE ([OrderID] = " & _
            "@OrderID AND [ProductID] = @ProductID) AND (@sync_force_write = 1 OR (LastEditDa" & _
            "te <= @sync_last_received_anchor)) SET @sync_rowcount = @@rowcount"
        Me.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@UnitPrice", Global.System.Data.SqlDbType.Money))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Quantity", Global.System.Data.SqlDbType.SmallInt))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Discount", Global.System.Data.SqlDbType.Real))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LastEditDate", Global.System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OrderID", Global.System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProductID", Global.System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_force_write", Global.System.Data.SqlDbType.Bit))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_rowcount", Global.System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters("@sync_rowcount").Direction = Global.System.Data.ParameterDirection.Output
        Me.SelectConflictDeletedRowsCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.SelectConflictDeletedRowsCommand.CommandText = "SELECT [OrderID], [ProductID], [DeletionDate] FROM Order_Details_Deleted WHERE ([O" & _
            "rderID] = @OrderID AND [ProductID] = @ProductID)"
        Me.SelectConflictDeletedRowsCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectConflictDeletedRowsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OrderID", Global.System.Data.SqlDbType.Int))
        Me.SelectConflictDeletedRowsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProductID", Global.System.Data.SqlDbType.Int))
        Me.SelectConflictUpdatedRowsCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.SelectConflictUpdatedRowsCommand.CommandText = "SELECT [OrderID], [ProductID], [UnitPrice], [Quantity], [Discount], [LastEditDate]" & _
            ", [CreationDate] FROM Northwind.dbo.Order_Details WHERE ([OrderID] = @OrderID AN" & _
            "D [ProductID] = @ProductID)"
        Me.SelectConflictUpdatedRowsCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectConflictUpdatedRowsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OrderID", Global.System.Data.SqlDbType.Int))
        Me.SelectConflictUpdatedRowsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProductID", Global.System.Data.SqlDbType.Int))
        Me.SelectIncrementalInsertsCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.SelectIncrementalInsertsCommand.CommandText = "SELECT [OrderID], [ProductID], [UnitPrice], [Quantity], [Discount], [LastEditDate]" & _
            ", [CreationDate] FROM Northwind.dbo.Order_Details WHERE (CreationDate > @sync_la" & _
            "st_received_anchor AND CreationDate <= @sync_new_received_anchor)"
        Me.SelectIncrementalInsertsCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalDeletesCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.SelectIncrementalDeletesCommand.CommandText = "SELECT [OrderID], [ProductID], [DeletionDate] FROM Order_Details_Deleted WHERE (@s" & _
            "ync_last_received_anchor IS NOT NULL AND DeletionDate > @sync_last_received_anch" & _
            "or AND DeletionDate <= @sync_new_received_anchor)"
        Me.SelectIncrementalDeletesCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalUpdatesCommand = New Global.System.Data.SqlClient.SqlCommand()
        Me.SelectIncrementalUpdatesCommand.CommandText = "SELECT [OrderID], [ProductID], [UnitPrice], [Quantity], [Discount], [LastEditDate]" & _
            ", [CreationDate] FROM Northwind.dbo.Order_Details WHERE (LastEditDate > @sync_la" & _
            "st_received_anchor AND LastEditDate <= @sync_new_received_anchor AND CreationDat" & _
            "e <= @sync_last_received_anchor)"
        Me.SelectIncrementalUpdatesCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeAdapterProperties()

        Me.TableName = "Order_Details"
    End Sub

#End Region
End Class

End Namespace
#End Region

Namespace My
	
	<Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
	 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Friend Module MySettingsProperty
		
		<Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
		Friend ReadOnly Property Settings() As Global.My.MySettings
			Get
				Return Global.My.MySettings.Default
			End Get
		End Property
	End Module
End Namespace
