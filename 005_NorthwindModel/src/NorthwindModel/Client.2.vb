Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Namespace NorthwindModel

<DataContract(), EntityType(SchemaName:="NorthwindModel", TypeName:="Products")>
Public Class Products
    Inherits Entity

#Region "Constructors"

    Public Sub New()
        ' Final construction runs only when the object is exactly Products. For a class derived
        ' from Products the call is skipped here, so it never runs before the derived
        ' constructor's own body.
        If Me.GetType() Is GetType(Products) Then
            Me.DoFinalConstruction()
        End If
    End Sub

    '''<summary>
    ''' Create a new Products object.
    '''</summary>
    '''<param name="productID">Initial value of the ProductID property.</param>
    '''<param name="productName">Initial value of the ProductName property.</param>
    '''<param name="discontinued">Initial value of the Discontinued property.</param>
    Public Sub New(ByVal productID As Global.System.Int32, ByVal productName As Global.System.String, ByVal discontinued As Global.System.Boolean)
        Me.ProductID = productID
        Me.ProductName = productName
        Me.Discontinued = discontinued
        ' The three fields go through their setters first, so their checks and change reports all
        ' happen before final construction. Keep any new required field above this check.
        If Me.GetType() Is GetType(Products) Then
            Me.DoFinalConstruction()
        End If
    End Sub

#End Region

