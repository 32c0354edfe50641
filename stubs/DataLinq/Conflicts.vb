' Part of the System.Data.Linq stand-in: optimistic concurrency. An UPDATE or DELETE that the
' context generates checks the row's original key and version; when it hits no row, the object
' is in conflict, and each member whose database value differs from its original is a member
' conflict that the caller resolves before submitting again.
Namespace System.Data.Linq

    Public Enum ConflictMode
        FailOnFirstConflict
        ContinueOnConflict
    End Enum

    Public Enum RefreshMode
        KeepCurrentValues
        KeepChanges
        OverwriteCurrentValues
    End Enum

    Public Class ChangeConflictCollection
        Inherits ObjectModel.Collection(Of ObjectChangeConflict)
    End Class

    Public Class ObjectChangeConflict
        Private ReadOnly entity As Object
        Private ReadOnly members As ObjectModel.ReadOnlyCollection(Of MemberChangeConflict)
        Private ReadOnly deleted As Boolean

        Friend Sub New(ByVal entity As Object, ByVal members As IList(Of MemberChangeConflict), ByVal deleted As Boolean)
            Me.entity = entity
            Me.members = New ObjectModel.ReadOnlyCollection(Of MemberChangeConflict)(members)
            Me.deleted = deleted
        End Sub

        Public ReadOnly Property [Object] As Object
            Get
                Return entity
            End Get
        End Property

        Public ReadOnly Property MemberConflicts As ObjectModel.ReadOnlyCollection(Of MemberChangeConflict)
            Get
                Return members
            End Get
        End Property

        Public ReadOnly Property IsDeleted As Boolean
            Get
                Return deleted
            End Get
        End Property
    End Class

    Public Class MemberChangeConflict
        Private ReadOnly entity As Object
        Private ReadOnly column As MetaColumn
        Private ReadOnly tracking As Tracking
        Private ReadOnly meta As MetaTable
        Private ReadOnly database As Object()

        Friend Sub New(ByVal entity As Object, ByVal meta As MetaTable, ByVal column As MetaColumn, ByVal tracking As Tracking, ByVal database As Object())
            Me.entity = entity
            Me.meta = meta
            Me.column = column
            Me.tracking = tracking
            Me.database = database
        End Sub

        Private ReadOnly Property Index As Integer
            Get
                Return meta.Columns.IndexOf(column)
            End Get
        End Property

        Public ReadOnly Property Member As MemberInfo
            Get
                Return column.Member
            End Get
        End Property

        Public ReadOnly Property OriginalValue As Object
            Get
                Return tracking.Original(Index)
            End Get
        End Property

        Public ReadOnly Property CurrentValue As Object
            Get
                Return column.GetValue(entity)
            End Get
        End Property

        Public ReadOnly Property DatabaseValue As Object
            Get
                Return column.Convert(database(Index))
            End Get
        End Property

        ' The original takes the database value, so the next submit checks against it; the
        ' current value stays (KeepCurrentValues), stays only where it was changed here
        ' (KeepChanges), or takes the database value (OverwriteCurrentValues). The version
        ' columns take the database's too.
        Public Sub Resolve(ByVal mode As RefreshMode)
            Dim changedHere As Boolean = DataContext.Differs(CurrentValue, OriginalValue)
            If mode = RefreshMode.OverwriteCurrentValues OrElse (mode = RefreshMode.KeepChanges AndAlso Not changedHere) Then
                column.SetValue(entity, database(Index))
            End If
            tracking.Original(Index) = DatabaseValue
            For Each c As MetaColumn In meta.Columns.Where(Function(x) x.IsVersion)
                tracking.Original(meta.Columns.IndexOf(c)) = c.Convert(database(meta.Columns.IndexOf(c)))
            Next
        End Sub
    End Class

End Namespace
