' Stand-in for the pre-release System.Data.Linq (LINQ to SQL) DataContext and Table(Of T), which
' no registry serves (Mono's own System.Data.Linq has another API and speaks only T-SQL to a SQL
' Server). It works on the local MariaDB through MySqlConnector, each session in sql_mode
' 'MSSQL,STRICT_ALL_TABLES' (a value the column cannot hold is refused). Rows map to entities
' by the mapping attributes, one object per primary key in a context; associations load on
' first use; the query operators run over the rows that a Table reads; SubmitChanges sends
' parameterized INSERT, UPDATE and DELETE in one transaction and reads back the columns the
' database generates. Every statement sent is written to Log.
Namespace System.Data.Linq

    Friend Enum EntityState
        Unchanged
        [New]
        Deleted
    End Enum

    Friend NotInheritable Class Tracking
        Public State As EntityState
        Public Original As Object()
    End Class

    Friend NotInheritable Class ReferenceComparer
        Implements IEqualityComparer(Of Object)

        Public Overloads Function Equals(ByVal x As Object, ByVal y As Object) As Boolean Implements IEqualityComparer(Of Object).Equals
            Return x Is y
        End Function

        Public Overloads Function GetHashCode(ByVal o As Object) As Integer Implements IEqualityComparer(Of Object).GetHashCode
            Return Runtime.CompilerServices.RuntimeHelpers.GetHashCode(o)
        End Function
    End Class

    Public Class ChangeConflictException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Partial Public Class DataContext
        Implements IDisposable

        Private ReadOnly conn As IDbConnection
        Private transaction As IDbTransaction
        Private ReadOnly tables As New Dictionary(Of Type, Object)
        Friend ReadOnly Tracked As New Dictionary(Of Object, Tracking)(New ReferenceComparer())
        ' Entities whose deletion was submitted; an EntitySet that still holds one does not insert it.
        Private ReadOnly Removed As New HashSet(Of Object)(New ReferenceComparer())
        Private ReadOnly identities As New Dictionary(Of Type, Dictionary(Of String, Object))

        Public Property Log As IO.TextWriter

        Public ReadOnly Property ChangeConflicts As New ChangeConflictCollection

        Public Sub New(ByVal connection As String)
            ' A string always opens a MySqlConnector connection here, where System.Data.Linq's
            ' DataContext takes a SQL Server connection string or a database file path.
            Me.New(New MySqlConnector.MySqlConnection(connection))
        End Sub

        Public Sub New(ByVal connection As IDbConnection)
            conn = connection
        End Sub

        Public Function GetTable(Of T As Class)() As Table(Of T)
            If Not tables.ContainsKey(GetType(T)) Then tables(GetType(T)) = New Table(Of T)(Me)
            Return DirectCast(tables(GetType(T)), Table(Of T))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            conn.Dispose()
        End Sub

        ' ---- commands ----

        Private Sub EnsureOpen()
            If conn.State = ConnectionState.Open Then Return
            conn.Open()
            Using mode As IDbCommand = conn.CreateCommand()
                mode.CommandText = "SET sql_mode = 'MSSQL,STRICT_ALL_TABLES'"
                mode.ExecuteNonQuery()
            End Using
        End Sub

        Friend Function Command(ByVal sql As String, ByVal values As IList(Of Object)) As IDbCommand
            EnsureOpen()
            Dim cmd As IDbCommand = conn.CreateCommand()
            cmd.CommandText = sql
            cmd.Transaction = transaction
            If Log IsNot Nothing Then Log.WriteLine(sql)
            For i As Integer = 0 To values.Count - 1
                Dim p As IDbDataParameter = cmd.CreateParameter()
                p.ParameterName = "@p" & i
                p.Value = If(values(i), DBNull.Value)
                cmd.Parameters.Add(p)
                ' Each parameter is logged with its value only, where System.Data.Linq also writes
                ' each parameter's direction, type and size.
                If Log IsNot Nothing Then Log.WriteLine("-- @p{0}: [{1}]", i, values(i))
            Next
            Return cmd
        End Function

        Private Function Rows(ByVal sql As String, ByVal values As IList(Of Object)) As List(Of Object())
            Dim result As New List(Of Object())
            Using cmd As IDbCommand = Command(sql, values), r As IDataReader = cmd.ExecuteReader()
                While r.Read()
                    Dim row(r.FieldCount - 1) As Object
                    r.GetValues(row)
                    result.Add(row)
                End While
            End Using
            Return result
        End Function

        Private Shared Function Where(ByVal columns As IEnumerable(Of MetaColumn), ByVal first As Integer) As String
            Return String.Join(" AND ", columns.Select(Function(c, i) "[" & c.Name & "] = @p" & (first + i)))
        End Function

        ' ---- reading ----

        Friend Function Query(ByVal meta As MetaTable, ByVal columns As List(Of MetaColumn), ByVal values As IList(Of Object)) As List(Of Object)
            Dim sql As String = SelectAll(meta)
            If columns IsNot Nothing Then sql &= " WHERE " & Where(columns, 0)
            Return Rows(sql, values).Select(Function(row) Materialize(meta, row)).ToList()
        End Function

        Private Shared Function SelectAll(ByVal meta As MetaTable) As String
            Return "SELECT " & String.Join(", ", meta.Columns.Select(Function(c) "[" & c.Name & "]")) & " FROM " & meta.TableName
        End Function

        ' The table's row with the given key values, or Nothing.
        Private Function RowByKey(ByVal meta As MetaTable, ByVal keyValues As IEnumerable(Of Object)) As Object()
            Return Rows(SelectAll(meta) & " WHERE " & Where(meta.Keys, 0), keyValues.ToList()).FirstOrDefault()
        End Function

        Private Function Identity(ByVal t As Type) As Dictionary(Of String, Object)
            ' Keys are matched as strings without regard to case, so string keys that differ only
            ' in case give one entity, where System.Data.Linq compares each key with its own
            ' type's equality.
            If Not identities.ContainsKey(t) Then identities(t) = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            Return identities(t)
        End Function

        ' An entity this context holds already keeps its own values.
        Private Function Materialize(ByVal meta As MetaTable, ByVal row As Object()) As Object
            Dim key As String = MetaTable.KeyString(meta.Columns.Select(Function(c, i) row(i)).Where(Function(v, i) meta.Columns(i).Attr.IsPrimaryKey))
            Dim entity As Object = Nothing
            If Identity(meta.Type).TryGetValue(key, entity) Then Return entity
            entity = meta.Create(row)
            Identity(meta.Type)(key) = entity
            Tracked(entity) = New Tracking With {.State = EntityState.Unchanged, .Original = Snapshot(meta, entity)}
            For Each a As MetaAssociation In meta.Associations
                Defer(meta, a, entity)
            Next
            Return entity
        End Function

        Private Sub Defer(ByVal meta As MetaTable, ByVal a As MetaAssociation, ByVal entity As Object)
            Dim holder As Object = a.Field.GetValue(entity)
            DirectCast(holder, IDeferred).SetLoader(Function() Related(meta, a, entity))
            ' EntityRef is a structure: the boxed copy goes back into the field.
            a.Field.SetValue(entity, holder)
        End Sub

        Private Function Related(ByVal meta As MetaTable, ByVal a As MetaAssociation, ByVal entity As Object) As Object
            Dim other As MetaTable = MetaTable.Get(a.OtherType)
            Dim values As List(Of Object) = meta.ThisKey(a).Select(Function(c) c.GetValue(entity)).ToList()
            If a.IsSet Then Return Query(other, MetaTable.OtherKey(a), values)
            If values.Any(Function(v) v Is Nothing) Then Return Nothing
            Dim found As Object = Nothing
            If MetaTable.OtherKey(a).SequenceEqual(other.Keys) AndAlso Identity(other.Type).TryGetValue(MetaTable.KeyString(values), found) Then Return found
            Return Query(other, MetaTable.OtherKey(a), values).FirstOrDefault()
        End Function

        Private Shared Function Snapshot(ByVal meta As MetaTable, ByVal entity As Object) As Object()
            Return meta.Columns.Select(Function(c) c.GetValue(entity)).ToArray()
        End Function

        ' ---- changes ----

        Friend Sub MarkNew(ByVal entity As Object)
            Dim t As Tracking = Nothing
            If Tracked.TryGetValue(entity, t) Then
                If t.State = EntityState.Deleted Then t.State = EntityState.Unchanged
            Else
                Tracked(entity) = New Tracking With {.State = EntityState.New}
            End If
        End Sub

        Friend Sub MarkDeleted(ByVal entity As Object)
            Dim t As Tracking = Nothing
            If Not Tracked.TryGetValue(entity, t) Then Return
            If t.State = EntityState.New Then Tracked.Remove(entity) Else t.State = EntityState.Deleted
        End Sub

        ' Entities reached through the associations of tracked ones are inserted too.
        Private Sub DiscoverNew()
            Dim queue As New Queue(Of Object)(Tracked.Where(Function(p) p.Value.State <> EntityState.Deleted).Select(Function(p) p.Key))
            While queue.Count > 0
                Dim e As Object = queue.Dequeue()
                For Each a As MetaAssociation In MetaTable.Get(e.GetType()).Associations
                    Dim d As IDeferred = DirectCast(a.Field.GetValue(e), IDeferred)
                    If Not d.IsLoaded OrElse d.Loaded Is Nothing Then Continue For
                    For Each r As Object In If(a.IsSet, DirectCast(d.Loaded, IEnumerable).Cast(Of Object)(), {d.Loaded})
                        If Not Tracked.ContainsKey(r) AndAlso Not Removed.Contains(r) Then
                            Tracked(r) = New Tracking With {.State = EntityState.New}
                            queue.Enqueue(r)
                        End If
                    Next
                Next
            End While
        End Sub

        ' A reference that is set gives its key to the foreign key columns.
        Private Shared Sub SyncForeignKeys(ByVal meta As MetaTable, ByVal entity As Object)
            For Each a As MetaAssociation In meta.Associations.Where(Function(x) x.Attr.IsForeignKey)
                Dim d As IDeferred = DirectCast(a.Field.GetValue(entity), IDeferred)
                If d.IsLoaded AndAlso d.Loaded IsNot Nothing Then
                    Dim thisKey As List(Of MetaColumn) = meta.ThisKey(a), otherKey As List(Of MetaColumn) = MetaTable.OtherKey(a)
                    For i As Integer = 0 To thisKey.Count - 1
                        thisKey(i).SetValue(entity, otherKey(i).GetValue(d.Loaded))
                    Next
                End If
            Next
        End Sub

        ' Referenced tables come before the tables that refer to them.
        Private Shared Function InDependencyOrder(ByVal types As IEnumerable(Of Type)) As List(Of Type)
            Dim pending As List(Of Type) = types.Distinct().ToList(), ordered As New List(Of Type)
            While pending.Count > 0
                Dim ready As Type = pending.FirstOrDefault(Function(t) MetaTable.Get(t).Associations.All(
                    Function(a) Not a.Attr.IsForeignKey OrElse a.OtherType Is t OrElse Not pending.Contains(a.OtherType)))
                If ready Is Nothing Then ready = pending(0)
                ordered.Add(ready)
                pending.Remove(ready)
            End While
            Return ordered
        End Function

        Friend Shared Function Differs(ByVal a As Object, ByVal b As Object) As Boolean
            If TypeOf a Is Byte() AndAlso TypeOf b Is Byte() Then Return Not DirectCast(a, Byte()).SequenceEqual(DirectCast(b, Byte()))
            Return Not Object.Equals(a, b)
        End Function

        Public Sub SubmitChanges()
            SubmitChanges(ConflictMode.FailOnFirstConflict)
        End Sub

        ' Every change goes in one transaction. A conflict rolls it back: at once with
        ' FailOnFirstConflict, after trying the other changes with ContinueOnConflict.
        Public Sub SubmitChanges(ByVal mode As ConflictMode)
            ChangeConflicts.Clear()
            conflictMode = mode
            DiscoverNew()
            Dim entities As List(Of KeyValuePair(Of Object, Tracking)) = Tracked.ToList()
            Dim order As List(Of Type) = InDependencyOrder(entities.Select(Function(p) p.Key.GetType()))
            EnsureOpen()
            transaction = conn.BeginTransaction()
            Try
                For Each t As Type In order
                    For Each p In entities.Where(Function(x) x.Key.GetType() Is t AndAlso x.Value.State = EntityState.New)
                        Insert(MetaTable.Get(t), p.Key)
                    Next
                Next
                For Each p In entities.Where(Function(x) x.Value.State = EntityState.Unchanged)
                    Update(MetaTable.Get(p.Key.GetType()), p.Key, p.Value)
                Next
                For Each t As Type In Enumerable.Reverse(order)
                    For Each p In entities.Where(Function(x) x.Key.GetType() Is t AndAlso x.Value.State = EntityState.Deleted)
                        Delete(MetaTable.Get(t), p.Key, p.Value)
                    Next
                Next
                If ChangeConflicts.Count > 0 Then Throw New ChangeConflictException(ChangeConflicts.Count & " of the updates failed.")
                transaction.Commit()
            Catch
                transaction.Rollback()
                Throw
            Finally
                transaction.Dispose()
                transaction = Nothing
            End Try
            For Each p In entities
                Dim meta As MetaTable = MetaTable.Get(p.Key.GetType())
                If p.Value.State = EntityState.Deleted Then
                    Tracked.Remove(p.Key)
                    Removed.Add(p.Key)
                    Identity(meta.Type).Remove(MetaTable.KeyString(meta.Columns.Select(Function(c, i) p.Value.Original(i)).Where(Function(v, i) meta.Columns(i).Attr.IsPrimaryKey)))
                Else
                    p.Value.State = EntityState.Unchanged
                    p.Value.Original = Snapshot(meta, p.Key)
                    Identity(meta.Type)(meta.KeyOf(p.Key)) = p.Key
                End If
            Next
        End Sub

        Private conflictMode As ConflictMode

        ' The context's own Insert, Update and Delete methods for the entity's class, where it has
        ' them, write the entity in place of generated SQL: Insert<Name>(current),
        ' Update<Name>(current, original), Delete<Name>(current, original).
        Private Function Custom(ByVal verb As String, ByVal meta As MetaTable, ByVal ParamArray args As Object()) As Boolean
            ' The first method found is taken if its name merely starts with the verb and all its
            ' parameters are of the entity's class. System.Data.Linq matches the exact name, the
            ' verb followed by the class name, and its Insert, Update and Delete methods take the
            ' entity as their one parameter.
            Dim m As MethodInfo = Me.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).FirstOrDefault(
                Function(x) x.Name.StartsWith(verb) AndAlso x.ReturnType Is GetType(Void) AndAlso
                            x.GetParameters().Select(Function(p) p.ParameterType).SequenceEqual(args.Select(Function(a) meta.Type)))
            If m Is Nothing Then Return False
            Try
                m.Invoke(Me, args)
            Catch ex As TargetInvocationException
                ' The method's own exception reaches the caller, as generated SQL's errors do.
                Global.System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            End Try
            Return True
        End Function

        Private Shared Function Original(ByVal meta As MetaTable, ByVal t As Tracking) As Object
            Return meta.Create(t.Original)
        End Function

        ' No row hit: the database row, if it still stands, tells which members changed there.
        Private Sub Conflict(ByVal meta As MetaTable, ByVal entity As Object, ByVal t As Tracking)
            Dim row As Object() = RowByKey(meta, meta.Keys.Select(Function(c) t.Original(meta.Columns.IndexOf(c))))
            Dim members As New List(Of MemberChangeConflict)
            If row IsNot Nothing Then
                For i As Integer = 0 To meta.Columns.Count - 1
                    If Not meta.Columns(i).IsVersion AndAlso Differs(meta.Columns(i).Convert(row(i)), t.Original(i)) Then
                        members.Add(New MemberChangeConflict(entity, meta, meta.Columns(i), t, row))
                    End If
                Next
            End If
            ChangeConflicts.Add(New ObjectChangeConflict(entity, members, row Is Nothing))
            If conflictMode = ConflictMode.FailOnFirstConflict Then Throw New ChangeConflictException("Row not found or changed.")
        End Sub

        Private Sub Insert(ByVal meta As MetaTable, ByVal entity As Object)
            SyncForeignKeys(meta, entity)
            If Not Custom("Insert", meta, entity) Then InsertRow(meta, entity)
            ' A single integer key that the database generates, or that is still 0, was numbered by
            ' the database: it is read back, also after a submit that was rolled back.
            Dim keys As List(Of MetaColumn) = meta.Keys
            ' A key that is not marked as generated is still read back when it is 0, where
            ' System.Data.Linq reads back only the members that its mapping marks as generated.
            If keys.Count = 1 AndAlso {GetType(Integer), GetType(Long), GetType(Short)}.Contains(keys(0).ValueType) AndAlso
               (keys(0).Attr.IsDBGenerated OrElse Convert.ToInt64(If(keys(0).GetValue(entity), 0)) = 0) Then
                keys(0).SetValue(entity, Rows("SELECT LAST_INSERT_ID()", New Object() {})(0)(0))
            End If
            Refresh(meta, entity)
        End Sub

        Private Sub InsertRow(ByVal meta As MetaTable, ByVal entity As Object)
            Dim cols As List(Of MetaColumn) = meta.Columns.Where(Function(c) Not c.Attr.IsDBGenerated AndAlso Not c.Attr.IsVersion).ToList()
            Using cmd As IDbCommand = Command("INSERT INTO " & meta.TableName & " (" & String.Join(", ", cols.Select(Function(c) "[" & c.Name & "]")) &
                                              ") VALUES (" & String.Join(", ", cols.Select(Function(c, i) "@p" & i)) & ")",
                                              cols.Select(Function(c) c.GetValue(entity)).ToList())
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Private Sub Update(ByVal meta As MetaTable, ByVal entity As Object, ByVal t As Tracking)
            SyncForeignKeys(meta, entity)
            Dim changed As List(Of MetaColumn) = meta.Columns.Where(Function(c, i) Differs(c.GetValue(entity), t.Original(i))).ToList()
            If changed.Count = 0 Then Return
            If Custom("Update", meta, entity, Original(meta, t)) Then
                Refresh(meta, entity)
                Return
            End If
            Dim values As List(Of Object) = changed.Select(Function(c) c.GetValue(entity)).ToList()
            Dim check As String = CheckOriginal(meta, t, values)
            Using cmd As IDbCommand = Command("UPDATE " & meta.TableName & " SET " & String.Join(", ", changed.Select(Function(c, i) "[" & c.Name & "] = @p" & i)) &
                                              " WHERE " & check, values)
                If cmd.ExecuteNonQuery() = 0 Then
                    Conflict(meta, entity, t)
                    Return
                End If
            End Using
            Refresh(meta, entity)
        End Sub

        Private Sub Delete(ByVal meta As MetaTable, ByVal entity As Object, ByVal t As Tracking)
            If Custom("Delete", meta, entity, Original(meta, t)) Then Return
            Dim values As New List(Of Object)
            Using cmd As IDbCommand = Command("DELETE FROM " & meta.TableName & " WHERE " & CheckOriginal(meta, t, values), values)
                If cmd.ExecuteNonQuery() = 0 Then Conflict(meta, entity, t)
            End Using
        End Sub

        ' The original key, and the original version where the table has one, must still stand.
        Private Shared Function CheckOriginal(ByVal meta As MetaTable, ByVal t As Tracking, ByVal values As List(Of Object)) As String
            ' Only key and version columns are checked, so a table with no version column gets no
            ' check on its other values. System.Data.Linq, for such a table, by default also
            ' compares every member whose UpdateCheck is not Never.
            Dim cols As List(Of MetaColumn) = meta.Columns.Where(Function(c) c.Attr.IsPrimaryKey OrElse c.IsVersion).ToList()
            Dim sql As String = Where(cols, values.Count)
            values.AddRange(cols.Select(Function(c) t.Original(meta.Columns.IndexOf(c))))
            Return sql
        End Function

        ' Reads the row back, so that the columns the database sets reach the entity.
        Private Sub Refresh(ByVal meta As MetaTable, ByVal entity As Object)
            ' Every mapped column is written back from the row, where System.Data.Linq syncs back
            ' only the generated and version members.
            Dim row As Object() = RowByKey(meta, meta.Keys.Select(Function(c) c.GetValue(entity)))
            If row Is Nothing Then Return
            For i As Integer = 0 To meta.Columns.Count - 1
                meta.Columns(i).SetValue(entity, row(i))
            Next
        End Sub
    End Class

End Namespace
