Namespace LINQ2SQL
''' <summary>
''' The server provider that ClientSyncAgent creates: the server Northwind's connection, the
''' adapters of the three synchronized tables, and the command that gives the new anchor.
''' </summary>
Public Class ClientServerSyncProvider
Inherits Global.Microsoft.Synchronization.Data.Server.DbServerSyncProvider

    Public Sub New()
        MyBase.New()
        Me.Connection = New Global.System.Data.SqlClient.SqlConnection(My.MySettings.Default.ServerNorthwindConnectionString)
        Me.SyncAdapters.Add(New CustomersSyncAdapter)
        Me.SyncAdapters.Add(New OrdersSyncAdapter)
        Me.SyncAdapters.Add(New Order_DetailsSyncAdapter)
        Dim selectNewAnchorCommand As New Global.System.Data.SqlClient.SqlCommand("SELECT @sync_new_received_anchor = GETUTCDATE()")
        selectNewAnchorCommand.Parameters.Add("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime).Direction = Global.System.Data.ParameterDirection.Output
        Me.SelectNewAnchorCommand = selectNewAnchorCommand
    End Sub
End Class
End Namespace