#Region "Primitive Properties"

    ''' <summary>
    ''' ProductID is the entity key. Its setter reports and stores a new value like any other field,
    ''' and nothing here checks it for duplicates.
    ''' </summary>
    <DataMember(), NullableAttribute(False), EntityKeyProperty()> _
    Public Property ProductID() As Global.System.Int32
        Get
            Return _ProductID
        End Get
        Set(ByVal value As Global.System.Int32)
            ' Changing is reported with the old value before the field is written, and Changed
            ' with the new value after. Every setter keeps this pair around the write; keep that
            ' order when adding fields.
            Me.ReportPropertyChanging("ProductID", Me._ProductID)
            Me._ProductID = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("ProductID", Me._ProductID)
        End Set
    End Property
    Private _ProductID As Global.System.Int32

    <DataMember(), NullableAttribute(False), EdmScalarProperty()> _
    Public Property ProductName() As Global.System.String
        Get
            Return _ProductName
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("ProductName", Me._ProductName)
            ' The second argument follows the column's nullability. It is False here for the
            ' required name, and True for optional text such as QuantityPerUnit.
            Me._ProductName = StructuralObject.SetValidValue(value, False, 4000, True)
            Me.ReportPropertyChanged("ProductName", Me._ProductName)
        End Set
    End Property
    ''' <summary>
    ''' Required strings start as String.Empty rather than Nothing. An instance from the
    ''' parameterless constructor therefore still holds a non-null name. Optional strings such as
    ''' QuantityPerUnit start as Nothing.
    ''' </summary>
    Private _ProductName As Global.System.String = String.Empty

    <NullableAttribute(True), DataMember(), EdmScalarProperty()> _
    Public Property QuantityPerUnit() As Global.System.String
        Get
            Return _QuantityPerUnit
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("QuantityPerUnit", Me._QuantityPerUnit)
            Me._QuantityPerUnit = StructuralObject.SetValidValue(value, True, 4000, True)
            Me.ReportPropertyChanged("QuantityPerUnit", Me._QuantityPerUnit)
        End Set
    End Property
    Private _QuantityPerUnit As Global.System.String

    ''' <summary>
    ''' UnitPrice is the only decimal field, and the only setter checked with the two extra numeric
    ''' arguments. Keep them in step with the column if its definition changes.
    ''' </summary>
    <EdmScalarProperty(), DataMember(), NullableAttribute(True)> _
    Public Property UnitPrice() As Global.System.Nullable(Of Global.System.Decimal)
        Get
            Return _UnitPrice
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.Decimal))
            Me.ReportPropertyChanging("UnitPrice", Me._UnitPrice)
            Me._UnitPrice = StructuralObject.SetValidValue(value, 19, 4)
            Me.ReportPropertyChanged("UnitPrice", Me._UnitPrice)
        End Set
    End Property
    Private _UnitPrice As Global.System.Nullable(Of Global.System.Decimal)

    ''' <summary>
    ''' Int16 holds -32768 to 32767. Converting a larger Integer, such as 40000, raises an
    ''' OverflowException in the caller before this setter runs. Nothing means no value is recorded,
    ''' which is distinct from 0.
    ''' </summary>
    <EdmScalarProperty(), NullableAttribute(True), DataMember()> _
    Public Property UnitsInStock() As Global.System.Nullable(Of Global.System.Int16)
        Get
            Return _UnitsInStock
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.Int16))
            Me.ReportPropertyChanging("UnitsInStock", Me._UnitsInStock)
            Me._UnitsInStock = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("UnitsInStock", Me._UnitsInStock)
        End Set
    End Property
    Private _UnitsInStock As Global.System.Nullable(Of Global.System.Int16)

    <EdmScalarProperty(), DataMember(), NullableAttribute(True)> _
    Public Property UnitsOnOrder() As Global.System.Nullable(Of Global.System.Int16)
        Get
            Return _UnitsOnOrder
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.Int16))
            Me.ReportPropertyChanging("UnitsOnOrder", Me._UnitsOnOrder)
            Me._UnitsOnOrder = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("UnitsOnOrder", Me._UnitsOnOrder)
        End Set
    End Property
    Private _UnitsOnOrder As Global.System.Nullable(Of Global.System.Int16)

    <EdmScalarProperty(), NullableAttribute(True), DataMember()> _
    Public Property ReorderLevel() As Global.System.Nullable(Of Global.System.Int16)
        Get
            Return _ReorderLevel
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.Int16))
            Me.ReportPropertyChanging("ReorderLevel", Me._ReorderLevel)
            Me._ReorderLevel = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("ReorderLevel", Me._ReorderLevel)
        End Set
    End Property
    Private _ReorderLevel As Global.System.Nullable(Of Global.System.Int16)

    ''' <summary>
    ''' Discontinued is not nullable, so an instance built without the full constructor holds False.
    ''' </summary>
    <DataMember(), EdmScalarProperty(), NullableAttribute(False)> _
    Public Property Discontinued() As Global.System.Boolean
        Get
            Return _Discontinued
        End Get
        Set(ByVal value As Global.System.Boolean)
            Me.ReportPropertyChanging("Discontinued", Me._Discontinued)
            Me._Discontinued = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("Discontinued", Me._Discontinued)
        End Set
    End Property
    Private _Discontinued As Global.System.Boolean

    <NullableAttribute(True), DataMember(), EdmScalarProperty()> _
    Public Property LastEditDate() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return _LastEditDate
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
            Me.ReportPropertyChanging("LastEditDate", Me._LastEditDate)
            Me._LastEditDate = StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, True)
            Me.ReportPropertyChanged("LastEditDate", Me._LastEditDate)
        End Set
    End Property
    Private _LastEditDate As Global.System.Nullable(Of Global.System.DateTime)

    <DataMember(), NullableAttribute(True), EdmScalarProperty()> _
    Public Property CreationDate() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return _CreationDate
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
            Me.ReportPropertyChanging("CreationDate", Me._CreationDate)
            Me._CreationDate = StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, True)
            Me.ReportPropertyChanged("CreationDate", Me._CreationDate)
        End Set
    End Property
    Private _CreationDate As Global.System.Nullable(Of Global.System.DateTime)

#End Region

#Region "Navigation Properties"

    ''' <summary>
    ''' Navigation members carry no DataMember. Because the class is a DataContract, data contract
    ''' serialization leaves related entities out and sends only the scalar fields. XmlIgnore does
    ''' the same for XmlSerializer.
    ''' </summary>
    <RelationshipProperty(SchemaName:="NorthwindModel", RelationshipName:="FK_Products_Categories", TargetEndName:="Categories"), XmlIgnore()> _
    Public Property Categories() As Categories
        Get
            Return FK_Products_Categories.GetCategories(Me)
        End Get
        Set(ByVal value As Categories)
            ' The setter writes through the same reference that CategoriesReference returns, so
            ' both members always show one shared value.
            FK_Products_Categories.GetCategoriesReference(Me).Value = value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property CategoriesReference() As EntityReference(Of Categories)
        Get
            Return FK_Products_Categories.GetCategoriesReference(Me)
        End Get
    End Property

    ''' <summary>
    ''' RelationshipName and TargetEndName must stay equal to the names given to the
    ''' RelationshipNavigation in FK_Products_Suppliers. The attribute and the getter must describe
    ''' the same association.
    ''' </summary>
    <RelationshipProperty(SchemaName:="NorthwindModel", RelationshipName:="FK_Products_Suppliers", TargetEndName:="Suppliers"), XmlIgnore()> _
    Public Property Suppliers() As Suppliers
        Get
            Return FK_Products_Suppliers.GetSuppliers(Me)
        End Get
        Set(ByVal value As Suppliers)
            FK_Products_Suppliers.GetSuppliersReference(Me).Value = value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property SuppliersReference() As EntityReference(Of Suppliers)
        Get
            Return FK_Products_Suppliers.GetSuppliersReference(Me)
        End Get
    End Property

#End Region

End Class

<DataContract(), EntityType(SchemaName:="NorthwindModel", TypeName:="Shippers")>
Public Class Shippers
    Inherits Entity

#Region "Constructors"

    Public Sub New()
        ' Same exact-type check as in Products: a subclass of Shippers does not get final
        ' construction from this constructor.
        If Me.GetType() Is GetType(Shippers) Then
            Me.DoFinalConstruction()
        End If
    End Sub

    '''<summary>
    ''' Create a new Shippers object.
    '''</summary>
    '''<param name="shipperID">Initial value of the ShipperID property.</param>
    '''<param name="companyName">Initial value of the CompanyName property.</param>
    Public Sub New(ByVal shipperID As Global.System.Int32, ByVal companyName As Global.System.String)
        ' Both required fields are set through their setters before final construction, matching
        ' the order used in Products.
        Me.ShipperID = shipperID
        Me.CompanyName = companyName
        If Me.GetType() Is GetType(Shippers) Then
            Me.DoFinalConstruction()
        End If
    End Sub

