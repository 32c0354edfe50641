' Stand-in for the association holders of the pre-release System.Data.Linq (LINQ to SQL):
' EntitySet(Of T) and EntityRef(Of T). A DataContext that materializes an entity gives them a
' loader, so they load from the database on first use.
Namespace System.Data.Linq

    Friend Interface IDeferred
        Sub SetLoader(ByVal loader As Func(Of Object))
        ReadOnly Property IsLoaded As Boolean
        ReadOnly Property Loaded As Object
    End Interface

    Public NotInheritable Class EntitySet(Of T As Class)
        Implements IList(Of T), IList, IDeferred

        Private ReadOnly items As New List(Of T)
        Private ReadOnly onAdd As Action(Of T)
        Private ReadOnly onRemove As Action(Of T)
        Private loader As Func(Of Object)

        Public Sub New()
        End Sub

        Public Sub New(ByVal onAdd As Action(Of T), ByVal onRemove As Action(Of T))
            Me.onAdd = onAdd
            Me.onRemove = onRemove
        End Sub

        Private Sub SetLoader(ByVal loader As Func(Of Object)) Implements IDeferred.SetLoader
            Me.loader = loader
        End Sub

        Private ReadOnly Property IsLoaded As Boolean Implements IDeferred.IsLoaded
            Get
                Return loader Is Nothing
            End Get
        End Property

        Private ReadOnly Property Loaded As Object Implements IDeferred.Loaded
            Get
                Return items
            End Get
        End Property

        Private Function Load() As List(Of T)
            If loader IsNot Nothing Then
                Dim l As Func(Of Object) = loader
                loader = Nothing
                For Each e As T In DirectCast(l(), IEnumerable)
                    If Not items.Contains(e) Then items.Add(e)
                Next
            End If
            Return items
        End Function

        ' Adding an entity that the set holds already does nothing, so the attach action may set
        ' the entity's reference back to this set's owner.
        Public Sub Add(ByVal entity As T) Implements ICollection(Of T).Add
            ' Add loads the set first and accepts Nothing, where System.Data.Linq's EntitySet adds
            ' without loading and throws ArgumentNullException for Nothing.
            If Load().Contains(entity) Then Return
            items.Add(entity)
            If onAdd IsNot Nothing Then onAdd(entity)
        End Sub

        Public Function Remove(ByVal entity As T) As Boolean Implements ICollection(Of T).Remove
            If Not Load().Remove(entity) Then Return False
            If onRemove IsNot Nothing Then onRemove(entity)
            Return True
        End Function

        Public Sub Assign(ByVal entities As IEnumerable(Of T))
            For Each e As T In Load().ToList()
                Remove(e)
            Next
            If entities IsNot Nothing Then
                For Each e As T In entities.ToList()
                    Add(e)
                Next
            End If
        End Sub

        Public Sub Clear() Implements ICollection(Of T).Clear, IList.Clear
            Assign(Nothing)
        End Sub

        Public ReadOnly Property Count As Integer Implements ICollection(Of T).Count, ICollection.Count
            Get
                Return Load().Count
            End Get
        End Property

        Default Public Property Item(ByVal index As Integer) As T Implements IList(Of T).Item
            Get
                Return Load()(index)
            End Get
            Set(ByVal value As T)
                RemoveAt(index)
                Insert(index, value)
            End Set
        End Property

        Public Function IndexOf(ByVal entity As T) As Integer Implements IList(Of T).IndexOf
            Return Load().IndexOf(entity)
        End Function

        Public Sub Insert(ByVal index As Integer, ByVal entity As T) Implements IList(Of T).Insert
            Add(entity)
            items.Remove(entity)
            items.Insert(index, entity)
        End Sub

        Public Sub RemoveAt(ByVal index As Integer) Implements IList(Of T).RemoveAt, IList.RemoveAt
            Remove(Load()(index))
        End Sub

        Public Function Contains(ByVal entity As T) As Boolean Implements ICollection(Of T).Contains
            Return Load().Contains(entity)
        End Function

        Public Sub CopyTo(ByVal array() As T, ByVal arrayIndex As Integer) Implements ICollection(Of T).CopyTo
            Load().CopyTo(array, arrayIndex)
        End Sub

        Public ReadOnly Property IsReadOnly As Boolean Implements ICollection(Of T).IsReadOnly, IList.IsReadOnly
            Get
                Return False
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            ' The enumerator walks a copy, so adding or removing during a For Each does not throw,
            ' where the enumerator of System.Data.Linq's EntitySet throws once the set changes
            ' under it.
            Return Load().ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Private Function Add1(ByVal value As Object) As Integer Implements IList.Add
            Add(DirectCast(value, T))
            Return IndexOf(DirectCast(value, T))
        End Function

        Private Function Contains1(ByVal value As Object) As Boolean Implements IList.Contains
            Return Contains(TryCast(value, T))
        End Function

        Private Function IndexOf1(ByVal value As Object) As Integer Implements IList.IndexOf
            Return IndexOf(TryCast(value, T))
        End Function

        Private Sub Insert1(ByVal index As Integer, ByVal value As Object) Implements IList.Insert
            Insert(index, DirectCast(value, T))
        End Sub

        Private Sub Remove1(ByVal value As Object) Implements IList.Remove
            Remove(DirectCast(value, T))
        End Sub

        Private Property Item1(ByVal index As Integer) As Object Implements IList.Item
            Get
                Return Item(index)
            End Get
            Set(ByVal value As Object)
                Item(index) = DirectCast(value, T)
            End Set
        End Property

        Private ReadOnly Property IsFixedSize As Boolean Implements IList.IsFixedSize
            Get
                Return False
            End Get
        End Property

        Private Sub CopyTo1(ByVal array As Array, ByVal index As Integer) Implements ICollection.CopyTo
            DirectCast(Load(), ICollection).CopyTo(array, index)
        End Sub

        Private ReadOnly Property IsSynchronized As Boolean Implements ICollection.IsSynchronized
            Get
                Return False
            End Get
        End Property

        Private ReadOnly Property SyncRoot As Object Implements ICollection.SyncRoot
            Get
                Return items
            End Get
        End Property
    End Class

    ' A structure, as the generated classes start it from CType(Nothing, EntityRef(Of T)).
    Public Structure EntityRef(Of T As Class)
        Implements IDeferred

        Private value As T
        Private loader As Func(Of Object)

        Public Property Entity As T
            Get
                If loader IsNot Nothing Then
                    value = DirectCast(loader(), T)
                    loader = Nothing
                End If
                Return value
            End Get
            Set(ByVal v As T)
                value = v
                loader = Nothing
            End Set
        End Property

        Private Sub SetLoader(ByVal loader As Func(Of Object)) Implements IDeferred.SetLoader
            Me.loader = loader
        End Sub

        Private ReadOnly Property IsLoaded As Boolean Implements IDeferred.IsLoaded
            Get
                Return loader Is Nothing
            End Get
        End Property

        Private ReadOnly Property Loaded As Object Implements IDeferred.Loaded
            Get
                Return value
            End Get
        End Property
    End Structure

End Namespace

Namespace System.Data.Linq

    ' A column value that the generated classes keep in a Link, such as a picture.
    Public Structure Link(Of T)
        ''' <summary>
        ''' Only a value already in hand can be held here, where System.Data.Linq's Link(Of T) can
        ''' also be built from a source that it loads on first use.
        ''' </summary>
        Public Sub New(ByVal value As T)
            Me.Value = value
        End Sub

        Public Property Value As T
    End Structure

End Namespace
