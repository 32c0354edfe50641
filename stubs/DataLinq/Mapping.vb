' Stand-in for the mapping attributes of the pre-release System.Data.Linq (LINQ to SQL), which no
' registry serves. The generated classes name them in System.Data.Linq and, in a few files, in
' System.Data.Linq.Mapping; the Mapping ones are the same attributes.
Namespace System.Data.Linq

    Public Interface INotifyPropertyChanging
        Event PropertyChanging As Global.System.ComponentModel.PropertyChangedEventHandler
    End Interface

    <AttributeUsage(AttributeTargets.Class)>
    Public Class TableAttribute
        Inherits Attribute
        Public Property Name As String
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class ColumnAttribute
        Inherits Attribute
        Public Property Name As String
        Public Property Storage As String
        Public Property DBType As String
        Public Property IsPrimaryKey As Boolean
        Public Property IsDBGenerated As Boolean
        Public Property IsVersion As Boolean
        Public Property CanBeNull As Boolean = True
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class AssociationAttribute
        Inherits Attribute
        Public Property Name As String
        Public Property Storage As String
        Public Property ThisKey As String
        Public Property OtherKey As String
        Public Property IsForeignKey As Boolean
    End Class

End Namespace

Namespace System.Data.Linq.Mapping

    Public Class TableAttribute
        Inherits Global.System.Data.Linq.TableAttribute
    End Class

    Public Class ColumnAttribute
        Inherits Global.System.Data.Linq.ColumnAttribute
    End Class

    Public Class AssociationAttribute
        Inherits Global.System.Data.Linq.AssociationAttribute
    End Class

End Namespace