#End Region

#Region "Primitive Properties"

    <EntityKeyProperty(), NullableAttribute(False), DataMember()> _
    Public Property ShipperID() As Global.System.Int32
        Get
            Return _ShipperID
        End Get
        Set(ByVal value As Global.System.Int32)
            Me.ReportPropertyChanging("ShipperID", Me._ShipperID)
            Me._ShipperID = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("ShipperID", Me._ShipperID)
        End Set
    End Property
    Private _ShipperID As Global.System.Int32

    <EdmScalarProperty(), DataMember(), NullableAttribute(False)> _
    Public Property CompanyName() As Global.System.String
        Get
            Return _CompanyName
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("CompanyName", Me._CompanyName)
            Me._CompanyName = StructuralObject.SetValidValue(value, False, 4000, True)
            Me.ReportPropertyChanged("CompanyName", Me._CompanyName)
        End Set
    End Property
    ''' <summary>
    ''' Required string starts as String.Empty, while optional Phone starts as Nothing.
    ''' </summary>
    Private _CompanyName As Global.System.String = String.Empty

    <DataMember(), NullableAttribute(True), EdmScalarProperty()> _
    Public Property Phone() As Global.System.String
        Get
            Return _Phone
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Phone", Me._Phone)
            Me._Phone = StructuralObject.SetValidValue(value, True, 4000, True)
            Me.ReportPropertyChanged("Phone", Me._Phone)
        End Set
    End Property
    Private _Phone As Global.System.String

    <DataMember(), NullableAttribute(True), EdmScalarProperty()> _
    Public Property LastEditDate() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return _LastEditDate
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
            Me.ReportPropertyChanging("LastEditDate", Me._LastEditDate)
            Me._LastEditDate = StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, True)
            Me.ReportPropertyChanged("LastEditDate", Me._LastEditDate)
        End Set
    End Property
    Private _LastEditDate As Global.System.Nullable(Of Global.System.DateTime)

    <EdmScalarProperty(), NullableAttribute(True), DataMember()> _
    Public Property CreationDate() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return _CreationDate
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
            Me.ReportPropertyChanging("CreationDate", Me._CreationDate)
            Me._CreationDate = StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, True)
            Me.ReportPropertyChanged("CreationDate", Me._CreationDate)
        End Set
    End Property
    Private _CreationDate As Global.System.Nullable(Of Global.System.DateTime)

#End Region

End Class

<DataContract(), EntityType(SchemaName:="NorthwindModel", TypeName:="Suppliers")>
Public Class Suppliers
    Inherits Entity

#Region "Constructors"

    Public Sub New()
        ' Same exact-type check as in Products: a subclass of Suppliers does not get final
        ' construction from this constructor.
        If Me.GetType() Is GetType(Suppliers) Then
            Me.DoFinalConstruction()
        End If
    End Sub

    '''<summary>
    ''' Create a new Suppliers object.
    '''</summary>
    '''<param name="supplierID">Initial value of the SupplierID property.</param>
    '''<param name="companyName">Initial value of the CompanyName property.</param>
    Public Sub New(ByVal supplierID As Global.System.Int32, ByVal companyName As Global.System.String)
        Me.SupplierID = supplierID
        Me.CompanyName = companyName
        If Me.GetType() Is GetType(Suppliers) Then
            Me.DoFinalConstruction()
        End If
    End Sub

