' Links each Products entity to one Suppliers entity and each Suppliers entity to a collection of
' Products, all through one shared RelationshipNavigation. Its two delegates turn a general
' IEntity into the typed public accessors.
Imports System.Data.Objects.DataClasses

Namespace NorthwindModel

<RelationshipAttribute(Kind:=RelationshipKind.Association)> _
Public Class FK_Products_Suppliers
    ''' <summary>
    ''' The first delegate goes from a product to its supplier reference. The second goes from a
    ''' supplier to its products collection.
    ''' </summary>
    Private Shared SuppliersToProducts As New RelationshipNavigation("NorthwindModel.FK_Products_Suppliers", "Suppliers", "Products", New Navigate(AddressOf GetRelatedSuppliersReference), New Navigate(AddressOf GetRelatedProductsEntities))

    ''' <summary>
    ''' Every member is Shared, so construction is blocked.
    ''' </summary>
    Private Sub New()
    End Sub

    Private Shared Function GetRelatedSuppliersReference(ByVal products As IEntity) As IRelatedEnd
        ' DirectCast throws InvalidCastException for any entity that is not a Products.
        Return GetSuppliersReference(DirectCast(products, Products))
    End Function

    Private Shared Function GetRelatedProductsEntities(ByVal suppliers As IEntity) As IRelatedEnd
        Return GetProductsEntities(DirectCast(suppliers, Suppliers))
    End Function

    Public Shared Function GetSuppliers(ByVal products As Products) As Suppliers
        If products Is Nothing Then
            Throw New ArgumentNullException("products")
        End If

        Return GetSuppliersReference(products).Value
    End Function

    Public Shared Function GetSuppliersReference(ByVal products As Products) As EntityReference(Of Suppliers)
        If products Is Nothing Then
            Throw New ArgumentNullException("products")
        End If

        ' Reverse is used because a product looks up this navigation in the opposite direction
        ' from a supplier.
        Return products.Relationships.GetRelatedReference(Of Suppliers)(SuppliersToProducts.Reverse)
    End Function

    Public Shared Function GetProductsEntities(ByVal suppliers As Suppliers) As EntityCollection(Of Products)
        If suppliers Is Nothing Then
            Throw New ArgumentNullException("suppliers")
        End If

        Return suppliers.Relationships.GetRelatedCollection(Of Products)(SuppliersToProducts)
    End Function

End Class
End Namespace
