' Stand-in for System.Data.Objects.DataClasses of the pre-release Entity Framework, which no
' registry serves: the entity base classes with their validation and change reports, the
' relationship ends, and the mapping attributes. Only the members the model calls are here.
Imports System.ComponentModel

Namespace System.Data.Objects.DataClasses

    <AttributeUsage(AttributeTargets.Class)>
    Public Class EntityTypeAttribute
        Inherits Attribute
        Public Property SchemaName As String
        Public Property TypeName As String
    End Class

    <AttributeUsage(AttributeTargets.Property)>
    Public Class EntityKeyPropertyAttribute
        Inherits Attribute
    End Class

    <AttributeUsage(AttributeTargets.Property)>
    Public Class EdmScalarPropertyAttribute
        Inherits Attribute
    End Class

    <AttributeUsage(AttributeTargets.Property)>
    Public Class NullableAttribute
        Inherits Attribute

        Public Sub New(ByVal isNullable As Boolean)
            Me.IsNullable = isNullable
        End Sub

        Public ReadOnly Property IsNullable As Boolean
    End Class

    <AttributeUsage(AttributeTargets.Property)>
    Public Class RelationshipPropertyAttribute
        Inherits Attribute
        Public Property SchemaName As String
        Public Property RelationshipName As String
        Public Property TargetEndName As String
    End Class

    Public Enum RelationshipKind
        Association
        Composition
    End Enum

    <AttributeUsage(AttributeTargets.Class)>
    Public Class RelationshipAttribute
        Inherits Attribute
        Public Property Kind As RelationshipKind
    End Class

    Public MustInherit Class StructuralObject
        Implements INotifyPropertyChanging, INotifyPropertyChanged

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Friend Constructed As Boolean

        ' Called once the most derived constructor has set its values.
        Public Sub DoFinalConstruction()
            Constructed = True
        End Sub

        Protected Overridable Sub ReportPropertyChanging(ByVal member As String, ByVal value As Object)
            RaiseEvent PropertyChanging(Me, New PropertyChangingEventArgs(member))
        End Sub

        Protected Sub ReportPropertyChanged(ByVal member As String, ByVal value As Object)
            ' This only raises PropertyChanged. Entity Framework's ReportPropertyChanged also
            ' records the change with the context's state manager, so that the entity is saved as
            ' modified.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(member))
        End Sub

        Protected Shared Function SetValidValue(Of T)(ByVal value As T) As T
            Return value
        End Function

        Protected Shared Function SetValidValue(ByVal value As String, ByVal isNullable As Boolean, ByVal maxLength As Integer, ByVal isUnicode As Boolean) As String
            If value Is Nothing AndAlso Not isNullable Then Throw New ConstraintException("This property cannot be set to a null value.")
            If value IsNot Nothing AndAlso value.Length > maxLength Then
                Throw New ArgumentException("The value is longer than the " & maxLength & " characters the property allows.")
            End If
            Return value
        End Function

        Protected Shared Function SetValidValue(ByVal value As Nullable(Of Date), ByVal kind As DateTimeKind, ByVal isNullable As Boolean) As Nullable(Of Date)
            If Not value.HasValue Then
                If Not isNullable Then Throw New ConstraintException("This property cannot be set to a null value.")
                Return value
            End If
            Return Date.SpecifyKind(value.Value, kind)
        End Function

        Protected Shared Function SetValidValue(ByVal value As Nullable(Of Decimal), ByVal precision As Integer, ByVal scale As Integer) As Nullable(Of Decimal)
            If value.HasValue Then SetValidValue(value.Value, precision, scale)
            Return value
        End Function

        ' A value must fit the column's precision and scale: no more than (precision - scale)
        ' digits before the point and no more than scale after it.
        Protected Shared Function SetValidValue(ByVal value As Decimal, ByVal precision As Integer, ByVal scale As Integer) As Decimal
            Dim whole As Decimal = Math.Truncate(Math.Abs(value))
            If whole.ToString(Globalization.CultureInfo.InvariantCulture).Length > precision - scale OrElse
               Decimal.Round(value, scale) <> value Then
                Throw New ArgumentException("The value does not fit a decimal(" & precision & "," & scale & ") property.")
            End If
            Return value
        End Function
    End Class

    Public Interface IEntity
        ReadOnly Property Relationships As RelationshipManager
    End Interface

    Public MustInherit Class Entity
        Inherits StructuralObject
        Implements IEntity

        Private manager As RelationshipManager
        Friend Context As Objects.ObjectContext
        Friend Row As IDictionary(Of String, Object)

        Public ReadOnly Property Relationships As RelationshipManager Implements IEntity.Relationships
            Get
                If manager Is Nothing Then manager = New RelationshipManager(Me)
                Return manager
            End Get
        End Property

        ' The key of an entity that a context tracks cannot change.
        Protected Overrides Sub ReportPropertyChanging(ByVal member As String, ByVal value As Object)
            If Context IsNot Nothing AndAlso Me.GetType().GetProperty(member).IsDefined(GetType(EntityKeyPropertyAttribute), True) Then
                Throw New InvalidOperationException("The key property " & member & " of a tracked entity cannot be changed.")
            End If
            MyBase.ReportPropertyChanging(member, value)
        End Sub
    End Class

    Public Delegate Function Navigate(ByVal entity As IEntity) As IRelatedEnd

    ' A relationship seen from one end: FromAccessor gives, for an entity at the To end, its end
    ' toward From; ToAccessor gives, for an entity at the From end, its end toward To.
    Public NotInheritable Class RelationshipNavigation
        Public Sub New(ByVal relationshipName As String, ByVal fromRole As String, ByVal toRole As String, ByVal fromAccessor As Navigate, ByVal toAccessor As Navigate)
            Me.RelationshipName = relationshipName
            Me.FromRole = fromRole
            Me.ToRole = toRole
            Me.FromAccessor = fromAccessor
            Me.ToAccessor = toAccessor
        End Sub

        Public ReadOnly Property RelationshipName As String
        Public ReadOnly Property FromRole As String
        Public ReadOnly Property ToRole As String
        Public ReadOnly Property FromAccessor As Navigate
        Public ReadOnly Property ToAccessor As Navigate

        Public ReadOnly Property Reverse As RelationshipNavigation
            Get
                Return New RelationshipNavigation(RelationshipName, ToRole, FromRole, ToAccessor, FromAccessor)
            End Get
        End Property
    End Class

    Public Interface IRelatedEnd
        ReadOnly Property IsLoaded As Boolean
        Sub Load()
    End Interface

    Public NotInheritable Class RelationshipManager
        Private ReadOnly owner As Entity
        Private ReadOnly ends As New Dictionary(Of String, IRelatedEnd)

        Friend Sub New(ByVal owner As Entity)
            Me.owner = owner
        End Sub

        Public Function GetRelatedReference(Of T As Entity)(ByVal navigation As RelationshipNavigation) As EntityReference(Of T)
            Return DirectCast(GetEnd(navigation, Function() New EntityReference(Of T)(owner, navigation)), EntityReference(Of T))
        End Function

        Public Function GetRelatedCollection(Of T As Entity)(ByVal navigation As RelationshipNavigation) As EntityCollection(Of T)
            Return DirectCast(GetEnd(navigation, Function() New EntityCollection(Of T)(owner, navigation)), EntityCollection(Of T))
        End Function

        Private Function GetEnd(ByVal navigation As RelationshipNavigation, ByVal create As Func(Of IRelatedEnd)) As IRelatedEnd
            Dim key As String = navigation.RelationshipName & "/" & navigation.ToRole
            If Not ends.ContainsKey(key) Then ends(key) = create()
            Return ends(key)
        End Function
    End Class

    ' The single end of a many-to-one relationship: the owner holds the foreign key.
    Public NotInheritable Class EntityReference(Of T As Entity)
        Implements IRelatedEnd

        Private ReadOnly owner As Entity
        Private ReadOnly navigation As RelationshipNavigation
        Private target As T
        Private loaded As Boolean

        Friend Sub New(ByVal owner As Entity, ByVal navigation As RelationshipNavigation)
            Me.owner = owner
            Me.navigation = navigation
        End Sub

        Public ReadOnly Property IsLoaded As Boolean Implements IRelatedEnd.IsLoaded
            Get
                Return loaded
            End Get
        End Property

        ' An entity read from the database loads its reference on first use.
        Public Sub Load() Implements IRelatedEnd.Load
            ' Without a context, the end is just marked loaded and left empty, whereas Entity
            ' Framework's Load throws InvalidOperationException for a detached entity.
            If owner.Context IsNot Nothing Then target = owner.Context.LoadPrincipal(Of T)(owner, navigation.RelationshipName)
            loaded = True
        End Sub

        ' Setting the value also moves the owner between the two targets' collections, where
        ' those are loaded.
        Public Property Value As T
            Get
                ' Reading Value loads the reference implicitly. In the first Entity Framework
                ' release nothing loads until Load is called, and Value stays Nothing until then.
                If Not loaded Then Load()
                Return target
            End Get
            Set(ByVal v As T)
                If Not loaded Then Load()
                If target Is v Then Return
                If target IsNot Nothing Then Inverse(target).RemoveLoaded(owner)
                target = v
                If v IsNot Nothing Then Inverse(v).AddLoaded(owner)
            End Set
        End Property

        Private Function Inverse(ByVal other As T) As ICollectionEnd
            Return DirectCast(navigation.FromAccessor(other), ICollectionEnd)
        End Function
    End Class

    Friend Interface ICollectionEnd
        Sub AddLoaded(ByVal entity As Entity)
        Sub RemoveLoaded(ByVal entity As Entity)
    End Interface

    ' The many end of a relationship: the entities whose foreign key names the owner.
    Public NotInheritable Class EntityCollection(Of T As Entity)
        Implements IRelatedEnd, IEnumerable(Of T), ICollectionEnd

        Private ReadOnly owner As Entity
        Private ReadOnly navigation As RelationshipNavigation
        Private ReadOnly items As New List(Of T)
        Private loaded As Boolean

        Friend Sub New(ByVal owner As Entity, ByVal navigation As RelationshipNavigation)
            Me.owner = owner
            Me.navigation = navigation
        End Sub

        Public ReadOnly Property IsLoaded As Boolean Implements IRelatedEnd.IsLoaded
            Get
                Return loaded
            End Get
        End Property

        Public Sub Load() Implements IRelatedEnd.Load
            If owner.Context IsNot Nothing Then
                For Each e As T In owner.Context.LoadDependents(Of T)(owner, navigation.RelationshipName)
                    If Not items.Contains(e) Then items.Add(e)
                Next
            End If
            loaded = True
        End Sub

        Private Function LoadedItems() As List(Of T)
            If Not loaded Then Load()
            Return items
        End Function

        Public ReadOnly Property Count As Integer
            Get
                ' Count loads the collection first, whereas Entity Framework's Count only counts
                ' the entities already loaded.
                Return LoadedItems().Count
            End Get
        End Property

        Private Sub AddLoaded(ByVal entity As Entity) Implements ICollectionEnd.AddLoaded
            ' Here an unloaded collection ignores the added entity. Entity Framework's
            ' relationship fix-up adds the entity to the collection's in-memory entries even
            ' before the collection is loaded.
            If loaded AndAlso Not items.Contains(DirectCast(entity, T)) Then items.Add(DirectCast(entity, T))
        End Sub

        Private Sub RemoveLoaded(ByVal entity As Entity) Implements ICollectionEnd.RemoveLoaded
            items.Remove(DirectCast(entity, T))
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return LoadedItems().ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