#End Region

#Region "Primitive Properties"

    <DataMember(), EntityKeyProperty(), NullableAttribute(False)> _
    Public Property SupplierID() As Global.System.Int32
        Get
            Return _SupplierID
        End Get
        Set(ByVal value As Global.System.Int32)
            Me.ReportPropertyChanging("SupplierID", Me._SupplierID)
            Me._SupplierID = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("SupplierID", Me._SupplierID)
        End Set
    End Property
    Private _SupplierID As Global.System.Int32

    <DataMember(), NullableAttribute(False), EdmScalarProperty()> _
    Public Property CompanyName() As Global.System.String
        Get
            Return _CompanyName
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("CompanyName", Me._CompanyName)
            Me._CompanyName = StructuralObject.SetValidValue(value, False, 4000, True)
            Me.ReportPropertyChanged("CompanyName", Me._CompanyName)
        End Set
    End Property
    ''' <summary>
    ''' Required string starts as String.Empty. All optional text fields below start as Nothing and
    ''' accept Nothing.
    ''' </summary>
    Private _CompanyName As Global.System.String = String.Empty

    <DataMember(), EdmScalarProperty(), NullableAttribute(True)> _
    Public Property ContactName() As Global.System.String
        Get
            Return _ContactName
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("ContactName", Me._ContactName)
            Me._ContactName = StructuralObject.SetValidValue(value, True, 4000, True)
            Me.ReportPropertyChanged("ContactName", Me._ContactName)
        End Set
    End Property
    Private _ContactName As Global.System.String

    <DataMember(), EdmScalarProperty(), NullableAttribute(True)> _
    Public Property ContactTitle() As Global.System.String
        Get
            Return _ContactTitle
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("ContactTitle", Me._ContactTitle)
            Me._ContactTitle = StructuralObject.SetValidValue(value, True, 4000, True)
            Me.ReportPropertyChanged("ContactTitle", Me._ContactTitle)
        End Set
    End Property
    Private _ContactTitle As Global.System.String

    <EdmScalarProperty(), NullableAttribute(True), DataMember()> _
    Public Property Address() As Global.System.String
        Get
            Return _Address
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Address", Me._Address)
            Me._Address = StructuralObject.SetValidValue(value, True, 4000, True)
            Me.ReportPropertyChanged("Address", Me._Address)
        End Set
    End Property
    Private _Address As Global.System.String

    <NullableAttribute(True), EdmScalarProperty(), DataMember()> _
    Public Property City() As Global.System.String
        Get
            Return _City
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("City", Me._City)
            Me._City = StructuralObject.SetValidValue(value, True, 4000, True)
            Me.ReportPropertyChanged("City", Me._City)
        End Set
    End Property
    Private _City As Global.System.String

    <EdmScalarProperty(), NullableAttribute(True), DataMember()> _
    Public Property Region() As Global.System.String
        Get
            Return _Region
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Region", Me._Region)
            Me._Region = StructuralObject.SetValidValue(value, True, 4000, True)
            Me.ReportPropertyChanged("Region", Me._Region)
        End Set
    End Property
    Private _Region As Global.System.String

    <NullableAttribute(True), DataMember(), EdmScalarProperty()> _
    Public Property PostalCode() As Global.System.String
        Get
            Return _PostalCode
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("PostalCode", Me._PostalCode)
            Me._PostalCode = StructuralObject.SetValidValue(value, True, 4000, True)
            Me.ReportPropertyChanged("PostalCode", Me._PostalCode)
        End Set
    End Property
    Private _PostalCode As Global.System.String

    <EdmScalarProperty(), NullableAttribute(True), DataMember()> _
    Public Property Country() As Global.System.String
        Get
            Return _Country
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Country", Me._Country)
            Me._Country = StructuralObject.SetValidValue(value, True, 4000, True)
            Me.ReportPropertyChanged("Country", Me._Country)
        End Set
    End Property
    Private _Country As Global.System.String

    <DataMember(), NullableAttribute(True), EdmScalarProperty()> _
    Public Property Phone() As Global.System.String
        Get
            Return _Phone
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Phone", Me._Phone)
            Me._Phone = StructuralObject.SetValidValue(value, True, 4000, True)
            Me.ReportPropertyChanged("Phone", Me._Phone)
        End Set
    End Property
    Private _Phone As Global.System.String

    <EdmScalarProperty(), DataMember(), NullableAttribute(True)> _
    Public Property Fax() As Global.System.String
        Get
            Return _Fax
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Fax", Me._Fax)
            Me._Fax = StructuralObject.SetValidValue(value, True, 4000, True)
            Me.ReportPropertyChanged("Fax", Me._Fax)
        End Set
    End Property
    Private _Fax As Global.System.String

    <DataMember(), EdmScalarProperty(), NullableAttribute(True)> _
    Public Property LastEditDate() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return _LastEditDate
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
            Me.ReportPropertyChanging("LastEditDate", Me._LastEditDate)
            Me._LastEditDate = StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, True)
            Me.ReportPropertyChanged("LastEditDate", Me._LastEditDate)
        End Set
    End Property
    Private _LastEditDate As Global.System.Nullable(Of Global.System.DateTime)

    <NullableAttribute(True), EdmScalarProperty(), DataMember()> _
    Public Property CreationDate() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return _CreationDate
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
            Me.ReportPropertyChanging("CreationDate", Me._CreationDate)
            Me._CreationDate = StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, True)
            Me.ReportPropertyChanged("CreationDate", Me._CreationDate)
        End Set
    End Property
    Private _CreationDate As Global.System.Nullable(Of Global.System.DateTime)

