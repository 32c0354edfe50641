' Stand-in for SyncAgent of Microsoft.Synchronization.Data (Sync Services for ADO.NET): it
' synchronizes the client database with the server through the server provider's adapters, on
' MariaDB through MySqlConnector. The adapters' SQL is run as given, adapted only where MariaDB
' cannot read it (database and dbo name parts, SET @sync_rowcount = @@rowcount, SELECT @p = ...,
' GETUTCDATE()); @sync_rowcount, where a command has it, gives the rows hit. One Synchronize:
'   1. prepares each client table: creates a missing one from the server's definition, and adds
'      the client's change tracking (a state column, a tombstone table and triggers) and anchor;
'      with UploadExistingOrCreateNewTable an existing table's rows go up as inserts once;
'   2. uploads the client's inserts and updates (referenced tables first) and deletes (last),
'      with @sync_force_write = 0 and the last received anchor; no row hit is a conflict, where
'      the server's row, read back with SelectConflictUpdatedRowsCommand, settles the client's;
'      a change the server refuses counts as failed and is skipped;
'   3. takes the new anchor, and downloads the server's deletes, inserts and updates between the
'      last and the new anchor into the client, then keeps the new anchor there.
Imports System.Text.RegularExpressions
Imports MySqlConnector
Imports Microsoft.Synchronization.Data.Client
Imports Microsoft.Synchronization.Data.Server

