' Defines entity classes for employees, order lines, orders, products, shippers and suppliers,
' each derived from Entity, plus static association helpers that link them. Every scalar setter
' follows the same steps: it reports the old value as changing, passes the new value through
' StructuralObject.SetValidValue, stores it, and reports it as changed, so change tracking sees
' each assignment. Navigation properties keep no fields of their own. Each one calls a shared FK_
' class, which asks the entity's Relationships for the related end through one shared
' RelationshipNavigation, reversed for the single-valued side. Constructors set the required
' values through those same setters, then call DoFinalConstruction only when the object is exactly
' the declaring type.
Option Strict On
Option Explicit On

Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization


Namespace NorthwindModel
    
    ''' <summary>
    ''' Maps to the Employees type of the NorthwindModel schema, with EmployeeID as its only key
    ''' property. Besides scalar columns it exposes both ends of the self-referencing
    ''' FK_Employees_Employees association: a collection (Employees63) and a single reference
    ''' (Employees64). It also exposes the Orders collection from FK_Orders_Employees.
    ''' DataContractAttribute makes serialization opt-in, so the data contract serializer writes
    ''' only members marked DataMemberAttribute, which are the scalar properties. The navigation
    ''' properties carry no DataMember, and XmlIgnoreAttribute hides them from XmlSerializer too.
    ''' </summary>
    <EntityTypeAttribute(SchemaName:="NorthwindModel", TypeName:="Employees"),  _
     DataContractAttribute()>  _
    Public Class Employees
        Inherits Global.System.Data.Objects.DataClasses.Entity
        
        ''' <summary>
        ''' Runs DoFinalConstruction only when the instance is exactly Employees. For a derived type
        ''' the type test fails and this constructor skips the call. The parameterized constructor
        ''' repeats the same guard.
        ''' </summary>
        Public Sub New()
            If Me.GetType() Is GetType(Employees) Then
                Me.DoFinalConstruction()
            End If
        End Sub
        
        '''<summary>
        '''Create a new Employees object.
        '''</summary>
        '''<param name="employeeID">Initial value of EmployeeID.</param>
        '''<param name="lastName">Initial value of LastName.</param>
        '''<param name="firstName">Initial value of FirstName.</param>
        Public Sub New(ByVal employeeID As Integer, ByVal lastName As String, ByVal firstName As String)
            ' The Me qualifier is what reaches the property: Visual Basic names are
            ' case-insensitive, so an unqualified employeeID would mean the parameter itself.
            ' Going through the property rather than the field sends each initial value through
            ' the same reporting and SetValidValue path as a later assignment. The three
            ' parameters are exactly the properties marked NullableAttribute(False).
            Me.EmployeeID = employeeID
            Me.LastName = lastName
            Me.FirstName = firstName
            ' Finalization comes after the key and both required names are in place, so
            ' DoFinalConstruction runs on an object that already holds them.
            If Me.GetType() Is GetType(Employees) Then
                Me.DoFinalConstruction()
            End If
        End Sub
        
        ''' <summary>
        ''' EntityKeyPropertyAttribute marks EmployeeID as the entity's identity. It is a
        ''' non-nullable Integer, so a default-constructed Employees has key 0 until a value is
        ''' assigned.
        ''' </summary>
        <EntityKeyPropertyAttribute(),  _
         DataMemberAttribute(),  _
         NullableAttribute(False)>  _
        Public Property EmployeeID() As Integer
            Get
                Return Me._EmployeeID
            End Get
            Set
                ' The old value is reported before the field changes and the new value after, so
                ' listeners see the change bracketed in that order. Writing _EmployeeID directly
                ' elsewhere would skip both reports. For example, setting 7 on a fresh object
                ' reports ("EmployeeID", 0) as changing, stores 7, then reports ("EmployeeID", 7)
                ' as changed. The string passed is the property's own name, as in every setter
                ' here, so it has to be kept in step when renaming.
                Me.ReportPropertyChanging("EmployeeID", Me._EmployeeID)
                ' Non-nullable value types use the one-argument SetValidValue overload, while the
                ' string, decimal and date properties pass extra arguments.
                Me._EmployeeID = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("EmployeeID", Me._EmployeeID)
            End Set
        End Property
        Private _EmployeeID As Integer
        
        ''' <summary>
        ''' LastName is required. NullableAttribute(False), the False argument in its setter and the
        ''' String.Empty initial value all agree, and a new Employees receives it through the
        ''' constructor.
        ''' </summary>
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(False),  _
         DataMemberAttribute()>  _
        Public Property LastName() As String
            Get
                Return Me._LastName
            End Get
            Set
                Me.ReportPropertyChanging("LastName", Me._LastName)
                ' The second argument tracks NullableAttribute: False here, True on the optional
                ' strings. The 4000 and True that follow are the same on every string property in
                ' the model, so a new string property can copy them.
                Me._LastName = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false, 4000, true)
                Me.ReportPropertyChanged("LastName", Me._LastName)
            End Set
        End Property
        ''' <summary>
        ''' Starts as String.Empty rather than Nothing, so a default-constructed Employees already
        ''' holds a non-null value for this required property before any assignment.
        ''' </summary>
        Private _LastName As String = String.Empty
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(False),  _
         DataMemberAttribute()>  _
        Public Property FirstName() As String
            Get
                Return Me._FirstName
            End Get
            Set
                Me.ReportPropertyChanging("FirstName", Me._FirstName)
                ' Same rule as LastName: the False argument matches NullableAttribute(False), and
                ' the field starts as String.Empty.
                Me._FirstName = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false, 4000, true)
                Me.ReportPropertyChanged("FirstName", Me._FirstName)
            End Set
        End Property
        Private _FirstName As String = String.Empty
        
        ''' <summary>
        ''' Optional string column: NullableAttribute(True) and a True argument in the setter. The
        ''' backing field starts as Nothing rather than an empty string.
        ''' </summary>
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property Title() As String
            Get
                Return Me._Title
            End Get
            Set
                Me.ReportPropertyChanging("Title", Me._Title)
                Me._Title = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("Title", Me._Title)
            End Set
        End Property
        Private _Title As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property TitleOfCourtesy() As String
            Get
                Return Me._TitleOfCourtesy
            End Get
            Set
                Me.ReportPropertyChanging("TitleOfCourtesy", Me._TitleOfCourtesy)
                Me._TitleOfCourtesy = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("TitleOfCourtesy", Me._TitleOfCourtesy)
            End Set
        End Property
        Private _TitleOfCourtesy As String
        
        ''' <summary>
        ''' Held as Nullable(Of Date) because the column is nullable. A default-constructed entity
        ''' has no BirthDate value (HasValue is False) until one is assigned.
        ''' </summary>
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property BirthDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._BirthDate
            End Get
            Set
                Me.ReportPropertyChanging("BirthDate", Me._BirthDate)
                ' Every date setter here passes DateTimeKind.Unspecified and True to
                ' SetValidValue. That True matches the NullableAttribute(True) that every date
                ' property carries.
                Me._BirthDate = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("BirthDate", Me._BirthDate)
            End Set
        End Property
        Private _BirthDate As Global.System.Nullable(Of Date)
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property HireDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._HireDate
            End Get
            Set
                Me.ReportPropertyChanging("HireDate", Me._HireDate)
                Me._HireDate = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("HireDate", Me._HireDate)
            End Set
        End Property
        Private _HireDate As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' Address, City, Region, PostalCode, Country, HomePhone, Extension and PhotoPath all
        ''' follow the optional-string form of Title: NullableAttribute(True), a True argument in
        ''' SetValidValue, and a field that starts as Nothing.
        ''' </summary>
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property Address() As String
            Get
                Return Me._Address
            End Get
            Set
                Me.ReportPropertyChanging("Address", Me._Address)
                Me._Address = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("Address", Me._Address)
            End Set
        End Property
        Private _Address As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property City() As String
            Get
                Return Me._City
            End Get
            Set
                Me.ReportPropertyChanging("City", Me._City)
                Me._City = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("City", Me._City)
            End Set
        End Property
        Private _City As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property Region() As String
            Get
                Return Me._Region
            End Get
            Set
                Me.ReportPropertyChanging("Region", Me._Region)
                Me._Region = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("Region", Me._Region)
            End Set
        End Property
        Private _Region As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property PostalCode() As String
            Get
                Return Me._PostalCode
            End Get
            Set
                Me.ReportPropertyChanging("PostalCode", Me._PostalCode)
                Me._PostalCode = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("PostalCode", Me._PostalCode)
            End Set
        End Property
        Private _PostalCode As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property Country() As String
            Get
                Return Me._Country
            End Get
            Set
                Me.ReportPropertyChanging("Country", Me._Country)
                Me._Country = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("Country", Me._Country)
            End Set
        End Property
        Private _Country As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property HomePhone() As String
            Get
                Return Me._HomePhone
            End Get
            Set
                Me.ReportPropertyChanging("HomePhone", Me._HomePhone)
                Me._HomePhone = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("HomePhone", Me._HomePhone)
            End Set
        End Property
        Private _HomePhone As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property Extension() As String
            Get
                Return Me._Extension
            End Get
            Set
                Me.ReportPropertyChanging("Extension", Me._Extension)
                Me._Extension = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("Extension", Me._Extension)
            End Set
        End Property
        Private _Extension As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property PhotoPath() As String
            Get
                Return Me._PhotoPath
            End Get
            Set
                Me.ReportPropertyChanging("PhotoPath", Me._PhotoPath)
                Me._PhotoPath = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("PhotoPath", Me._PhotoPath)
            End Set
        End Property
        Private _PhotoPath As String
        
        ''' <summary>
        ''' LastEditDate and CreationDate behave like the other nullable dates. No member here
        ''' assigns them, so they hold only what callers set.
        ''' </summary>
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property LastEditDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._LastEditDate
            End Get
            Set
                Me.ReportPropertyChanging("LastEditDate", Me._LastEditDate)
                Me._LastEditDate = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("LastEditDate", Me._LastEditDate)
            End Set
        End Property
        Private _LastEditDate As Global.System.Nullable(Of Date)
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property CreationDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._CreationDate
            End Get
            Set
                Me.ReportPropertyChanging("CreationDate", Me._CreationDate)
                Me._CreationDate = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("CreationDate", Me._CreationDate)
            End Set
        End Property
        Private _CreationDate As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' Collection end of FK_Employees_Employees, an association whose two ends both hold
        ''' Employees entities. The target end is named Employees63, and this property returns the
        ''' entities at that end that are related to this one. There is no backing field: each read
        ''' goes through FK_Employees_Employees and this entity's Relationships.
        ''' </summary>
        <XmlIgnoreAttribute(),  _
         RelationshipPropertyAttribute(SchemaName:="NorthwindModel", RelationshipName:="FK_Employees_Employees", TargetEndName:="Employees63")>  _
        Public ReadOnly Property Employees63() As EntityCollection(Of Employees)
            Get
                ' The collection is looked up on every read. Callers change membership through the
                ' returned EntityCollection, since the property is ReadOnly and cannot be
                ' replaced.
                Return FK_Employees_Employees.GetEmployees63Entities(Me)
            End Get
        End Property
        
        ''' <summary>
        ''' Single-valued end of the same self-association, with target end Employees. The getter
        ''' returns the Value of the reference from GetEmployeesReference and the setter assigns it,
        ''' so Employees64 and Employees64Reference reflect one and the same link.
        ''' </summary>
        <XmlIgnoreAttribute(),  _
         RelationshipPropertyAttribute(SchemaName:="NorthwindModel", RelationshipName:="FK_Employees_Employees", TargetEndName:="Employees")>  _
        Public Property Employees64() As Employees
            Get
                Return FK_Employees_Employees.GetEmployees(Me)
            End Get
            Set
                ' Setting the property assigns the reference's Value, so the link changes in the
                ' relationship machinery rather than in any field of this class.
                FK_Employees_Employees.GetEmployeesReference(Me).Value = value
            End Set
        End Property
        
        ''' <summary>
        ''' Exposes the EntityReference itself for callers that need more than its Value. Unlike
        ''' Employees64, it carries no RelationshipPropertyAttribute, and XmlIgnoreAttribute keeps
        ''' it out of XML serialization.
        ''' </summary>
        <XmlIgnoreAttribute()>  _
        Public ReadOnly Property Employees64Reference() As EntityReference(Of Employees)
            Get
                Return FK_Employees_Employees.GetEmployeesReference(Me)
            End Get
        End Property
        
        ''' <summary>
        ''' Collection of Orders related through FK_Orders_Employees, the inverse of
        ''' Orders.Employees. Both are resolved from the shared navigation in FK_Orders_Employees;
        ''' this collection side uses it unreversed.
        ''' </summary>
        <XmlIgnoreAttribute(),  _
         RelationshipPropertyAttribute(SchemaName:="NorthwindModel", RelationshipName:="FK_Orders_Employees", TargetEndName:="Orders")>  _
        Public ReadOnly Property Orders() As EntityCollection(Of Orders)
            Get
                Return FK_Orders_Employees.GetOrdersEntities(Me)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Maps to Order_Details and has two key properties, OrderID and ProductID, so the pair of
    ''' values identifies an entity rather than either one alone. For example, OrderID 10248 with
    ''' ProductID 11 and OrderID 10248 with ProductID 42 are distinct entities. Every property
    ''' except LastEditDate and CreationDate is non-nullable, and all five required ones are
    ''' constructor parameters.
    ''' </summary>
    <EntityTypeAttribute(SchemaName:="NorthwindModel", TypeName:="Order_Details"),  _
     DataContractAttribute()>  _
    Public Class Order_Details
        Inherits Global.System.Data.Objects.DataClasses.Entity
        
        ''' <summary>
        ''' Same exact-type guard as the other entities: DoFinalConstruction runs here only when the
        ''' instance is Order_Details itself.
        ''' </summary>
        Public Sub New()
            If Me.GetType() Is GetType(Order_Details) Then
                Me.DoFinalConstruction()
            End If
        End Sub
        
        '''<summary>
        '''Create a new Order_Details object.
        '''</summary>
        '''<param name="orderID">Initial value of OrderID.</param>
        '''<param name="productID">Initial value of ProductID.</param>
        '''<param name="unitPrice">Initial value of UnitPrice.</param>
        '''<param name="quantity">Initial value of Quantity.</param>
        '''<param name="discount">Initial value of Discount.</param>
        Public Sub New(ByVal orderID As Integer, ByVal productID As Integer, ByVal unitPrice As Decimal, ByVal quantity As Short, ByVal discount As Single)
            ' Each required value goes through its setter. For example, New(10248, 11, 14.0D, 12,
            ' 0.0F) reports and stores OrderID 10248, ProductID 11, UnitPrice 14.0, Quantity 12
            ' and Discount 0 in that order, then reaches finalization. Both key parts are set
            ' first.
            Me.OrderID = orderID
            Me.ProductID = productID
            Me.UnitPrice = unitPrice
            Me.Quantity = quantity
            Me.Discount = discount
            If Me.GetType() Is GetType(Order_Details) Then
                Me.DoFinalConstruction()
            End If
        End Sub
        
        ''' <summary>
        ''' First of the two key properties. An Order_Details key is complete only once ProductID is
        ''' also set.
        ''' </summary>
        <EntityKeyPropertyAttribute(),  _
         NullableAttribute(False),  _
         DataMemberAttribute()>  _
        Public Property OrderID() As Integer
            Get
                Return Me._OrderID
            End Get
            Set
                Me.ReportPropertyChanging("OrderID", Me._OrderID)
                Me._OrderID = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("OrderID", Me._OrderID)
            End Set
        End Property
        Private _OrderID As Integer
        
        <EntityKeyPropertyAttribute(),  _
         NullableAttribute(False),  _
         DataMemberAttribute()>  _
        Public Property ProductID() As Integer
            Get
                Return Me._ProductID
            End Get
            Set
                Me.ReportPropertyChanging("ProductID", Me._ProductID)
                Me._ProductID = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ProductID", Me._ProductID)
            End Set
        End Property
        Private _ProductID As Integer
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(False),  _
         DataMemberAttribute()>  _
        Public Property UnitPrice() As Decimal
            Get
                Return Me._UnitPrice
            End Get
            Set
                Me.ReportPropertyChanging("UnitPrice", Me._UnitPrice)
                ' Decimal values use the SetValidValue overload with two extra numbers, 19 and 4.
                ' Orders.Freight and Products.UnitPrice use the same pair.
                Me._UnitPrice = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, 19, 4)
                Me.ReportPropertyChanged("UnitPrice", Me._UnitPrice)
            End Set
        End Property
        Private _UnitPrice As Decimal
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(False),  _
         DataMemberAttribute()>  _
        Public Property Quantity() As Short
            Get
                Return Me._Quantity
            End Get
            Set
                Me.ReportPropertyChanging("Quantity", Me._Quantity)
                ' Quantity is a Short, so only values from -32768 to 32767 can reach this setter.
                ' Under Option Strict On, a caller holding an Integer needs an explicit
                ' conversion, which throws on overflow.
                Me._Quantity = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("Quantity", Me._Quantity)
            End Set
        End Property
        Private _Quantity As Short
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(False),  _
         DataMemberAttribute()>  _
        Public Property Discount() As Single
            Get
                Return Me._Discount
            End Get
            Set
                Me.ReportPropertyChanging("Discount", Me._Discount)
                ' Discount is a Single and goes through the one-argument overload. This setter
                ' imposes no range of its own.
                Me._Discount = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("Discount", Me._Discount)
            End Set
        End Property
        Private _Discount As Single
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property LastEditDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._LastEditDate
            End Get
            Set
                Me.ReportPropertyChanging("LastEditDate", Me._LastEditDate)
                Me._LastEditDate = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("LastEditDate", Me._LastEditDate)
            End Set
        End Property
        Private _LastEditDate As Global.System.Nullable(Of Date)
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property CreationDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._CreationDate
            End Get
            Set
                Me.ReportPropertyChanging("CreationDate", Me._CreationDate)
                Me._CreationDate = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("CreationDate", Me._CreationDate)
            End Set
        End Property
        Private _CreationDate As Global.System.Nullable(Of Date)
        
    End Class
    
    ''' <summary>
    ''' Maps to Orders, keyed by OrderID, which is its only non-nullable property and therefore its
    ''' only constructor argument. It links to one Customers through FK_Orders_Customers and to one
    ''' Employees through FK_Orders_Employees. Both links are read through the shared helpers, so
    ''' these references and the collections on the other side describe the same associations.
    ''' </summary>
    <EntityTypeAttribute(SchemaName:="NorthwindModel", TypeName:="Orders"),  _
     DataContractAttribute()>  _
    Public Class Orders
        Inherits Global.System.Data.Objects.DataClasses.Entity
        
        Public Sub New()
            If Me.GetType() Is GetType(Orders) Then
                Me.DoFinalConstruction()
            End If
        End Sub
        
        '''<summary>
        '''Create a new Orders object.
        '''</summary>
        '''<param name="orderID">Initial value of OrderID.</param>
        Public Sub New(ByVal orderID As Integer)
            ' Me.OrderID is needed because the parameter hides the property in case-insensitive
            ' Visual Basic. The value goes through the reporting setter before
            ' DoFinalConstruction.
            Me.OrderID = orderID
            If Me.GetType() Is GetType(Orders) Then
                Me.DoFinalConstruction()
            End If
        End Sub
        
        <EntityKeyPropertyAttribute(),  _
         DataMemberAttribute(),  _
         NullableAttribute(False)>  _
        Public Property OrderID() As Integer
            Get
                Return Me._OrderID
            End Get
            Set
                Me.ReportPropertyChanging("OrderID", Me._OrderID)
                Me._OrderID = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("OrderID", Me._OrderID)
            End Set
        End Property
        Private _OrderID As Integer
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property OrderDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._OrderDate
            End Get
            Set
                Me.ReportPropertyChanging("OrderDate", Me._OrderDate)
                ' OrderDate, RequiredDate and ShippedDate are independent nullable values. Each is
                ' set on its own, and no setter compares one with another.
                Me._OrderDate = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("OrderDate", Me._OrderDate)
            End Set
        End Property
        Private _OrderDate As Global.System.Nullable(Of Date)
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property RequiredDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._RequiredDate
            End Get
            Set
                Me.ReportPropertyChanging("RequiredDate", Me._RequiredDate)
                Me._RequiredDate = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("RequiredDate", Me._RequiredDate)
            End Set
        End Property
        Private _RequiredDate As Global.System.Nullable(Of Date)
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property ShippedDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._ShippedDate
            End Get
            Set
                Me.ReportPropertyChanging("ShippedDate", Me._ShippedDate)
                Me._ShippedDate = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("ShippedDate", Me._ShippedDate)
            End Set
        End Property
        Private _ShippedDate As Global.System.Nullable(Of Date)
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property ShipVia() As Global.System.Nullable(Of Integer)
            Get
                Return Me._ShipVia
            End Get
            Set
                Me.ReportPropertyChanging("ShipVia", Me._ShipVia)
                ' ShipVia is a nullable Integer passed through the one-argument overload. It is a
                ' plain value: no navigation property here uses it, so setting it changes no
                ' relationship in these classes.
                Me._ShipVia = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ShipVia", Me._ShipVia)
            End Set
        End Property
        Private _ShipVia As Global.System.Nullable(Of Integer)
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property Freight() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Freight
            End Get
            Set
                Me.ReportPropertyChanging("Freight", Me._Freight)
                ' Freight passes the same 19 and 4 as the other decimal properties. Because it is
                ' called with a Nullable(Of Decimal), the nullable overload is chosen.
                Me._Freight = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, 19, 4)
                Me.ReportPropertyChanged("Freight", Me._Freight)
            End Set
        End Property
        Private _Freight As Global.System.Nullable(Of Decimal)
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property ShipName() As String
            Get
                Return Me._ShipName
            End Get
            Set
                Me.ReportPropertyChanging("ShipName", Me._ShipName)
                ' ShipName through ShipCountry repeat the optional-string form: a True argument in
                ' SetValidValue, matching NullableAttribute(True), and a field that starts as
                ' Nothing.
                Me._ShipName = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("ShipName", Me._ShipName)
            End Set
        End Property
        Private _ShipName As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property ShipAddress() As String
            Get
                Return Me._ShipAddress
            End Get
            Set
                Me.ReportPropertyChanging("ShipAddress", Me._ShipAddress)
                Me._ShipAddress = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("ShipAddress", Me._ShipAddress)
            End Set
        End Property
        Private _ShipAddress As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property ShipCity() As String
            Get
                Return Me._ShipCity
            End Get
            Set
                Me.ReportPropertyChanging("ShipCity", Me._ShipCity)
                Me._ShipCity = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("ShipCity", Me._ShipCity)
            End Set
        End Property
        Private _ShipCity As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property ShipRegion() As String
            Get
                Return Me._ShipRegion
            End Get
            Set
                Me.ReportPropertyChanging("ShipRegion", Me._ShipRegion)
                Me._ShipRegion = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("ShipRegion", Me._ShipRegion)
            End Set
        End Property
        Private _ShipRegion As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property ShipPostalCode() As String
            Get
                Return Me._ShipPostalCode
            End Get
            Set
                Me.ReportPropertyChanging("ShipPostalCode", Me._ShipPostalCode)
                Me._ShipPostalCode = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("ShipPostalCode", Me._ShipPostalCode)
            End Set
        End Property
        Private _ShipPostalCode As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property ShipCountry() As String
            Get
                Return Me._ShipCountry
            End Get
            Set
                Me.ReportPropertyChanging("ShipCountry", Me._ShipCountry)
                Me._ShipCountry = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("ShipCountry", Me._ShipCountry)
            End Set
        End Property
        Private _ShipCountry As String
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property LastEditDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._LastEditDate
            End Get
            Set
                Me.ReportPropertyChanging("LastEditDate", Me._LastEditDate)
                Me._LastEditDate = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("LastEditDate", Me._LastEditDate)
            End Set
        End Property
        Private _LastEditDate As Global.System.Nullable(Of Date)
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property CreationDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._CreationDate
            End Get
            Set
                Me.ReportPropertyChanging("CreationDate", Me._CreationDate)
                Me._CreationDate = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, Global.System.DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("CreationDate", Me._CreationDate)
            End Set
        End Property
        Private _CreationDate As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' Single-valued end of FK_Orders_Customers. Both the getter and the setter go through
        ''' FK_Orders_Customers.GetCustomersReference(Me), so this property and CustomersReference
        ''' share one link. Orders holds no field for the customer.
        ''' </summary>
        <XmlIgnoreAttribute(),  _
         RelationshipPropertyAttribute(SchemaName:="NorthwindModel", RelationshipName:="FK_Orders_Customers", TargetEndName:="Customers")>  _
        Public Property Customers() As Customers
            Get
                Return FK_Orders_Customers.GetCustomers(Me)
            End Get
            Set
                FK_Orders_Customers.GetCustomersReference(Me).Value = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the EntityReference itself for callers who need the reference object and not
        ''' just the related Customers.
        ''' </summary>
        <XmlIgnoreAttribute()>  _
        Public ReadOnly Property CustomersReference() As EntityReference(Of Customers)
            Get
                Return FK_Orders_Customers.GetCustomersReference(Me)
            End Get
        End Property
        
        ''' <summary>
        ''' Single-valued end of FK_Orders_Employees and the counterpart of Employees.Orders. Reads
        ''' and writes both go through the reference returned by GetEmployeesReference.
        ''' </summary>
        <XmlIgnoreAttribute(),  _
         RelationshipPropertyAttribute(SchemaName:="NorthwindModel", RelationshipName:="FK_Orders_Employees", TargetEndName:="Employees")>  _
        Public Property Employees() As Employees
            Get
                Return FK_Orders_Employees.GetEmployees(Me)
            End Get
            Set
                ' Assigning an Employees here changes the link held by the reference.
                ' Employees.Orders navigates that same link from the other side.
                FK_Orders_Employees.GetEmployeesReference(Me).Value = value
            End Set
        End Property
        
        <XmlIgnoreAttribute()>  _
        Public ReadOnly Property EmployeesReference() As EntityReference(Of Employees)
            Get
                Return FK_Orders_Employees.GetEmployeesReference(Me)
            End Get
        End Property
        
    End Class
    
