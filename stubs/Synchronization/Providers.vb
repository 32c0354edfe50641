' Stand-in for the provider classes of Microsoft.Synchronization.Data (Sync Services for
' ADO.NET), which no registry serves: the server provider with its connection, adapters and
' new-anchor command, and the client provider with its connection string. SyncAgent.vb does the
' synchronization with them.
Imports System.Collections.ObjectModel

Namespace Microsoft.Synchronization.Data

    Public Enum SyncDirection
        Bidirectional
        DownloadOnly
        UploadOnly
        Snapshot
    End Enum

    Public Enum TableCreationOption
        DropExistingOrCreateNewTable
        CreateNewTableOrFail
        UploadExistingOrCreateNewTable
        UseExistingTableOrFail
        TruncateExistingOrCreateNewTable
    End Enum

    Public Class SyncGroup
        Public Sub New(ByVal groupName As String)
            Me.GroupName = groupName
        End Sub

        Public ReadOnly Property GroupName As String
    End Class

    Public Class SyncTable
        Public Property TableName As String
        Public Property SyncDirection As SyncDirection
        Public Property CreationOption As TableCreationOption
        Public Property SyncGroup As SyncGroup
    End Class

    Public Class SyncTableCollection
        Inherits Collection(Of SyncTable)
    End Class

    Public MustInherit Class ServerSyncProvider
    End Class

    Public MustInherit Class ClientSyncProvider
    End Class

End Namespace

Namespace Microsoft.Synchronization.Data.Server

    ' The commands that read and write one table on the server.
    Public Class SyncAdapter
        Public Property TableName As String
        Public Property InsertCommand As IDbCommand
        Public Property UpdateCommand As IDbCommand
        Public Property DeleteCommand As IDbCommand
        Public Property SelectConflictUpdatedRowsCommand As IDbCommand
        Public Property SelectConflictDeletedRowsCommand As IDbCommand
        Public Property SelectIncrementalInsertsCommand As IDbCommand
        Public Property SelectIncrementalUpdatesCommand As IDbCommand
        Public Property SelectIncrementalDeletesCommand As IDbCommand
    End Class

    Public Class SyncAdapterCollection
        Inherits Collection(Of SyncAdapter)

        Default Public Overloads ReadOnly Property Item(ByVal tableName As String) As SyncAdapter
            Get
                Return Me.First(Function(a) String.Equals(a.TableName, tableName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class DbServerSyncProvider
        Inherits ServerSyncProvider

        ' Only the connection string is used: the stand-in opens its own MariaDB connection.
        Public Property Connection As IDbConnection
        Public ReadOnly Property SyncAdapters As New SyncAdapterCollection
        Public Property SelectNewAnchorCommand As IDbCommand
    End Class

End Namespace

Namespace Microsoft.Synchronization.Data.Client

    ' The client database (SQL Server Compact in the original) is a MariaDB database here.
    Public Class SqlCeClientSyncProvider
        Inherits ClientSyncProvider

        Public Property ConnectionString As String
    End Class

End Namespace