#End Region

#Region "Navigation Properties"

    ''' <summary>
    ''' Read-only: the collection cannot be replaced, only its members changed. The relationship and
    ''' end names must match FK_Products_Suppliers, the same association Products.Suppliers walks
    ''' from the other side.
    ''' </summary>
    <XmlIgnore(), RelationshipProperty(SchemaName:="NorthwindModel", RelationshipName:="FK_Products_Suppliers", TargetEndName:="Products")> _
    Public ReadOnly Property Products() As EntityCollection(Of Products)
        Get
            Return FK_Products_Suppliers.GetProductsEntities(Me)
        End Get
    End Property

#End Region

End Class

#Region "Relationship Classes"

''' <summary>
''' Holds only shared members, and the private constructor prevents instances. Every public method
''' throws ArgumentNullException for a Nothing entity instead of returning Nothing.
''' </summary>
<Relationship(Kind:=RelationshipKind.Association)> _
Public Class FK_Employees_Employees

    ''' <summary>
    ''' This one navigation object serves both directions. Read as is, it yields the collection on
    ''' the Employees63 end; its Reverse yields the single reference on the Employees end. Both ends
    ''' are the Employees type, so only the end names tell the directions apart. Swapping them swaps
    ''' which side gets the collection.
    ''' </summary>
    Private Shared EmployeesToEmployees63 As New RelationshipNavigation("NorthwindModel.FK_Employees_Employees", "Employees", "Employees63", AddressOf GetRelatedEmployeesReference, AddressOf GetRelatedEmployees63Entities)

    Private Sub New()
    End Sub

    '''<summary>
    ''' NavigationProperty delegate for navigation from an Employees63 end to the related Employees.
    '''</summary>
    Private Shared Function GetRelatedEmployeesReference(ByVal employees63 As IEntity) As IRelatedEnd
        ' CType throws InvalidCastException when the entity is not an Employees. A Nothing
        ' argument passes the cast and then fails the null check in GetEmployeesReference.
        Return GetEmployeesReference(CType(employees63, Employees))
    End Function
    '''<summary>
    ''' NavigationProperty delegate for navigation from an Employees end to the related Employees63.
    '''</summary>
    Private Shared Function GetRelatedEmployees63Entities(ByVal employees As IEntity) As IRelatedEnd
        Return GetEmployees63Entities(CType(employees, Employees))
    End Function

    ''' <summary>
    ''' One-to-One or Many-to-One relationship navigation property for getting the related Employees.
    ''' </summary>
    Public Shared Function GetEmployees(ByVal employees63 As Employees) As Employees
        If (employees63 Is Nothing) Then
            Throw New ArgumentNullException("employees63")
        End If
        ' Returns the reference's current Value, which may be Nothing.
        Return GetEmployeesReference(employees63).Value
    End Function
    ''' <summary>
    ''' Get the EntityReference for navigating from the Employees63 end to Employees.
    ''' </summary>
    Public Shared Function GetEmployeesReference(ByVal employees63 As Employees) As EntityReference(Of Employees)
        If (employees63 Is Nothing) Then
            Throw New ArgumentNullException("employees63")
        End If
        ' The argument sits on the Employees63 end, so the navigation is reversed to reach the one
        ' related Employees.
        Return employees63.Relationships.GetRelatedReference(Of Employees)(EmployeesToEmployees63.Reverse)
    End Function
    ''' <summary>
    ''' Get the related Employees63 entities from an Employees.
    ''' </summary>
    Public Shared Function GetEmployees63Entities(ByVal employees As Employees) As EntityCollection(Of Employees)
        If (employees Is Nothing) Then
            Throw New ArgumentNullException("employees")
        End If
        ' Unreversed navigation: from an employee on the Employees end this returns the employees
        ' on the Employees63 end. It may be the same employee type on both sides, so check which
        ' method you call.
        Return employees.Relationships.GetRelatedCollection(Of Employees)(EmployeesToEmployees63)
    End Function