End Namespace

Namespace NorthwindModel

''' <summary>
''' Declared in a second block of the NorthwindModel namespace, so it shares a namespace with
''' Employees and Orders. The Imports of System.Data.Objects.DataClasses let it use the short names
''' Entity, StructuralObject and EntityReference. Maps to Products, keyed by ProductID, with
''' ProductName and Discontinued also required, and links to one Categories and one Suppliers.
''' </summary>
<DataContract(), EntityType(SchemaName:="NorthwindModel", TypeName:="Products")>
Public Class Products
    Inherits Entity

#Region "Constructors"

    ''' <summary>
    ''' Same exact-type guard: DoFinalConstruction is skipped here when a derived type is being
    ''' constructed.
    ''' </summary>
    Public Sub New()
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
        ' The three parameters are the three non-nullable properties. Each is set through Me to
        ' reach the property that the same-named parameter would otherwise hide.
        Me.ProductID = productID
        Me.ProductName = productName
        Me.Discontinued = discontinued
        If Me.GetType() Is GetType(Products) Then
            Me.DoFinalConstruction()
        End If
    End Sub

#End Region

#Region "Primitive Properties"

    ''' <summary>
    ''' Key property. As an Int32 it defaults to 0 on a default-constructed Products.
    ''' </summary>
    <DataMember(), NullableAttribute(False), EntityKeyProperty()> _
    Public Property ProductID() As Global.System.Int32
        Get
            Return _ProductID
        End Get
        Set(ByVal value As Global.System.Int32)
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
            ' Passes False for the nullability argument, matching NullableAttribute(False),
            ' whereas QuantityPerUnit passes True.
            Me._ProductName = StructuralObject.SetValidValue(value, False, 4000, True)
            Me.ReportPropertyChanged("ProductName", Me._ProductName)
        End Set
    End Property
    ''' <summary>
    ''' Initialized to String.Empty so the required name is not Nothing before the first assignment.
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

    <EdmScalarProperty(), DataMember(), NullableAttribute(True)> _
    Public Property UnitPrice() As Global.System.Nullable(Of Global.System.Decimal)
        Get
            Return _UnitPrice
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.Decimal))
            Me.ReportPropertyChanging("UnitPrice", Me._UnitPrice)
            ' Uses the same 19 and 4 as Order_Details.UnitPrice, but here the value is Nullable(Of
            ' Decimal). So a product may have no price, while an order line always holds one.
            Me._UnitPrice = StructuralObject.SetValidValue(value, 19, 4)
            Me.ReportPropertyChanged("UnitPrice", Me._UnitPrice)
        End Set
    End Property
    Private _UnitPrice As Global.System.Nullable(Of Global.System.Decimal)

    <EdmScalarProperty(), NullableAttribute(True), DataMember()> _
    Public Property UnitsInStock() As Global.System.Nullable(Of Global.System.Int16)
        Get
            Return _UnitsInStock
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.Int16))
            Me.ReportPropertyChanging("UnitsInStock", Me._UnitsInStock)
            ' UnitsInStock, UnitsOnOrder and ReorderLevel are nullable Int16 values passed through
            ' the one-argument overload. Nothing here relates them to each other.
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
    ''' Discontinued is a required Boolean and defaults to False on a default-constructed Products.
    ''' The parameterized constructor takes it explicitly.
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
    ''' Single-valued end of FK_Products_Categories. The setter assigns the Value of the reference
    ''' from GetCategoriesReference and the getter reads it back, so Categories and
    ''' CategoriesReference expose one link.
    ''' </summary>
    <RelationshipProperty(SchemaName:="NorthwindModel", RelationshipName:="FK_Products_Categories", TargetEndName:="Categories"), XmlIgnore()> _
    Public Property Categories() As Categories
        Get
            Return FK_Products_Categories.GetCategories(Me)
        End Get
        Set(ByVal value As Categories)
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
    ''' Single-valued end of FK_Products_Suppliers; Suppliers.Products names the other end,
    ''' Products. The getter and setter both use FK_Products_Suppliers.GetSuppliersReference(Me).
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

    ''' <summary>
    ''' Reference object for the supplier link, excluded from XML serialization like every
    ''' navigation member here.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property SuppliersReference() As EntityReference(Of Suppliers)
        Get
            Return FK_Products_Suppliers.GetSuppliersReference(Me)
        End Get
    End Property