Namespace Microsoft.Synchronization.Data

    Public Class SyncStatistics
        Public Property TotalChangesUploaded As Integer
        Public Property UploadChangesFailed As Integer
        Public Property TotalChangesDownloaded As Integer
    End Class

    Public Class SyncAgent
        Public Property ServerSyncProvider As ServerSyncProvider
        Public Property ClientSyncProvider As ClientSyncProvider
        Public ReadOnly Property SyncTables As New SyncTableCollection

        ' A table created here starts from this anchor, so its first download takes every row.
        Private Shared ReadOnly Beginning As New Date(1753, 1, 1)

        Public Function Synchronize() As SyncStatistics
            Dim stats As New SyncStatistics
            Dim server As DbServerSyncProvider = DirectCast(ServerSyncProvider, DbServerSyncProvider)
            Using srv As New Session(server.Connection.ConnectionString),
                  cli As New Session(DirectCast(ClientSyncProvider, SqlCeClientSyncProvider).ConnectionString)
                Dim tables As List(Of SyncTable) = ReferencedFirst(srv)
                Dim last As New Dictionary(Of String, Object)
                For Each t As SyncTable In tables
                    last(t.TableName) = Prepare(cli, srv, t)
                Next
                Dim ups As List(Of SyncTable) = tables.Where(Function(t) t.SyncDirection = SyncDirection.Bidirectional OrElse t.SyncDirection = SyncDirection.UploadOnly).ToList()
                Dim downs As List(Of SyncTable) = tables.Where(Function(t) t.SyncDirection <> SyncDirection.UploadOnly).ToList()

                For Each t As SyncTable In ups
                    Dim adapter As SyncAdapter = server.SyncAdapters(t.TableName)
                    For Each row In cli.Rows("SELECT * FROM [" & t.TableName & "] WHERE [__sync_state] IS NOT NULL", Nothing)
                        Upload(cli, srv, adapter, If(CStr(row("__sync_state")) = "I", adapter.InsertCommand, adapter.UpdateCommand), row, last(t.TableName), stats)
                        cli.Applying("UPDATE [" & t.TableName & "] SET [__sync_state] = NULL WHERE " & cli.KeyWhere(t.TableName), cli.KeyValues(t.TableName, row))
                    Next
                Next
                For Each t As SyncTable In Enumerable.Reverse(ups)
                    Dim adapter As SyncAdapter = server.SyncAdapters(t.TableName)
                    For Each row In cli.Rows("SELECT * FROM [" & t.TableName & "__sync_deleted]", Nothing)
                        Upload(cli, srv, adapter, adapter.DeleteCommand, row, last(t.TableName), stats)
                        cli.Execute("DELETE FROM [" & t.TableName & "__sync_deleted] WHERE " & cli.KeyWhere(t.TableName), cli.KeyValues(t.TableName, row))
                    Next
                Next

                Dim anchor As Object = srv.NewAnchor(server.SelectNewAnchorCommand)
                For Each t As SyncTable In Enumerable.Reverse(downs)
                    For Each row In srv.Run(server.SyncAdapters(t.TableName).SelectIncrementalDeletesCommand, Nothing, last(t.TableName), anchor)
                        cli.Applying("DELETE FROM [" & t.TableName & "] WHERE " & cli.KeyWhere(t.TableName), cli.KeyValues(t.TableName, row))
                        stats.TotalChangesDownloaded += 1
                    Next
                Next
                For Each t As SyncTable In downs
                    Dim adapter As SyncAdapter = server.SyncAdapters(t.TableName)
                    For Each row In srv.Run(adapter.SelectIncrementalInsertsCommand, Nothing, last(t.TableName), anchor).Concat(
                                    srv.Run(adapter.SelectIncrementalUpdatesCommand, Nothing, last(t.TableName), anchor))
                        cli.Upsert(t.TableName, row)
                        stats.TotalChangesDownloaded += 1
                    Next
                Next
                For Each t As SyncTable In tables
                    cli.Execute("UPDATE [__sync_anchors] SET [ReceivedAnchor] = @p0 WHERE [TableName] = @p1", {anchor, t.TableName})
                Next
            End Using
            Return stats
        End Function

        ' One client change through an adapter command. A duplicate key on insert counts as no
        ' row hit. A change the server refuses otherwise fails and is skipped, as when nothing
        ' handles ApplyChangeFailed.
        Private Shared Sub Upload(ByVal cli As Session, ByVal srv As Session, ByVal adapter As SyncAdapter, ByVal cmd As IDbCommand,
                                  ByVal row As Dictionary(Of String, Object), ByVal lastAnchor As Object, ByVal stats As SyncStatistics)
            Dim hit As Integer
            Try
                hit = srv.Execute(cmd, row, lastAnchor)
            Catch ex As MySqlException When ex.ErrorCode = MySqlErrorCode.DuplicateKeyEntry
                hit = 0
            Catch ex As MySqlException
                stats.UploadChangesFailed += 1
                Return
            End Try
            If hit > 0 Then
                stats.TotalChangesUploaded += 1
                Return
            End If
            ' A conflict: the server's row settles the client's. A row the server deleted goes
            ' with the download of the deletes, after the rows that refer to it.
            stats.UploadChangesFailed += 1
            Dim serverRow = srv.Run(adapter.SelectConflictUpdatedRowsCommand, row, lastAnchor, Nothing).FirstOrDefault()
            If serverRow IsNot Nothing Then cli.Upsert(adapter.TableName, serverRow)
        End Sub

        ' The client table, its tracking and its anchor; returns the last received anchor.
        Private Shared Function Prepare(ByVal cli As Session, ByVal srv As Session, ByVal t As SyncTable) As Object
            cli.Execute("CREATE TABLE IF NOT EXISTS [__sync_anchors] ([TableName] varchar(128) NOT NULL PRIMARY KEY, [ReceivedAnchor] datetime(6) NULL)", Nothing)
            Dim created As Boolean = False
            If Not cli.HasTable(t.TableName) Then
                Dim definition As String = CStr(srv.Rows("SHOW CREATE TABLE [" & t.TableName & "]", Nothing)(0)("Create Table"))
                ' Foreign keys name tables the client may lack.
                definition = Regex.Replace(definition, ",\s*CONSTRAINT [^\n]*FOREIGN KEY[^\n]*", "")
                cli.Execute(definition, Nothing)
                created = True
            End If
            If Not cli.HasColumn(t.TableName, "__sync_state") Then
                Dim keys As List(Of String) = cli.Keys(t.TableName)
                Dim n As String = t.TableName
                Dim tracked As String = If(created OrElse t.CreationOption <> TableCreationOption.UploadExistingOrCreateNewTable, "NULL", "'I'")
                cli.Execute("ALTER TABLE [" & n & "] ADD [__sync_state] char(1) NULL DEFAULT " & tracked, Nothing)
                cli.Execute("ALTER TABLE [" & n & "] ALTER [__sync_state] SET DEFAULT NULL", Nothing)
                cli.Execute("CREATE TABLE [" & n & "__sync_deleted] AS SELECT " & String.Join(", ", keys.Select(Function(k) "[" & k & "]")) & " FROM [" & n & "] WHERE 1 = 0", Nothing)
                cli.Execute("CREATE TRIGGER [" & n & "__sync_insert] BEFORE INSERT ON [" & n & "] FOR EACH ROW " &
                            "IF @sync_applying IS NULL THEN SET NEW.[__sync_state] = 'I'; END IF", Nothing)
                cli.Execute("CREATE TRIGGER [" & n & "__sync_update] BEFORE UPDATE ON [" & n & "] FOR EACH ROW " &
                            "IF @sync_applying IS NULL AND OLD.[__sync_state] IS NULL THEN SET NEW.[__sync_state] = 'U'; END IF", Nothing)
                cli.Execute("CREATE TRIGGER [" & n & "__sync_delete] AFTER DELETE ON [" & n & "] FOR EACH ROW " &
                            "IF @sync_applying IS NULL AND (OLD.[__sync_state] IS NULL OR OLD.[__sync_state] = 'U') THEN " &
                            "INSERT INTO [" & n & "__sync_deleted] VALUES (" & String.Join(", ", keys.Select(Function(k) "OLD.[" & k & "]")) & "); END IF", Nothing)
                cli.Execute("REPLACE INTO [__sync_anchors] VALUES (@p0, @p1)", {t.TableName, If(created, CObj(Beginning), Nothing)})
            End If
            Return cli.Rows("SELECT [ReceivedAnchor] FROM [__sync_anchors] WHERE [TableName] = @p0", {t.TableName}).Select(Function(r) r("ReceivedAnchor")).FirstOrDefault()
        End Function

        ' Tables that others reference come first, as the server's foreign keys say.
        Private Function ReferencedFirst(ByVal srv As Session) As List(Of SyncTable)
            Dim refs = srv.Rows("SELECT TABLE_NAME, REFERENCED_TABLE_NAME FROM information_schema.KEY_COLUMN_USAGE " &
                                "WHERE TABLE_SCHEMA = DATABASE() AND REFERENCED_TABLE_NAME IS NOT NULL", Nothing)
            Dim pending As List(Of SyncTable) = SyncTables.ToList(), ordered As New List(Of SyncTable)
            While pending.Count > 0
                Dim ready As SyncTable = pending.FirstOrDefault(Function(t) Not refs.Any(
                    Function(r) String.Equals(CStr(r("TABLE_NAME")), t.TableName, StringComparison.OrdinalIgnoreCase) AndAlso
                                pending.Any(Function(p) p IsNot t AndAlso String.Equals(p.TableName, CStr(r("REFERENCED_TABLE_NAME")), StringComparison.OrdinalIgnoreCase))))
                If ready Is Nothing Then ready = pending(0)
                ordered.Add(ready)
                pending.Remove(ready)
            End While
            Return ordered
        End Function
    End Class

    ' One MariaDB connection, in sql_mode 'MSSQL,STRICT_ALL_TABLES'.
    Friend NotInheritable Class Session
        Implements IDisposable

        Private ReadOnly conn As MySqlConnection

        Public Sub New(ByVal connectionString As String)
            Dim builder As New MySqlConnectionStringBuilder(connectionString) With {.AllowUserVariables = True}
            conn = New MySqlConnection(builder.ConnectionString)
            conn.Open()
            Execute("SET sql_mode = 'MSSQL,STRICT_ALL_TABLES'", Nothing)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            conn.Dispose()
        End Sub

        Private Function Command(ByVal sql As String, ByVal values As IList(Of Object)) As MySqlCommand
            Dim cmd As New MySqlCommand(sql, conn)
            If values IsNot Nothing Then
                For i As Integer = 0 To values.Count - 1
                    cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                Next
            End If
            Return cmd
        End Function

        Public Function Execute(ByVal sql As String, ByVal values As IList(Of Object)) As Integer
            Using cmd As MySqlCommand = Command(sql, values)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function Rows(ByVal sql As String, ByVal values As IList(Of Object)) As List(Of Dictionary(Of String, Object))
            Using cmd As MySqlCommand = Command(sql, values)
                Return Read(cmd)
            End Using
        End Function

        Private Shared Function Read(ByVal cmd As MySqlCommand) As List(Of Dictionary(Of String, Object))
            Dim result As New List(Of Dictionary(Of String, Object))
            Using r As MySqlDataReader = cmd.ExecuteReader()
                While r.Read()
                    Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                    For i As Integer = 0 To r.FieldCount - 1
                        row(r.GetName(i)) = r.GetValue(i)
                    Next
                    result.Add(row)
                End While
            End Using
            Return result
        End Function

        ' ---- the adapters' commands ----

        Private Shared Function Adapt(ByVal sql As String) As String
            sql = Regex.Replace(sql, "(\[?\w+\]?\.)?\[?dbo\]?\.", "", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\s*SET\s+@sync_rowcount\s*=\s*@@rowcount\s*$", "", RegexOptions.IgnoreCase)
            Return Regex.Replace(sql, "GETUTCDATE\(\)", "UTC_TIMESTAMP(6)", RegexOptions.IgnoreCase)
        End Function

        ' Parameters take the row's column of the same name, or the sync values.
        Private Function Bind(ByVal source As IDbCommand, ByVal row As IDictionary(Of String, Object), ByVal lastAnchor As Object, ByVal newAnchor As Object) As MySqlCommand
            Dim cmd As New MySqlCommand(Adapt(source.CommandText), conn)
            For Each p As IDataParameter In source.Parameters
                Dim name As String = p.ParameterName.TrimStart("@"c)
                Dim value As Object = Nothing
                Select Case name.ToLowerInvariant()
                    Case "sync_force_write" : value = False
                    Case "sync_last_received_anchor" : value = lastAnchor
                    Case "sync_new_received_anchor" : value = newAnchor
                    Case Else
                        If row IsNot Nothing AndAlso row.ContainsKey(name) Then value = row(name)
                End Select
                cmd.Parameters.AddWithValue("@" & name, If(value, DBNull.Value))
            Next
            Return cmd
        End Function

        ' The rows hit. Where the command has @sync_rowcount, that is its value after the statement:
        ' as with SqlClient, only an output parameter gets the statement's row count back.
        Public Function Execute(ByVal source As IDbCommand, ByVal row As IDictionary(Of String, Object), ByVal lastAnchor As Object) As Integer
            Dim hit As Integer
            Using cmd As MySqlCommand = Bind(source, row, lastAnchor, Nothing)
                hit = cmd.ExecuteNonQuery()
            End Using
            If Not source.Parameters.Contains("@sync_rowcount") Then Return hit
            Dim count As IDataParameter = DirectCast(source.Parameters("@sync_rowcount"), IDataParameter)
            If count.Direction <> ParameterDirection.Input Then count.Value = hit
            Return If(TypeOf count.Value Is Integer, CInt(count.Value), 0)
        End Function

        Public Function Run(ByVal source As IDbCommand, ByVal row As IDictionary(Of String, Object), ByVal lastAnchor As Object, ByVal newAnchor As Object) As List(Of Dictionary(Of String, Object))
            Using cmd As MySqlCommand = Bind(source, row, lastAnchor, newAnchor)
                Return Read(cmd)
            End Using
        End Function

        ' "SELECT @p = expression" gives the expression's value to the output parameter @p.
        Public Function NewAnchor(ByVal source As IDbCommand) As Object
            Dim m As Match = Regex.Match(Adapt(source.CommandText), "^\s*SELECT\s+@(\w+)\s*=\s*(.+)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim value As Object
            Using cmd As New MySqlCommand("SELECT " & m.Groups(2).Value, conn)
                value = cmd.ExecuteScalar()
            End Using
            DirectCast(source.Parameters("@" & m.Groups(1).Value), IDataParameter).Value = value
            Return value
        End Function

        ' ---- the client's tables ----

        Public Function HasTable(ByVal table As String) As Boolean
            Return Rows("SELECT 1 FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @p0", {table}).Count > 0
        End Function

        Public Function HasColumn(ByVal table As String, ByVal column As String) As Boolean
            Return Rows("SELECT 1 FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @p0 AND COLUMN_NAME = @p1", {table, column}).Count > 0
        End Function

        Private Function Columns(ByVal table As String) As List(Of String)
            Return Rows("SELECT COLUMN_NAME FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @p0", {table}).Select(Function(r) CStr(r("COLUMN_NAME"))).ToList()
        End Function

        Private ReadOnly keyColumns As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)

        ' A table's primary key columns, read once a session.
        Public Function Keys(ByVal table As String) As List(Of String)
            If Not keyColumns.ContainsKey(table) Then
                keyColumns(table) = Rows("SELECT COLUMN_NAME FROM information_schema.KEY_COLUMN_USAGE WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @p0 " &
                                         "AND CONSTRAINT_NAME = 'PRIMARY' ORDER BY ORDINAL_POSITION", {table}).Select(Function(r) CStr(r("COLUMN_NAME"))).ToList()
            End If
            Return keyColumns(table)
        End Function

        Public Function KeyWhere(ByVal table As String) As String
            Return String.Join(" AND ", Keys(table).Select(Function(k, i) "[" & k & "] = @p" & i))
        End Function

        Public Function KeyValues(ByVal table As String, ByVal row As IDictionary(Of String, Object)) As Object()
            Return Keys(table).Select(Function(k) row(k)).ToArray()
        End Function

        ' A write that the client's change tracking does not count.
        Public Sub Applying(ByVal sql As String, ByVal values As IList(Of Object))
            Execute("SET @sync_applying = 1; " & sql & "; SET @sync_applying = NULL", values)
        End Sub

        ' The server's row, inserted or written over the client's.
        Public Sub Upsert(ByVal table As String, ByVal row As IDictionary(Of String, Object))
            Dim cols As List(Of String) = Columns(table).Where(Function(c) row.ContainsKey(c)).ToList()
            Applying("INSERT INTO [" & table & "] (" & String.Join(", ", cols.Select(Function(c) "[" & c & "]")) & ", [__sync_state]) VALUES (" &
                     String.Join(", ", cols.Select(Function(c, i) "@p" & i)) & ", NULL) ON DUPLICATE KEY UPDATE " &
                     String.Join(", ", cols.Select(Function(c) "[" & c & "] = VALUES([" & c & "])")) & ", [__sync_state] = NULL",
                     cols.Select(Function(c) row(c)).ToArray())
        End Sub
    End Class

End Namespace
