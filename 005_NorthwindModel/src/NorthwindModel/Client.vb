Option Strict On
Option Explicit On

Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization


Namespace NorthwindModel
    
    ''' <summary>
    ''' Scalar properties carry DataMember and the navigation properties do not, so data-contract
    ''' serialization sends only column values. XmlIgnore does the same for XML.
    ''' </summary>
    <EntityTypeAttribute(SchemaName:="NorthwindModel", TypeName:="Employees"),  _
     DataContractAttribute()>  _
    Public Class Employees
        Inherits Global.System.Data.Objects.DataClasses.Entity
        
        Public Sub New()
            ' The check passes only when the object is exactly Employees, so DoFinalConstruction
            ' runs once, after this constructor's own work. For a derived type it is skipped here.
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
            ' These go through the property setters, not the fields, so each value is reported and
            ' validated before DoFinalConstruction runs. A value a setter refuses throws out of
            ' the constructor, and the object is never finished.
            Me.EmployeeID = employeeID
            Me.LastName = lastName
            Me.FirstName = firstName
            ' This check comes last so the key and both required names are already set when final
            ' construction runs.
            If Me.GetType() Is GetType(Employees) Then
                Me.DoFinalConstruction()
            End If
        End Sub
        
        ''' <summary>
        ''' EmployeeID is the entity key. It is a non-nullable Integer, so an object built with the
        ''' parameterless constructor holds 0 until a value is assigned.
        ''' </summary>
        <EntityKeyPropertyAttribute(),  _
         DataMemberAttribute(),  _
         NullableAttribute(False)>  _
        Public Property EmployeeID() As Integer
            Get
                Return Me._EmployeeID
            End Get
            Set
                ' The change is reported with the old value before assignment, and the Changed
                ' report with the new value after it. If SetValidValue throws, only the Changing
                ' report has gone out and the field keeps its old value. Every setter in these
                ' classes follows this order, so a new setter should follow it too.
                Me.ReportPropertyChanging("EmployeeID", Me._EmployeeID)
                Me._EmployeeID = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("EmployeeID", Me._EmployeeID)
            End Set
        End Property
        Private _EmployeeID As Integer
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(False),  _
         DataMemberAttribute()>  _
        Public Property LastName() As String
            Get
                Return Me._LastName
            End Get
            Set
                Me.ReportPropertyChanging("LastName", Me._LastName)
                ' The false flag refuses Nothing, matching NullableAttribute(False). The field
                ' starts as String.Empty rather than Nothing, so an object that was never assigned
                ' still holds a value this setter would accept.
                Me._LastName = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false, 4000, true)
                Me.ReportPropertyChanged("LastName", Me._LastName)
            End Set
        End Property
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
                Me._FirstName = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false, 4000, true)
                Me.ReportPropertyChanged("FirstName", Me._FirstName)
            End Set
        End Property
        Private _FirstName As String = String.Empty
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property Title() As String
            Get
                Return Me._Title
            End Get
            Set
                Me.ReportPropertyChanging("Title", Me._Title)
                ' Title passes true, so Nothing is accepted and is also the starting value. The
                ' other arguments match those of the required names.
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
        
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(True),  _
         DataMemberAttribute()>  _
        Public Property BirthDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._BirthDate
            End Get
            Set
                Me.ReportPropertyChanging("BirthDate", Me._BirthDate)
                ' Nothing passes through as allowed. Every date in these classes uses the same
                ' Kind and nullable flag, so stored dates are handled alike.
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
        ''' Nothing in this class fills in LastEditDate or CreationDate. They keep Nothing until a
        ''' caller assigns them.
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
        ''' Employees63 is the many end of the self-relationship FK_Employees_Employees. Each
        ''' employee in it has this object as its single-end link, Employees64. XmlIgnore keeps XML
        ''' serialization from following links that lead back to this object.
        ''' </summary>
        <XmlIgnoreAttribute(),  _
         RelationshipPropertyAttribute(SchemaName:="NorthwindModel", RelationshipName:="FK_Employees_Employees", TargetEndName:="Employees63")>  _
        Public ReadOnly Property Employees63() As EntityCollection(Of Employees)
            Get
                Return FK_Employees_Employees.GetEmployees63Entities(Me)
            End Get
        End Property
        
        ''' <summary>
        ''' Employees64 is the single end named Employees in FK_Employees_Employees. Reading and
        ''' writing both go through the reference that Employees64Reference returns, so assigning
        ''' Nothing clears the link.
        ''' </summary>
        <XmlIgnoreAttribute(),  _
         RelationshipPropertyAttribute(SchemaName:="NorthwindModel", RelationshipName:="FK_Employees_Employees", TargetEndName:="Employees")>  _
        Public Property Employees64() As Employees
            Get
                Return FK_Employees_Employees.GetEmployees(Me)
            End Get
            Set
                FK_Employees_Employees.GetEmployeesReference(Me).Value = value
            End Set
        End Property
        
        ''' <summary>
        ''' This returns the reference object itself, so the link can be inspected or loaded without
        ''' reading Value.
        ''' </summary>
        <XmlIgnoreAttribute()>  _
        Public ReadOnly Property Employees64Reference() As EntityReference(Of Employees)
            Get
                Return FK_Employees_Employees.GetEmployeesReference(Me)
            End Get
        End Property
        
        ''' <summary>
        ''' This is the other end of FK_Orders_Employees. Orders.Employees and
        ''' Orders.EmployeesReference read the same relationship from the order's side.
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
    ''' OrderID and ProductID together form the key, so a pair of values can identify only one line.
    ''' UnitPrice, Quantity and Discount are required, and only the two dates may be Nothing.
    ''' </summary>
    <EntityTypeAttribute(SchemaName:="NorthwindModel", TypeName:="Order_Details"),  _
     DataContractAttribute()>  _
    Public Class Order_Details
        Inherits Global.System.Data.Objects.DataClasses.Entity
        
        Public Sub New()
            ' This uses the same exact-type rule as Employees, so a derived type skips final
            ' construction here.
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
            ' The assignments run through the validating setters in this order. If UnitPrice is
            ' refused, Quantity and Discount are never set, and the exception leaves the
            ' constructor.
            Me.OrderID = orderID
            Me.ProductID = productID
            Me.UnitPrice = unitPrice
            Me.Quantity = quantity
            Me.Discount = discount
            If Me.GetType() Is GetType(Order_Details) Then
                Me.DoFinalConstruction()
            End If
        End Sub
        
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
                ' UnitPrice passes the precision arguments 19 and 4. A value they refuse is not
                ' stored, and the field keeps its old value. Freight passes the same pair
                ' separately, so changing one call does not change the other.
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
                ' No range is checked on Discount. Any Single, including a negative one, is stored
                ' as given.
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
    ''' Only OrderID is required. Every other column accepts Nothing, so New Orders(orderID) alone
    ''' gives an object whose values all pass their setters.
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
            Me.OrderID = orderID
            ' The constructor sets the key through its setter first, then runs final construction
            ' only for an exact Orders instance.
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
                ' ShipVia is a nullable Integer with no range check. Nothing and any Integer are
                ' stored as given.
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
                ' Freight has the same precision arguments as UnitPrice but accepts Nothing, which
                ' skips the check.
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
        ''' Reading and writing go through the same reference that CustomersReference returns.
        ''' Assigning Nothing clears the order's link to a customer.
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
        
        <XmlIgnoreAttribute()>  _
        Public ReadOnly Property CustomersReference() As EntityReference(Of Customers)
            Get
                Return FK_Orders_Customers.GetCustomersReference(Me)
            End Get
        End Property
        
        ''' <summary>
        ''' This is the order's end of FK_Orders_Employees. The same relationship appears as
        ''' Employees.Orders on the other side.
        ''' </summary>
        <XmlIgnoreAttribute(),  _
         RelationshipPropertyAttribute(SchemaName:="NorthwindModel", RelationshipName:="FK_Orders_Employees", TargetEndName:="Employees")>  _
        Public Property Employees() As Employees
            Get
                Return FK_Orders_Employees.GetEmployees(Me)
            End Get
            Set
                FK_Orders_Employees.GetEmployeesReference(Me).Value = value
            End Set
        End Property
        
        ''' <summary>
        ''' This returns the reference object itself, so the link can be inspected or loaded without
        ''' reading Employees.
        ''' </summary>
        <XmlIgnoreAttribute()>  _
        Public ReadOnly Property EmployeesReference() As EntityReference(Of Employees)
            Get
                Return FK_Orders_Employees.GetEmployeesReference(Me)
            End Get
        End Property
        
    End Class
    
End Namespace