End Class

''' <summary>
''' Orders is the many end and Customers the single end. GetCustomersReference reverses
''' CustomersToOrders, while GetOrdersEntities uses it as is.
''' </summary>
<Relationship(Kind:=RelationshipKind.Association)> _
Public Class FK_Orders_Customers

    Private Shared CustomersToOrders As New RelationshipNavigation("NorthwindModel.FK_Orders_Customers", "Customers", "Orders", AddressOf GetRelatedCustomersReference, AddressOf GetRelatedOrdersEntities)

    Private Sub New()
    End Sub

    '''<summary>
    ''' NavigationProperty delegate for navigation from an instance of Orders to the related instances of Customers (reversed from the navigation from Customers to Orders).
    '''</summary>
    Private Shared Function GetRelatedCustomersReference(ByVal orders As IEntity) As IRelatedEnd
        ' CType throws InvalidCastException if the entity handed to this delegate is not an
        ' Orders.
        Return GetCustomersReference(CType(orders, Orders))
    End Function
    '''<summary>
    ''' NavigationProperty delegate for navigation from an instance of Customers to the related instances of Orders.
    '''</summary>
    Private Shared Function GetRelatedOrdersEntities(ByVal customers As IEntity) As IRelatedEnd
        Return GetOrdersEntities(CType(customers, Customers))
    End Function

    ''' <summary>
    ''' One-to-One or Many-to-One relationship navigation property for getting the related Customers.
    ''' </summary>
    Public Shared Function GetCustomers(ByVal orders As Orders) As Customers
        If (orders Is Nothing) Then
            Throw New ArgumentNullException("orders")
        End If
        ' Returns the reference's current Value, which may be Nothing.
        Return GetCustomersReference(orders).Value
    End Function
    ''' <summary>
    ''' Get the EntityReference for navigating from the Orders to Customers.
    ''' </summary>
    Public Shared Function GetCustomersReference(ByVal orders As Orders) As EntityReference(Of Customers)
        If (orders Is Nothing) Then
            Throw New ArgumentNullException("orders")
        End If
        ' Reversed because the argument is on the Orders end and the target is the single
        ' Customers end.
        Return orders.Relationships.GetRelatedReference(Of Customers)(CustomersToOrders.Reverse)
    End Function
    ''' <summary>
    ''' Get the related Orders from a Customers.
    ''' </summary>
    Public Shared Function GetOrdersEntities(ByVal customers As Customers) As EntityCollection(Of Orders)
        If (customers Is Nothing) Then
            Throw New ArgumentNullException("customers")
        End If
        Return customers.Relationships.GetRelatedCollection(Of Orders)(CustomersToOrders)
    End Function

End Class

''' <summary>
''' Orders is the many end and Employees the single end. GetEmployeesReference reverses
''' EmployeesToOrders, while GetOrdersEntities uses it as is. Distinct from FK_Employees_Employees,
''' which links employees to each other.
''' </summary>
<Relationship(Kind:=RelationshipKind.Association)> _
Public Class FK_Orders_Employees

    Private Shared EmployeesToOrders As New RelationshipNavigation("NorthwindModel.FK_Orders_Employees", "Employees", "Orders", AddressOf GetRelatedEmployeesReference, AddressOf GetRelatedOrdersEntities)

    Private Sub New()
    End Sub

    '''<summary>
    ''' NavigationProperty delegate for navigation from an instance of Orders to the related instances of Employees (reversed from the navigation from Employees to Orders).
    '''</summary>
    Private Shared Function GetRelatedEmployeesReference(ByVal orders As IEntity) As IRelatedEnd
        ' CType throws InvalidCastException if the entity is not an Orders.
        Return GetEmployeesReference(CType(orders, Orders))
    End Function
    '''<summary>
    ''' NavigationProperty delegate for navigation from an instance of Employees to the related instances of Orders.
    '''</summary>
    Private Shared Function GetRelatedOrdersEntities(ByVal employees As IEntity) As IRelatedEnd
        Return GetOrdersEntities(CType(employees, Employees))
    End Function

    ''' <summary>
    ''' One-to-One or Many-to-One relationship navigation property for getting the related Employees.
    ''' </summary>
    Public Shared Function GetEmployees(ByVal orders As Orders) As Employees
        If (orders Is Nothing) Then
            Throw New ArgumentNullException("orders")
        End If
        Return GetEmployeesReference(orders).Value
    End Function
    ''' <summary>
    ''' Get the EntityReference for navigating from the Orders to Employees.
    ''' </summary>
    Public Shared Function GetEmployeesReference(ByVal orders As Orders) As EntityReference(Of Employees)
        If (orders Is Nothing) Then
            Throw New ArgumentNullException("orders")
        End If
        ' Reversed because the argument is on the Orders end and the target is the single
        ' Employees end.
        Return orders.Relationships.GetRelatedReference(Of Employees)(EmployeesToOrders.Reverse)
    End Function
    ''' <summary>
    ''' Get the related Orders from an Employees.
    ''' </summary>
    Public Shared Function GetOrdersEntities(ByVal employees As Employees) As EntityCollection(Of Orders)
        If (employees Is Nothing) Then
            Throw New ArgumentNullException("employees")
        End If
        Return employees.Relationships.GetRelatedCollection(Of Orders)(EmployeesToOrders)
    End Function

End Class

''' <summary>
''' Products is the many end and Categories the single end. Products.Categories and
''' Products.CategoriesReference both go through this class.
''' </summary>
<Relationship(Kind:=RelationshipKind.Association)> _
Public Class FK_Products_Categories

    Private Shared CategoriesToProducts As New RelationshipNavigation("NorthwindModel.FK_Products_Categories", "Categories", "Products", AddressOf GetRelatedCategoriesReference, AddressOf GetRelatedProductsEntities)

    Private Sub New()
    End Sub

    '''<summary>
    ''' NavigationProperty delegate for navigation from an instance of Products to the related instances of Categories (reversed from the navigation from Categories to Products).
    '''</summary>
    Private Shared Function GetRelatedCategoriesReference(ByVal products As IEntity) As IRelatedEnd
        ' CType throws InvalidCastException if the entity is not a Products.
        Return GetCategoriesReference(CType(products, Products))
    End Function
    '''<summary>
    ''' NavigationProperty delegate for navigation from an instance of Categories to the related instances of Products.
    '''</summary>
    Private Shared Function GetRelatedProductsEntities(ByVal categories As IEntity) As IRelatedEnd
        Return GetProductsEntities(CType(categories, Categories))
    End Function

    ''' <summary>
    ''' One-to-One or Many-to-One relationship navigation property for getting the related Categories.
    ''' </summary>
    Public Shared Function GetCategories(ByVal products As Products) As Categories
        If (products Is Nothing) Then
            Throw New ArgumentNullException("products")
        End If
        ' Returns the reference's current Value, which may be Nothing.
        Return GetCategoriesReference(products).Value
    End Function
    ''' <summary>
    ''' Get the EntityReference for navigating from the Products to Categories.
    ''' </summary>
    Public Shared Function GetCategoriesReference(ByVal products As Products) As EntityReference(Of Categories)
        If (products Is Nothing) Then
            Throw New ArgumentNullException("products")
        End If
        ' Reversed because the argument is on the Products end and the target is the single
        ' Categories end.
        Return products.Relationships.GetRelatedReference(Of Categories)(CategoriesToProducts.Reverse)
    End Function
    ''' <summary>
    ''' Get the related Products from a Categories.
    ''' </summary>
    Public Shared Function GetProductsEntities(ByVal categories As Categories) As EntityCollection(Of Products)
        If (categories Is Nothing) Then
            Throw New ArgumentNullException("categories")
        End If
        Return categories.Relationships.GetRelatedCollection(Of Products)(CategoriesToProducts)
    End Function

End Class

#End Region

End Namespace