#End Region

End Class

''' <summary>
''' Maps to Shippers, keyed by ShipperID, with CompanyName as the only other required property. It
''' declares no navigation properties.
''' </summary>
<DataContract(), EntityType(SchemaName:="NorthwindModel", TypeName:="Shippers")>
Public Class Shippers
    Inherits Entity

#Region "Constructors"

    Public Sub New()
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
        ' Both required values are set through their properties before DoFinalConstruction. Me is
        ' used to reach the properties hidden by the same-named parameters.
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
            ' CompanyName passes False, matching its NullableAttribute(False), and its field
            ' starts as String.Empty.
            Me._CompanyName = StructuralObject.SetValidValue(value, False, 4000, True)
            Me.ReportPropertyChanged("CompanyName", Me._CompanyName)
        End Set
    End Property
    Private _CompanyName As Global.System.String = String.Empty

    <DataMember(), NullableAttribute(True), EdmScalarProperty()> _
    Public Property Phone() As Global.System.String
        Get
            Return _Phone
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("Phone", Me._Phone)
            ' Phone is optional: a True argument and Nothing as the starting value.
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

''' <summary>
''' Maps to Suppliers, keyed by SupplierID. CompanyName is its only other required value, and all
''' contact and address columns are optional strings. Products is the collection end of
''' FK_Products_Suppliers, the other side of Products.Suppliers.
''' </summary>
<DataContract(), EntityType(SchemaName:="NorthwindModel", TypeName:="Suppliers")>
Public Class Suppliers
    Inherits Entity

#Region "Constructors"

    Public Sub New()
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
        ' Same order as the other constructors: required values go through the reporting setters
        ' first, then the exact-type check guards DoFinalConstruction.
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
            ' Required here as in Shippers: a False argument and a String.Empty initial value.
            Me._CompanyName = StructuralObject.SetValidValue(value, False, 4000, True)
            Me.ReportPropertyChanged("CompanyName", Me._CompanyName)
        End Set
    End Property
    Private _CompanyName As Global.System.String = String.Empty

    <DataMember(), EdmScalarProperty(), NullableAttribute(True)> _
    Public Property ContactName() As Global.System.String
        Get
            Return _ContactName
        End Get
        Set(ByVal value As Global.System.String)
            Me.ReportPropertyChanging("ContactName", Me._ContactName)
            ' ContactName through Fax all take the optional-string form, with True as the argument
            ' and Nothing as the initial value.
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
    ''' Read-only collection of the Products whose Suppliers end points at this entity. Since there
    ''' is no setter, links change by adding or removing items on the returned collection.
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
''' Static helper for the self-referencing FK_Employees_Employees association, whose ends Employees
''' and Employees63 both hold Employees entities. The shared navigation runs from Employees to
''' Employees63. GetEmployees63Entities uses it as is to get the collection, while
''' GetEmployeesReference and GetEmployees use its Reverse to get the single related Employees.
''' Employees.Employees63, Employees64 and Employees64Reference are thin wrappers over these
''' methods.
''' </summary>
<Relationship(Kind:=RelationshipKind.Association)> _
Public Class FK_Employees_Employees

    ''' <summary>
    ''' Created once for the type and shared by all calls. It takes the qualified association name,
    ''' the two end names Employees and Employees63, and two delegates, one per direction. Each
    ''' delegate turns an IEntity into its related end.
    ''' </summary>
    Private Shared EmployeesToEmployees63 As New RelationshipNavigation("NorthwindModel.FK_Employees_Employees", "Employees", "Employees63", AddressOf GetRelatedEmployeesReference, AddressOf GetRelatedEmployees63Entities)

    ''' <summary>
    ''' Private and empty, so the class cannot be instantiated from outside. Every member is Shared.
    ''' </summary>
    Private Sub New()
    End Sub

    '''<summary>
    ''' NavigationProperty delegate for navigation from an Employees63 end to the related Employees.
    '''</summary>
    Private Shared Function GetRelatedEmployeesReference(ByVal employees63 As IEntity) As IRelatedEnd
        ' Casts the untyped IEntity to Employees and delegates to GetEmployeesReference. A Nothing
        ' argument passes through CType as Nothing and then raises ArgumentNullException there. An
        ' entity of another type fails the cast with InvalidCastException.
        Return GetEmployeesReference(CType(employees63, Employees))
    End Function
    '''<summary>
    ''' NavigationProperty delegate for navigation from an Employees end to the related Employees63.
    '''</summary>
    Private Shared Function GetRelatedEmployees63Entities(ByVal employees As IEntity) As IRelatedEnd
        ' Same cast-and-delegate form for the collection direction, returning the EntityCollection
        ' as an IRelatedEnd.
        Return GetEmployees63Entities(CType(employees, Employees))
    End Function

    ''' <summary>
    ''' One-to-One or Many-to-One relationship navigation property for getting the related Employees.
    ''' </summary>
    Public Shared Function GetEmployees(ByVal employees63 As Employees) As Employees
        ' Rejects Nothing with an ArgumentNullException naming employees63 before any lookup.
        ' GetEmployeesReference repeats the same check, so a direct call to either method fails
        ' the same way.
        If (employees63 Is Nothing) Then
            Throw New ArgumentNullException("employees63")
        End If
        ' Reads the reference's Value, so this method and Employees.Employees64 return the same
        ' entity.
        Return GetEmployeesReference(employees63).Value
    End Function
    ''' <summary>
    ''' Get the EntityReference for navigating from the Employees63 end to Employees.
    ''' </summary>
    Public Shared Function GetEmployeesReference(ByVal employees63 As Employees) As EntityReference(Of Employees)
        If (employees63 Is Nothing) Then
            Throw New ArgumentNullException("employees63")
        End If
        ' Uses Reverse because the navigation runs from the Employees end to Employees63, and this
        ' call goes the other way. It starts from an entity at the Employees63 end and returns its
        ' one related Employees. The unreversed navigation would name the Employees63 end instead.
        Return employees63.Relationships.GetRelatedReference(Of Employees)(EmployeesToEmployees63.Reverse)
    End Function
    ''' <summary>
    ''' Get the related Employees63 entities from an Employees.
    ''' </summary>
    Public Shared Function GetEmployees63Entities(ByVal employees As Employees) As EntityCollection(Of Employees)
        If (employees Is Nothing) Then
            Throw New ArgumentNullException("employees")
        End If
        ' Uses the navigation as constructed, Employees to Employees63, to get the related
        ' entities at the Employees63 end. For an Employees e, each entity in this collection has
        ' e as the Value of its own GetEmployeesReference.
        Return employees.Relationships.GetRelatedCollection(Of Employees)(EmployeesToEmployees63)
    End Function

End Class

''' <summary>
''' Static helper for FK_Orders_Customers with a shared navigation from the Customers end to the
''' Orders end. It is used unreversed for the Orders collection of a Customers and reversed for the
''' single Customers of an Orders. Orders.Customers and Orders.CustomersReference call into it.
''' </summary>
<Relationship(Kind:=RelationshipKind.Association)> _
Public Class FK_Orders_Customers

    ''' <summary>
    ''' Built once. The end name Customers matches the TargetEndName on Orders.Customers.
    ''' </summary>
    Private Shared CustomersToOrders As New RelationshipNavigation("NorthwindModel.FK_Orders_Customers", "Customers", "Orders", AddressOf GetRelatedCustomersReference, AddressOf GetRelatedOrdersEntities)

    Private Sub New()
    End Sub

    '''<summary>
    ''' NavigationProperty delegate for navigation from an instance of Orders to the related instances of Customers (reversed from the navigation from Customers to Orders).
    '''</summary>
    Private Shared Function GetRelatedCustomersReference(ByVal orders As IEntity) As IRelatedEnd
        ' Casts to Orders before delegating. A Nothing argument reaches GetCustomersReference as
        ' Nothing and is rejected there with ArgumentNullException.
        Return GetCustomersReference(CType(orders, Orders))
    End Function
    '''<summary>
    ''' NavigationProperty delegate for navigation from an instance of Customers to the related instances of Orders.
    '''</summary>
    Private Shared Function GetRelatedOrdersEntities(ByVal customers As IEntity) As IRelatedEnd
        ' Casts to Customers for the collection direction. Any other IEntity type fails with
        ' InvalidCastException.
        Return GetOrdersEntities(CType(customers, Customers))
    End Function

    ''' <summary>
    ''' One-to-One or Many-to-One relationship navigation property for getting the related Customers.
    ''' </summary>
    Public Shared Function GetCustomers(ByVal orders As Orders) As Customers
        If (orders Is Nothing) Then
            Throw New ArgumentNullException("orders")
        End If
        ' Reads the reference's Value, so this returns the same entity as Orders.Customers.
        Return GetCustomersReference(orders).Value
    End Function
    ''' <summary>
    ''' Get the EntityReference for navigating from the Orders to Customers.
    ''' </summary>
    Public Shared Function GetCustomersReference(ByVal orders As Orders) As EntityReference(Of Customers)
        If (orders Is Nothing) Then
            Throw New ArgumentNullException("orders")
        End If
        ' Reverse turns the Customers-to-Orders navigation into Orders-to-Customers, the direction
        ' needed to get the single Customers of this order.
        Return orders.Relationships.GetRelatedReference(Of Customers)(CustomersToOrders.Reverse)
    End Function
    ''' <summary>
    ''' Get the related Orders from a Customers.
    ''' </summary>
    Public Shared Function GetOrdersEntities(ByVal customers As Customers) As EntityCollection(Of Orders)
        If (customers Is Nothing) Then
            Throw New ArgumentNullException("customers")
        End If
        ' Unreversed navigation from a Customers to its many Orders. Each member of the result has
        ' this Customers as the Value of its reversed reference.
        Return customers.Relationships.GetRelatedCollection(Of Orders)(CustomersToOrders)
    End Function

