Imports System.ComponentModel
Imports System.Data.Linq


<Global.System.Data.Linq.TableAttribute(Name:="dbo.Products")>  _
Public Class Product
    Implements Global.System.Data.Linq.INotifyPropertyChanging
    Implements INotifyPropertyChanged
    
    Private _ProductID As Integer
    
    Private _ProductName As String
    
    Private _SupplierID As System.Nullable(Of Integer)
    
    Private _CategoryID As System.Nullable(Of Integer)
    
    Private _QuantityPerUnit As String
    
    Private _UnitPrice As System.Nullable(Of Decimal)
    
    Private _UnitsInStock As System.Nullable(Of Short)
    
    Private _UnitsOnOrder As System.Nullable(Of Short)
    
    Private _ReorderLevel As System.Nullable(Of Short)
    
    Private _Discontinued As Boolean
    
    Private _TimeStamp As Byte()
    
    Private _Order_Details As EntitySet(Of Order_Detail)
    
    Private _Category As EntityRef(Of Category)
    
    Private _Supplier As EntityRef(Of Supplier)
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me._ProductID = CType(0,Integer)
        Me._TimeStamp = Nothing
        Me._Order_Details = New EntitySet(Of Order_Detail)(AddressOf Me.Attach_Order_Details, AddressOf Me.Detach_Order_Details)
        Me._Category = CType(Nothing,EntityRef(Of Category))
        Me._Supplier = CType(Nothing,EntityRef(Of Supplier))
    End Sub
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_ProductID", Name:="ProductID", DBType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDBGenerated:=true, CanBeNull:=false)>  _
    Public ReadOnly Property ProductID() As Integer
        Get
            Return Me._ProductID
        End Get
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_ProductName", Name:="ProductName", DBType:="NVarChar(40) NOT NULL", CanBeNull:=false)>  _
    Public Property ProductName() As String
        Get
            Return Me._ProductName
        End Get
        Set
            If ((Me._ProductName Is value)  _
                        = false) Then
                Me.OnPropertyChanging("ProductName")
                Me._ProductName = value
                Me.OnPropertyChanged("ProductName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_SupplierID", Name:="SupplierID", DBType:="Int")>  _
    Public Property SupplierID() As System.Nullable(Of Integer)
        Get
            Return Me._SupplierID
        End Get
        Set
            If (Me._SupplierID.Equals(value) = false) Then
                Me.OnPropertyChanging("SupplierID")
                Me._SupplierID = value
                Me.OnPropertyChanged("SupplierID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_CategoryID", Name:="CategoryID", DBType:="Int")>  _
    Public Property CategoryID() As System.Nullable(Of Integer)
        Get
            Return Me._CategoryID
        End Get
        Set
            If (Me._CategoryID.Equals(value) = false) Then
                Me.OnPropertyChanging("CategoryID")
                Me._CategoryID = value
                Me.OnPropertyChanged("CategoryID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_QuantityPerUnit", Name:="QuantityPerUnit", DBType:="NVarChar(20)")>  _
    Public Property QuantityPerUnit() As String
        Get
            Return Me._QuantityPerUnit
        End Get
        Set
            If (Me._QuantityPerUnit Is value) = false Then
                Me.OnPropertyChanging("QuantityPerUnit")
                Me._QuantityPerUnit = value
                Me.OnPropertyChanged("QuantityPerUnit")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_UnitPrice", Name:="UnitPrice", DBType:="Money")>  _
    Public Property UnitPrice() As System.Nullable(Of Decimal)
        Get
            Return Me._UnitPrice
        End Get
        Set
            If Me._UnitPrice.Equals(value) = false Then
                Me.OnPropertyChanging("UnitPrice")
                Me._UnitPrice = value
                Me.OnPropertyChanged("UnitPrice")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_UnitsInStock", Name:="UnitsInStock", DBType:="SmallInt")>  _
    Public Property UnitsInStock() As System.Nullable(Of Short)
        Get
            Return Me._UnitsInStock
        End Get
        Set
            If (Me._UnitsInStock.Equals(value) = false) Then
                Me.OnPropertyChanging("UnitsInStock")
                Me._UnitsInStock = value
                Me.OnPropertyChanged("UnitsInStock")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_UnitsOnOrder", Name:="UnitsOnOrder", DBType:="SmallInt")>  _
    Public Property UnitsOnOrder() As System.Nullable(Of Short)
        Get
            Return Me._UnitsOnOrder
        End Get
        Set
            If (Me._UnitsOnOrder.Equals(value) = false) Then
                Me.OnPropertyChanging("UnitsOnOrder")
                Me._UnitsOnOrder = value
                Me.OnPropertyChanged("UnitsOnOrder")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_ReorderLevel", Name:="ReorderLevel", DBType:="SmallInt")>  _
    Public Property ReorderLevel() As System.Nullable(Of Short)
        Get
            Return Me._ReorderLevel
        End Get
        Set
            If (Me._ReorderLevel.Equals(value) = false) Then
                Me.OnPropertyChanging("ReorderLevel")
                Me._ReorderLevel = value
                Me.OnPropertyChanged("ReorderLevel")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_Discontinued", Name:="Discontinued", DBType:="Bit NOT NULL", CanBeNull:=false)>  _
    Public Property Discontinued() As Boolean
        Get
            Return Me._Discontinued
        End Get
        Set
            If (Me._Discontinued.Equals(value) = false) Then
                Me.OnPropertyChanging("Discontinued")
                Me._Discontinued = value
                Me.OnPropertyChanged("Discontinued")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_TimeStamp", Name:="TimeStamp", DBType:="rowversion NOT NULL", IsDBGenerated:=true, CanBeNull:=false)>  _
    Public ReadOnly Property TimeStamp() As Byte()
        Get
            Return Me._TimeStamp
        End Get
    End Property
    
    <Global.System.Data.Linq.AssociationAttribute(Name:="FK_Order_Details_Products", Storage:="_Order_Details", OtherKey:="ProductID", ThisKey:="ProductID")>  _
    Public Property Order_Details() As EntitySet(Of Order_Detail)
        Get
            Return Me._Order_Details
        End Get
        Set
            Me._Order_Details.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.AssociationAttribute(Name:="FK_Products_Categories", Storage:="_Category", OtherKey:="CategoryID", ThisKey:="CategoryID", IsForeignKey:=true)>  _
    Public Property Category() As Category
        Get
            Return Me._Category.Entity
        End Get
        Set
            Dim previousValue As Category = Me._Category.Entity
            If ((previousValue Is value)  _
                        = false) Then
                Me.OnPropertyChanging("Category")
                If (Not (previousValue) Is Nothing) Then
                    Me._Category.Entity = Nothing
                    previousValue.Products.Remove(Me)
                End If
                Me._Category.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Products.Add(Me)
                End If
                Me.OnPropertyChanged("Category")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.AssociationAttribute(Name:="FK_Products_Suppliers", Storage:="_Supplier", OtherKey:="SupplierID", ThisKey:="SupplierID", IsForeignKey:=true)>  _
    Public Property Supplier() As Supplier
        Get
            Return Me._Supplier.Entity
        End Get
        Set
            Dim previousValue As Supplier = Me._Supplier.Entity
            If ((previousValue Is value)  _
                        = false) Then
                Me.OnPropertyChanging("Supplier")
                If (Not (previousValue) Is Nothing) Then
                    Me._Supplier.Entity = Nothing
                    previousValue.Products.Remove(Me)
                End If
                Me._Supplier.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Products.Add(Me)
                End If
                Me.OnPropertyChanged("Supplier")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangedEventHandler Implements Global.System.Data.Linq.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overloads Sub OnPropertyChanging(ByVal propertyName As String)
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overloads Sub OnPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub Attach_Order_Details(ByVal entity As Order_Detail)
        Me.OnPropertyChanging(Nothing)
        entity.Product = Me
        Me.OnPropertyChanged(Nothing)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub Detach_Order_Details(ByVal entity As Order_Detail)
        Me.OnPropertyChanging(Nothing)
        entity.Product = Nothing
        Me.OnPropertyChanged(Nothing)
    End Sub
    
