' Entity classes for the Categories and Customers sets of the Northwind model, built on Entity and
' tracked through an ObjectContext such as ClientEntities. Every scalar property keeps its value
' in a private field and writes it in three steps: report the change with the old value, pass the
' new value through StructuralObject.SetValidValue, then report the stored result. Constructors
' seed required strings with String.Empty, assign any initial values through the public setters,
' and call DoFinalConstruction only when the object is exactly the declared class. Navigation
' properties fetch related collections from the FK_ relationship helpers and are kept out of
' serialization.
Imports System
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Namespace NorthwindModel
    
    ''' <summary>
    ''' Only members marked DataMemberAttribute take part in data contract serialization, so the
    ''' Products navigation property is left out. EntityTypeAttribute ties the class to the
    ''' Categories type in the NorthwindModel schema.
    ''' </summary>
    <DataContractAttribute(),  _
     EntityTypeAttribute(SchemaName:="NorthwindModel", TypeName:="Categories")>  _
    Public Class Categories
        Inherits Entity
        
        Public Sub New()
            ' The name is seeded before anything else so that it never reads as Nothing, even on
            ' an object made with the parameterless constructor.
            Me._CategoryName = String.Empty
            ' The exact-type check means a class derived from Categories does not trigger
            ' DoFinalConstruction from this constructor; only a plain Categories instance does.
            If (Me.GetType() Is GetType(Categories)) Then
                DirectCast(Me, StructuralObject).DoFinalConstruction()
            End If
        End Sub
        
        '''<summary>
        '''Create a new Categories object.
        '''</summary>
        '''<param name="categoryID">Initial value of the CategoryID property.</param>
        '''<param name="categoryName">Initial value of the CategoryName property.</param>
        Public Sub New(ByVal categoryID As Integer, ByVal categoryName As String)
            Me._CategoryName = String.Empty
            ' The values go through the setters rather than the fields, so they pass through
            ' SetValidValue and change reporting. For example, New Categories(5, "Beverages")
            ' reports CategoryID changing from 0 to 5, then CategoryName changing from
            ' String.Empty to "Beverages", and only then runs DoFinalConstruction.
            Me.CategoryID = categoryID
            Me.CategoryName = categoryName
            If (Me.GetType() Is GetType(Categories)) Then
                DirectCast(Me, StructuralObject).DoFinalConstruction()
            End If
        End Sub
        
        '''<summary>
        '''There are no comments for Property CategoryID in the schema.
        '''</summary>
        <EntityKeyPropertyAttribute(),  _
         NullableAttribute(false),  _
         DataMemberAttribute()>  _
        Public Property CategoryID() As Integer
            Get
                Return Me._CategoryID
            End Get
            Set
                ' The changing report must come before the field is overwritten because it carries
                ' the old value; the changed report after the write carries the value actually
                ' stored.
                Me.ReportPropertyChanging("CategoryID", Me._CategoryID)
                ' The Integer overload of SetValidValue takes no nullability flag, since an
                ' Integer can never be Nothing. EntityKeyPropertyAttribute marks this value as the
                ' entity key.
                Me._CategoryID = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("CategoryID", Me._CategoryID)
            End Set
        End Property
        ''' <summary>
        ''' Holds the key value, which is 0 until a caller assigns one.
        ''' </summary>
        Private _CategoryID As Integer
        
        '''<summary>
        '''There are no comments for Property CategoryName in the schema.
        '''</summary>
        <DataMemberAttribute(),  _
         NullableAttribute(false),  _
         EdmScalarPropertyAttribute()>  _
        Public Property CategoryName() As String
            Get
                Return Me._CategoryName
            End Get
            Set
                Me.ReportPropertyChanging("CategoryName", Me._CategoryName)
                ' The false flag matches NullableAttribute(false) on this property, while the
                ' optional Customers text columns pass true. Keep the flag and the attribute in
                ' step when changing either.
                Me._CategoryName = StructuralObject.SetValidValue(value, false, 4000, true)
                Me.ReportPropertyChanged("CategoryName", Me._CategoryName)
            End Set
        End Property
        ''' <summary>
        ''' Starts as String.Empty under either constructor, not Nothing.
        ''' </summary>
        Private _CategoryName As String
        
        '''<summary>
        '''There are no comments for Property LastEditDate in the schema.
        '''</summary>
        <NullableAttribute(true),  _
         EdmScalarPropertyAttribute(),  _
         DataMemberAttribute()>  _
        Public Property LastEditDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._LastEditDate
            End Get
            Set
                Me.ReportPropertyChanging("LastEditDate", Me._LastEditDate)
                ' The field is Nullable(Of Date), so HasValue stays False until a date is
                ' assigned. Neither constructor sets it.
                Me._LastEditDate = StructuralObject.SetValidValue(value, DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("LastEditDate", Me._LastEditDate)
            End Set
        End Property
        Private _LastEditDate As Global.System.Nullable(Of Date)
        
        '''<summary>
        '''There are no comments for Property CreationDate in the schema.
        '''</summary>
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(true),  _
         DataMemberAttribute()>  _
        Public Property CreationDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._CreationDate
            End Get
            Set
                Me.ReportPropertyChanging("CreationDate", Me._CreationDate)
                ' Nothing in this class fills CreationDate or LastEditDate automatically, so any
                ' creation or edit stamp must be set by the caller.
                Me._CreationDate = StructuralObject.SetValidValue(value, DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("CreationDate", Me._CreationDate)
            End Set
        End Property
        Private _CreationDate As Global.System.Nullable(Of Date)
        
        '''<summary>
        '''There are no comments for Products in the schema.
        '''</summary>
        <RelationshipPropertyAttribute(SchemaName:="NorthwindModel", RelationshipName:="FK_Products_Categories", TargetEndName:="Products"),  _
         XmlIgnoreAttribute()>  _
        Public ReadOnly Property Products() As EntityCollection(Of Products)
            Get
                ' There is no backing field. Every read asks FK_Products_Categories for the
                ' collection tied to this category, passing Me as the owning end.
                Return FK_Products_Categories.GetProductsEntities(Me)
            End Get
        End Property
        
    End Class

    ''' <summary>
    ''' This class has the same structure as Categories but is keyed by a string CustomerID. Its
    ''' Orders navigation property is excluded from serialization in the same way.
    ''' </summary>
    <DataContractAttribute(),  _
     EntityTypeAttribute(SchemaName:="NorthwindModel", TypeName:="Customers")>  _
    Public Class Customers
        Inherits Entity
        
        Public Sub New()
            ' Both required strings, the key and the company name, are seeded so that a fresh
            ' Customers reads String.Empty rather than Nothing for them.
            Me._CustomerID = String.Empty
            Me._CompanyName = String.Empty
            If (Me.GetType() Is GetType(Customers)) Then
                DirectCast(Me, StructuralObject).DoFinalConstruction()
            End If
        End Sub
        
        '''<summary>
        '''Create a new Customers object.
        '''</summary>
        '''<param name="customerID">Initial value of the CustomerID property.</param>
        '''<param name="companyName">Initial value of the CompanyName property.</param>
        Public Sub New(ByVal customerID As String, ByVal companyName As String)
            Me._CustomerID = String.Empty
            Me._CompanyName = String.Empty
            ' The key is set first, then the name, both through the setters. For example, New
            ' Customers("C1", "Name1") reports CustomerID changing from String.Empty to "C1"
            ' before CompanyName is touched.
            Me.CustomerID = customerID
            Me.CompanyName = companyName
            If (Me.GetType() Is GetType(Customers)) Then
                DirectCast(Me, StructuralObject).DoFinalConstruction()
            End If
        End Sub
        
        '''<summary>
        '''There are no comments for Property CustomerID in the schema.
        '''</summary>
        <DataMemberAttribute(),  _
         NullableAttribute(false),  _
         EntityKeyPropertyAttribute()>  _
        Public Property CustomerID() As String
            Get
                Return Me._CustomerID
            End Get
            Set
                Me.ReportPropertyChanging("CustomerID", Me._CustomerID)
                ' Because the key is a string, it goes through the string overload with the false
                ' flag, unlike CategoryID. This is the same call the required CompanyName uses.
                Me._CustomerID = StructuralObject.SetValidValue(value, false, 4000, true)
                Me.ReportPropertyChanged("CustomerID", Me._CustomerID)
            End Set
        End Property
        Private _CustomerID As String
        
        '''<summary>
        '''There are no comments for Property CompanyName in the schema.
        '''</summary>
        <NullableAttribute(false),  _
         EdmScalarPropertyAttribute(),  _
         DataMemberAttribute()>  _
        Public Property CompanyName() As String
            Get
                Return Me._CompanyName
            End Get
            Set
                Me.ReportPropertyChanging("CompanyName", Me._CompanyName)
                Me._CompanyName = StructuralObject.SetValidValue(value, false, 4000, true)
                Me.ReportPropertyChanged("CompanyName", Me._CompanyName)
            End Set
        End Property
        Private _CompanyName As String
        
        '''<summary>
        '''There are no comments for Property ContactName in the schema.
        '''</summary>
        <NullableAttribute(true),  _
         DataMemberAttribute(),  _
         EdmScalarPropertyAttribute()>  _
        Public Property ContactName() As String
            Get
                Return Me._ContactName
            End Get
            Set
                Me.ReportPropertyChanging("ContactName", Me._ContactName)
                ' ContactName is the first optional column, so the flag here is true, matching
                ' NullableAttribute(true). Every remaining text property of Customers passes true
                ' as well.
                Me._ContactName = StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("ContactName", Me._ContactName)
            End Set
        End Property
        Private _ContactName As String
        
        '''<summary>
        '''There are no comments for Property ContactTitle in the schema.
        '''</summary>
        <DataMemberAttribute(),  _
         EdmScalarPropertyAttribute(),  _
         NullableAttribute(true)>  _
        Public Property ContactTitle() As String
            Get
                Return Me._ContactTitle
            End Get
            Set
                Me.ReportPropertyChanging("ContactTitle", Me._ContactTitle)
                Me._ContactTitle = StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("ContactTitle", Me._ContactTitle)
            End Set
        End Property
        Private _ContactTitle As String
        
        '''<summary>
        '''There are no comments for Property Address in the schema.
        '''</summary>
        <EdmScalarPropertyAttribute(),  _
         DataMemberAttribute(),  _
         NullableAttribute(true)>  _
        Public Property Address() As String
            Get
                Return Me._Address
            End Get
            Set
                Me.ReportPropertyChanging("Address", Me._Address)
                Me._Address = StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("Address", Me._Address)
            End Set
        End Property
        Private _Address As String
        
        '''<summary>
        '''There are no comments for Property City in the schema.
        '''</summary>
        <DataMemberAttribute(),  _
         EdmScalarPropertyAttribute(),  _
         NullableAttribute(true)>  _
        Public Property City() As String
            Get
                Return Me._City
            End Get
            Set
                Me.ReportPropertyChanging("City", Me._City)
                Me._City = StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("City", Me._City)
            End Set
        End Property
        Private _City As String
        
        '''<summary>
        '''There are no comments for Property Region in the schema.
        '''</summary>
        <DataMemberAttribute(),  _
         EdmScalarPropertyAttribute(),  _
         NullableAttribute(true)>  _
        Public Property Region() As String
            Get
                Return Me._Region
            End Get
            Set
                Me.ReportPropertyChanging("Region", Me._Region)
                Me._Region = StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("Region", Me._Region)
            End Set
        End Property
        Private _Region As String
        
        '''<summary>
        '''There are no comments for Property PostalCode in the schema.
        '''</summary>
        <NullableAttribute(true),  _
         DataMemberAttribute(),  _
         EdmScalarPropertyAttribute()>  _
        Public Property PostalCode() As String
            Get
                Return Me._PostalCode
            End Get
            Set
                Me.ReportPropertyChanging("PostalCode", Me._PostalCode)
                ' Postal codes are held as strings, so leading zeros and letters are kept exactly
                ' as given.
                Me._PostalCode = StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("PostalCode", Me._PostalCode)
            End Set
        End Property
        Private _PostalCode As String
        
        '''<summary>
        '''There are no comments for Property Country in the schema.
        '''</summary>
        <EdmScalarPropertyAttribute(),  _
         NullableAttribute(true),  _
         DataMemberAttribute()>  _
        Public Property Country() As String
            Get
                Return Me._Country
            End Get
            Set
                Me.ReportPropertyChanging("Country", Me._Country)
                Me._Country = StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("Country", Me._Country)
            End Set
        End Property
        Private _Country As String
        
        '''<summary>
        '''There are no comments for Property Phone in the schema.
        '''</summary>
        <DataMemberAttribute(),  _
         NullableAttribute(true),  _
         EdmScalarPropertyAttribute()>  _
        Public Property Phone() As String
            Get
                Return Me._Phone
            End Get
            Set
                Me.ReportPropertyChanging("Phone", Me._Phone)
                Me._Phone = StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("Phone", Me._Phone)
            End Set
        End Property
        Private _Phone As String
        
        '''<summary>
        '''There are no comments for Property Fax in the schema.
        '''</summary>
        <DataMemberAttribute(),  _
         EdmScalarPropertyAttribute(),  _
         NullableAttribute(true)>  _
        Public Property Fax() As String
            Get
                Return Me._Fax
            End Get
            Set
                Me.ReportPropertyChanging("Fax", Me._Fax)
                Me._Fax = StructuralObject.SetValidValue(value, true, 4000, true)
                Me.ReportPropertyChanged("Fax", Me._Fax)
            End Set
        End Property
        Private _Fax As String
        
        '''<summary>
        '''There are no comments for Property LastEditDate in the schema.
        '''</summary>
        <NullableAttribute(true),  _
         EdmScalarPropertyAttribute(),  _
         DataMemberAttribute()>  _
        Public Property LastEditDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._LastEditDate
            End Get
            Set
                Me.ReportPropertyChanging("LastEditDate", Me._LastEditDate)
                ' Customers has the same pair of nullable dates as Categories, with identical
                ' SetValidValue arguments. Changing the date handling in one class does not change
                ' it in the other.
                Me._LastEditDate = StructuralObject.SetValidValue(value, DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("LastEditDate", Me._LastEditDate)
            End Set
        End Property
        Private _LastEditDate As Global.System.Nullable(Of Date)
        
        '''<summary>
        '''There are no comments for Property CreationDate in the schema.
        '''</summary>
        <EdmScalarPropertyAttribute(),  _
         DataMemberAttribute(),  _
         NullableAttribute(true)>  _
        Public Property CreationDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._CreationDate
            End Get
            Set
                Me.ReportPropertyChanging("CreationDate", Me._CreationDate)
                Me._CreationDate = StructuralObject.SetValidValue(value, DateTimeKind.Unspecified, true)
                Me.ReportPropertyChanged("CreationDate", Me._CreationDate)
            End Set
        End Property
        Private _CreationDate As Global.System.Nullable(Of Date)
        
        '''<summary>
        '''There are no comments for Orders in the schema.
        '''</summary>
        <XmlIgnoreAttribute(),  _
         RelationshipPropertyAttribute(SchemaName:="NorthwindModel", RelationshipName:="FK_Orders_Customers", TargetEndName:="Orders")>  _
        Public ReadOnly Property Orders() As EntityCollection(Of Orders)
            Get
                ' Each read goes to FK_Orders_Customers with this customer as the owning end, and
                ' nothing is cached in Customers itself.
                Return FK_Orders_Customers.GetOrdersEntities(Me)
            End Get
        End Property
        
    End Class

End Namespace