End Class

''' <summary>
''' Same pattern for FK_Orders_Employees: the shared navigation runs from Employees to Orders.
''' Employees.Orders uses it unreversed, while Orders.Employees and Orders.EmployeesReference use it
''' reversed.
''' </summary>
<Relationship(Kind:=RelationshipKind.Association)> _
Public Class FK_Orders_Employees

    ''' <summary>
    ''' The end names Employees and Orders match the TargetEndName values on Orders.Employees and
    ''' Employees.Orders.
    ''' </summary>
    Private Shared EmployeesToOrders As New RelationshipNavigation("NorthwindModel.FK_Orders_Employees", "Employees", "Orders", AddressOf GetRelatedEmployeesReference, AddressOf GetRelatedOrdersEntities)

    Private Sub New()
    End Sub

    '''<summary>
    ''' NavigationProperty delegate for navigation from an instance of Orders to the related instances of Employees (reversed from the navigation from Employees to Orders).
    '''</summary>
    Private Shared Function GetRelatedEmployeesReference(ByVal orders As IEntity) As IRelatedEnd
        ' Casts to Orders, then delegates. The cast throws InvalidCastException for any IEntity
        ' that is not an Orders.
        Return GetEmployeesReference(CType(orders, Orders))
    End Function
    '''<summary>
    ''' NavigationProperty delegate for navigation from an instance of Employees to the related instances of Orders.
    '''</summary>
    Private Shared Function GetRelatedOrdersEntities(ByVal employees As IEntity) As IRelatedEnd
        ' Casts to Employees for the collection direction, then delegates to GetOrdersEntities.
        Return GetOrdersEntities(CType(employees, Employees))
    End Function

    ''' <summary>
    ''' One-to-One or Many-to-One relationship navigation property for getting the related Employees.
    ''' </summary>
    Public Shared Function GetEmployees(ByVal orders As Orders) As Employees
        If (orders Is Nothing) Then
            Throw New ArgumentNullException("orders")
        End If
        ' Returns the Value of the reversed reference, the one Employees this order points at,
        ' which Orders.Employees also returns.
        Return GetEmployeesReference(orders).Value
    End Function
    ''' <summary>
    ''' Get the EntityReference for navigating from the Orders to Employees.
    ''' </summary>
    Public Shared Function GetEmployeesReference(ByVal orders As Orders) As EntityReference(Of Employees)
        If (orders Is Nothing) Then
            Throw New ArgumentNullException("orders")
        End If
        ' Reverse is required because an Orders sits at the Orders end, while the navigation was
        ' built from the Employees end.
        Return orders.Relationships.GetRelatedReference(Of Employees)(EmployeesToOrders.Reverse)
    End Function
    ''' <summary>
    ''' Get the related Orders from an Employees.
    ''' </summary>
    Public Shared Function GetOrdersEntities(ByVal employees As Employees) As EntityCollection(Of Orders)
        If (employees Is Nothing) Then
            Throw New ArgumentNullException("employees")
        End If
        ' Unreversed navigation from an Employees to its Orders. Employees.Orders returns this
        ' collection.
        Return employees.Relationships.GetRelatedCollection(Of Orders)(EmployeesToOrders)
    End Function