End Class

<Global.System.Data.Linq.TableAttribute(Name:="dbo.Suppliers")>  _
Public Class Supplier
    Implements Global.System.Data.Linq.INotifyPropertyChanging
    Implements INotifyPropertyChanged
    
    Private _SupplierID As Integer
    
    Private _CompanyName As String
    
    Private _ContactName As String
    
    Private _ContactTitle As String
    
    Private _Address As String
    
    Private _City As String
    
    Private _Region As String
    
    Private _PostalCode As String
    
    Private _Country As String
    
    Private _Phone As String
    
    Private _Fax As String
    
    Private _HomePage As String
    
    Private _TimeStamp As Byte()
    
    Private _Products As EntitySet(Of Product)
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me._SupplierID = CType(0,Integer)
        Me._TimeStamp = Nothing
        Me._Products = New EntitySet(Of Product)(AddressOf Me.Attach_Products, AddressOf Me.Detach_Products)
    End Sub
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_SupplierID", Name:="SupplierID", DBType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDBGenerated:=true, CanBeNull:=false)>  _
    Public ReadOnly Property SupplierID() As Integer
        Get
            Return Me._SupplierID
        End Get
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_CompanyName", Name:="CompanyName", DBType:="NVarChar(40) NOT NULL", CanBeNull:=false)>  _
    Public Property CompanyName() As String
        Get
            Return Me._CompanyName
        End Get
        Set
            If ((Me._CompanyName Is value)  _
                        = false) Then
                Me.OnPropertyChanging("CompanyName")
                Me._CompanyName = value
                Me.OnPropertyChanged("CompanyName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_ContactName", Name:="ContactName", DBType:="NVarChar(30)")>  _
    Public Property ContactName() As String
        Get
            Return Me._ContactName
        End Get
        Set
            If (Me._ContactName Is value) = false Then
                Me.OnPropertyChanging("ContactName")
                Me._ContactName = value
                Me.OnPropertyChanged("ContactName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_ContactTitle", Name:="ContactTitle", DBType:="NVarChar(30)")>  _
    Public Property ContactTitle() As String
        Get
            Return Me._ContactTitle
        End Get
        Set
            If (Me._ContactTitle Is value) = false Then
                Me.OnPropertyChanging("ContactTitle")
                Me._ContactTitle = value
                Me.OnPropertyChanged("ContactTitle")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_Address", Name:="Address", DBType:="NVarChar(60)")>  _
    Public Property Address() As String
        Get
            Return Me._Address
        End Get
        Set
            If (Me._Address Is value) = false Then
                Me.OnPropertyChanging("Address")
                Me._Address = value
                Me.OnPropertyChanged("Address")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_City", Name:="City", DBType:="NVarChar(15)")>  _
    Public Property City() As String
        Get
            Return Me._City
        End Get
        Set
            If (Me._City Is value) = false Then
                Me.OnPropertyChanging("City")
                Me._City = value
                Me.OnPropertyChanged("City")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_Region", Name:="Region", DBType:="NVarChar(15)")>  _
    Public Property Region() As String
        Get
            Return Me._Region
        End Get
        Set
            If (Me._Region Is value) = false Then
                Me.OnPropertyChanging("Region")
                Me._Region = value
                Me.OnPropertyChanged("Region")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_PostalCode", Name:="PostalCode", DBType:="NVarChar(10)")>  _
    Public Property PostalCode() As String
        Get
            Return Me._PostalCode
        End Get
        Set
            If (Me._PostalCode Is value) = false Then
                Me.OnPropertyChanging("PostalCode")
                Me._PostalCode = value
                Me.OnPropertyChanged("PostalCode")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_Country", Name:="Country", DBType:="NVarChar(15)")>  _
    Public Property Country() As String
        Get
            Return Me._Country
        End Get
        Set
            If (Me._Country Is value) = false Then
                Me.OnPropertyChanging("Country")
                Me._Country = value
                Me.OnPropertyChanged("Country")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_Phone", Name:="Phone", DBType:="NVarChar(24)")>  _
    Public Property Phone() As String
        Get
            Return Me._Phone
        End Get
        Set
            If (Me._Phone Is value) = false Then
                Me.OnPropertyChanging("Phone")
                Me._Phone = value
                Me.OnPropertyChanged("Phone")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_Fax", Name:="Fax", DBType:="NVarChar(24)")>  _
    Public Property Fax() As String
        Get
            Return Me._Fax
        End Get
        Set
            If (Me._Fax Is value) = false Then
                Me.OnPropertyChanging("Fax")
                Me._Fax = value
                Me.OnPropertyChanged("Fax")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_HomePage", Name:="HomePage", DBType:="NText")>  _
    Public Property HomePage() As String
        Get
            Return Me._HomePage
        End Get
        Set
            If (Me._HomePage Is value) = false Then
                Me.OnPropertyChanging("HomePage")
                Me._HomePage = value
                Me.OnPropertyChanged("HomePage")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_TimeStamp", Name:="TimeStamp", DBType:="rowversion NOT NULL", IsDBGenerated:=true, IsVersion:=true, CanBeNull:=false)>  _
    Public ReadOnly Property TimeStamp() As Byte()
        Get
            Return Me._TimeStamp
        End Get
    End Property
    
    <Global.System.Data.Linq.AssociationAttribute(Name:="FK_Products_Suppliers", Storage:="_Products", OtherKey:="SupplierID", ThisKey:="SupplierID")>  _
    Public Property Products() As EntitySet(Of Product)
        Get
            Return Me._Products
        End Get
        Set
            Me._Products.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangedEventHandler Implements Global.System.Data.Linq.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overloads Sub OnPropertyChanging(ByVal propertyName As String)
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overloads Sub OnPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub Attach_Products(ByVal entity As Product)
        Me.OnPropertyChanging(Nothing)
        entity.Supplier = Me
        Me.OnPropertyChanged(Nothing)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub Detach_Products(ByVal entity As Product)
        Me.OnPropertyChanging(Nothing)
        entity.Supplier = Nothing
        Me.OnPropertyChanged(Nothing)
    End Sub
    
