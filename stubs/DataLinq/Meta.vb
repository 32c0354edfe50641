' Part of the System.Data.Linq stand-in: what the mapping attributes say about an entity class.
Namespace System.Data.Linq

    Friend NotInheritable Class MetaColumn
        Public Attr As ColumnAttribute
        Public Name As String
        Public MemberName As String
        Public Member As PropertyInfo
        Private field As FieldInfo
        Private prop As PropertyInfo

        Public Sub New(ByVal member As PropertyInfo, ByVal attr As ColumnAttribute)
            Me.Attr = attr
            Me.Member = member
            MemberName = member.Name
            Name = If(attr.Name, member.Name)
            If attr.Storage IsNot Nothing Then
                field = member.DeclaringType.GetField(attr.Storage, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            Else
                prop = member
            End If
        End Sub

        Private ReadOnly Property StoredType As Type
            Get
                Return If(field IsNot Nothing, field.FieldType, prop.PropertyType)
            End Get
        End Property

        Private ReadOnly Property IsLink As Boolean
            Get
                Return StoredType.IsGenericType AndAlso StoredType.GetGenericTypeDefinition() Is GetType(Link(Of ))
            End Get
        End Property

        ' The column's own type: Nullable and Link unwrapped.
        Public ReadOnly Property ValueType As Type
            Get
                Dim t As Type = If(IsLink, StoredType.GetGenericArguments()(0), StoredType)
                Return If(Nullable.GetUnderlyingType(t), t)
            End Get
        End Property

        Public Function GetValue(ByVal entity As Object) As Object
            Dim v As Object = If(field IsNot Nothing, field.GetValue(entity), prop.GetValue(entity, Nothing))
            If IsLink Then v = StoredType.GetProperty("Value").GetValue(v, Nothing)
            Return v
        End Function

        ' A version is the table's version column, or else a row version the database generates.
        Public ReadOnly Property IsVersion As Boolean
            Get
                Return Attr.IsVersion OrElse (Attr.IsDBGenerated AndAlso Not Attr.IsPrimaryKey)
            End Get
        End Property

        ' A database value in the column's own type.
        Public Function Convert(ByVal value As Object) As Object
            If value Is DBNull.Value OrElse value Is Nothing Then Return Nothing
            If ValueType.IsInstanceOfType(value) Then Return value
            Return If(ValueType Is GetType(String), value.ToString(), System.Convert.ChangeType(value, ValueType))
        End Function

        Public Sub SetValue(ByVal entity As Object, ByVal value As Object)
            value = Convert(value)
            If IsLink Then value = Activator.CreateInstance(StoredType, value)
            If field IsNot Nothing Then field.SetValue(entity, value) Else prop.SetValue(entity, value, Nothing)
        End Sub
    End Class

    Friend NotInheritable Class MetaAssociation
        Public Attr As AssociationAttribute
        Public Field As FieldInfo
        Public OtherType As Type
        Public IsSet As Boolean
        Public ThisKey As List(Of MetaColumn)
        Public OtherKey As List(Of MetaColumn)
    End Class

    Friend NotInheritable Class MetaTable
        Private Shared ReadOnly cache As New Dictionary(Of Type, MetaTable)

        Public Type As Type
        Public TableName As String
        Public ReadOnly Columns As New List(Of MetaColumn)
        Public ReadOnly Associations As New List(Of MetaAssociation)

        Public IsTable As Boolean

        Public Shared Function [Get](ByVal t As Type) As MetaTable
            SyncLock cache
                Dim m As MetaTable = Nothing
                If Not cache.TryGetValue(t, m) Then
                    m = New MetaTable With {.Type = t}
                    cache(t) = m
                    m.Build()
                End If
                Return m
            End SyncLock
        End Function

        ' A SQL Server name's schema and database parts mean the connection's own database.
        Friend Shared Function LocalName(ByVal name As String) As String
            Dim last As String = Text.RegularExpressions.Regex.Match(name, "(\[[^\]]*\]|[^.]+)$").Value
            Return If(last.StartsWith("["), last, "[" & last & "]")
        End Function

        Private Sub Build()
            Dim ta As TableAttribute = Type.GetCustomAttributes(GetType(TableAttribute), True).Cast(Of TableAttribute)().FirstOrDefault()
            IsTable = ta IsNot Nothing
            TableName = LocalName(If(ta IsNot Nothing AndAlso ta.Name IsNot Nothing, ta.Name, Type.Name))
            Dim props As PropertyInfo() = Type.GetProperties(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            ' Only properties are searched, so a ColumnAttribute placed on a field is ignored
            ' here, although LINQ to SQL also maps columns that are declared on fields.
            For Each p As PropertyInfo In props
                For Each ca As ColumnAttribute In p.GetCustomAttributes(GetType(ColumnAttribute), True)
                    Columns.Add(New MetaColumn(p, ca))
                Next
            Next
            For Each p As PropertyInfo In props
                ' Likewise, an AssociationAttribute on a field is ignored here, whereas LINQ to
                ' SQL also reads associations declared on fields.
                For Each aa As AssociationAttribute In p.GetCustomAttributes(GetType(AssociationAttribute), True)
                    Dim a As New MetaAssociation With {.Attr = aa}
                    a.Field = Type.GetField(aa.Storage, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                    Dim ft As Type = a.Field.FieldType
                    a.IsSet = ft.IsGenericType AndAlso ft.GetGenericTypeDefinition() Is GetType(EntitySet(Of ))
                    a.OtherType = If(ft.IsGenericType, ft.GetGenericArguments()(0), ft)
                    Associations.Add(a)
                Next
            Next
        End Sub

        ' Keys are resolved on first use, since the other side's table may be built after this one.
        Public Function ThisKey(ByVal a As MetaAssociation) As List(Of MetaColumn)
            If a.ThisKey Is Nothing Then a.ThisKey = ColumnsOf(a.Attr.ThisKey)
            Return a.ThisKey
        End Function

        Public Shared Function OtherKey(ByVal a As MetaAssociation) As List(Of MetaColumn)
            If a.OtherKey Is Nothing Then a.OtherKey = MetaTable.Get(a.OtherType).ColumnsOf(a.Attr.OtherKey)
            Return a.OtherKey
        End Function

        Public Function ColumnsOf(ByVal members As String) As List(Of MetaColumn)
            If String.IsNullOrEmpty(members) Then Return Keys
            Return members.Split(","c).Select(Function(n) Columns.First(Function(c) c.MemberName = n.Trim())).ToList()
        End Function

        Public ReadOnly Property Keys As List(Of MetaColumn)
            Get
                Return Columns.Where(Function(c) c.Attr.IsPrimaryKey).ToList()
            End Get
        End Property

        ' A new object with the given column values.
        Public Function Create(ByVal row As Object()) As Object
            Dim entity As Object = Activator.CreateInstance(Type, True)
            For i As Integer = 0 To Columns.Count - 1
                Columns(i).SetValue(entity, row(i))
            Next
            Return entity
        End Function

        Public Function KeyOf(ByVal entity As Object) As String
            Return KeyString(Keys.Select(Function(c) c.GetValue(entity)))
        End Function

        Public Shared Function KeyString(ByVal values As IEnumerable(Of Object)) As String
            Return String.Join(ChrW(0), values.Select(Function(v) If(v Is Nothing, "", v.ToString())))
        End Function
    End Class

End Namespace