End Class

''' <summary>
''' Same pattern for FK_Products_Categories: a shared navigation from Categories to Products. It is
''' reversed for Products.Categories and Products.CategoriesReference, and unreversed for the
''' Products of a Categories.
''' </summary>
<Relationship(Kind:=RelationshipKind.Association)> _
Public Class FK_Products_Categories

    ''' <summary>
    ''' The end name Categories matches the TargetEndName on Products.Categories.
    ''' </summary>
    Private Shared CategoriesToProducts As New RelationshipNavigation("NorthwindModel.FK_Products_Categories", "Categories", "Products", AddressOf GetRelatedCategoriesReference, AddressOf GetRelatedProductsEntities)

    Private Sub New()
    End Sub

    '''<summary>
    ''' NavigationProperty delegate for navigation from an instance of Products to the related instances of Categories (reversed from the navigation from Categories to Products).
    '''</summary>
    Private Shared Function GetRelatedCategoriesReference(ByVal products As IEntity) As IRelatedEnd
        ' Casts to Products, then delegates. Nothing passes the cast and is rejected by
        ' GetCategoriesReference.
        Return GetCategoriesReference(CType(products, Products))
    End Function
    '''<summary>
    ''' NavigationProperty delegate for navigation from an instance of Categories to the related instances of Products.
    '''</summary>
    Private Shared Function GetRelatedProductsEntities(ByVal categories As IEntity) As IRelatedEnd
        ' Casts to Categories for the collection direction.
        Return GetProductsEntities(CType(categories, Categories))
    End Function

    ''' <summary>
    ''' One-to-One or Many-to-One relationship navigation property for getting the related Categories.
    ''' </summary>
    Public Shared Function GetCategories(ByVal products As Products) As Categories
        If (products Is Nothing) Then
            Throw New ArgumentNullException("products")
        End If
        ' Reads Value from the reversed reference, the same link that Products.Categories gets and
        ' sets.
        Return GetCategoriesReference(products).Value
    End Function
    ''' <summary>
    ''' Get the EntityReference for navigating from the Products to Categories.
    ''' </summary>
    Public Shared Function GetCategoriesReference(ByVal products As Products) As EntityReference(Of Categories)
        If (products Is Nothing) Then
            Throw New ArgumentNullException("products")
        End If
        ' Reverse is needed because the call starts at the Products end of a navigation built from
        ' the Categories end.
        Return products.Relationships.GetRelatedReference(Of Categories)(CategoriesToProducts.Reverse)
    End Function
    ''' <summary>
    ''' Get the related Products from a Categories.
    ''' </summary>
    Public Shared Function GetProductsEntities(ByVal categories As Categories) As EntityCollection(Of Products)
        If (categories Is Nothing) Then
            Throw New ArgumentNullException("categories")
        End If
        ' Unreversed navigation from a Categories to its Products, returned as a typed
        ' EntityCollection(Of Products) after Nothing has been rejected.
        Return categories.Relationships.GetRelatedCollection(Of Products)(CategoriesToProducts)
    End Function

End Class

#End Region

End Namespace