End Class

<Global.System.Data.Linq.TableAttribute(Name:="dbo.[Order Details]")>  _
Public Class Order_Detail
    Implements Global.System.Data.Linq.INotifyPropertyChanging
    Implements INotifyPropertyChanged
    
    Private _OrderID As Integer
    
    Private _ProductID As Integer
    
    Private _UnitPrice As Decimal
    
    Private _Quantity As Short
    
    Private _Discount As Single
    
    Private _TimeStamp As Byte()
    
    Private _Product As EntityRef(Of Product)
    
    Private _Order_ As EntityRef(Of Order_)
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me._TimeStamp = Nothing
        Me._Product = CType(Nothing,EntityRef(Of Product))
        Me._Order_ = CType(Nothing,EntityRef(Of Order_))
    End Sub
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_OrderID", Name:="OrderID", DBType:="Int NOT NULL", IsPrimaryKey:=true, CanBeNull:=false)>  _
    Public Property OrderID() As Integer
        Get
            Return Me._OrderID
        End Get
        Set
            If (Me._OrderID.Equals(value) = false) Then
                Me.OnPropertyChanging("OrderID")
                Me._OrderID = value
                Me.OnPropertyChanged("OrderID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_ProductID", Name:="ProductID", DBType:="Int NOT NULL", IsPrimaryKey:=true, CanBeNull:=false)>  _
    Public Property ProductID() As Integer
        Get
            Return Me._ProductID
        End Get
        Set
            If (Me._ProductID.Equals(value) = false) Then
                Me.OnPropertyChanging("ProductID")
                Me._ProductID = value
                Me.OnPropertyChanged("ProductID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_UnitPrice", Name:="UnitPrice", DBType:="Money NOT NULL", CanBeNull:=false)>  _
    Public Property UnitPrice() As Decimal
        Get
            Return Me._UnitPrice
        End Get
        Set
            If (Me._UnitPrice.Equals(value) = false) Then
                Me.OnPropertyChanging("UnitPrice")
                Me._UnitPrice = value
                Me.OnPropertyChanged("UnitPrice")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_Quantity", Name:="Quantity", DBType:="SmallInt NOT NULL", CanBeNull:=false)>  _
    Public Property Quantity() As Short
        Get
            Return Me._Quantity
        End Get
        Set
            If (Me._Quantity.Equals(value) = false) Then
                Me.OnPropertyChanging("Quantity")
                Me._Quantity = value
                Me.OnPropertyChanged("Quantity")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_Discount", Name:="Discount", DBType:="Real NOT NULL", CanBeNull:=false)>  _
    Public Property Discount() As Single
        Get
            Return Me._Discount
        End Get
        Set
            If (Me._Discount.Equals(value) = false) Then
                Me.OnPropertyChanging("Discount")
                Me._Discount = value
                Me.OnPropertyChanged("Discount")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_TimeStamp", Name:="TimeStamp", DBType:="rowversion NOT NULL", IsDBGenerated:=true, IsVersion:=true, CanBeNull:=false)>  _
    Public ReadOnly Property TimeStamp() As Byte()
        Get
            Return Me._TimeStamp
        End Get
    End Property
    
    <Global.System.Data.Linq.AssociationAttribute(Name:="FK_Order_Details_Products", Storage:="_Product", OtherKey:="ProductID", ThisKey:="ProductID", IsForeignKey:=true)>  _
    Public Property Product() As Product
        Get
            Return Me._Product.Entity
        End Get
        Set
            Dim previousValue As Product = Me._Product.Entity
            If ((previousValue Is value)  _
                        = false) Then
                Me.OnPropertyChanging("Product")
                If (Not (previousValue) Is Nothing) Then
                    Me._Product.Entity = Nothing
                    previousValue.Order_Details.Remove(Me)
                End If
                Me._Product.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Order_Details.Add(Me)
                End If
                Me.OnPropertyChanged("Product")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.AssociationAttribute(Name:="FK_Order_Details_Orders", Storage:="_Order_", OtherKey:="OrderID", ThisKey:="OrderID", IsForeignKey:=true)>  _
    Public Property Order_() As Order_
        Get
            Return Me._Order_.Entity
        End Get
        Set
            Dim previousValue As Order_ = Me._Order_.Entity
            If ((previousValue Is value)  _
                        = false) Then
                Me.OnPropertyChanging("Order_")
                If (Not (previousValue) Is Nothing) Then
                    Me._Order_.Entity = Nothing
                    previousValue.Order_Details.Remove(Me)
                End If
                Me._Order_.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Order_Details.Add(Me)
                End If
                Me.OnPropertyChanged("Order_")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangedEventHandler Implements Global.System.Data.Linq.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overloads Sub OnPropertyChanging(ByVal propertyName As String)
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overloads Sub OnPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
End Class
