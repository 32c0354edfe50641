Option Strict On
Option Explicit On



Partial Public Class ClientDataContext
	Inherits System.Data.Linq.DataContext
	
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Public Sub New(ByVal connection As String)
		MyBase.New(connection)
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Public Sub New(ByVal connection As System.Data.IDbConnection)
		MyBase.New(connection)
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Public Sub New()
		MyBase.New(My.MySettings.Default._Northwind_sdfConnectionString)
	End Sub
	
	Public ReadOnly Property Customers() As System.Data.Linq.Table(Of Customer)
		Get
			Return Me.GetTable(Of Customer)
		End Get
	End Property
	
	Public ReadOnly Property Orders() As System.Data.Linq.Table(Of Order_)
		Get
			Return Me.GetTable(Of Order_)
		End Get
	End Property
	
	Public ReadOnly Property Order_Details() As System.Data.Linq.Table(Of Order_Detail)
		Get
			Return Me.GetTable(Of Order_Detail)
		End Get
	End Property
End Class

<Global.System.Data.Linq.TableAttribute(Name:="[Customers]")>  _
Partial Public Class Customer
	Implements System.Data.Linq.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _CustomerID As String
	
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
	
	Private _LastEditDate As System.Nullable(Of Date)
	
	Private _CreationDate As System.Nullable(Of Date)
	
	Private _Orders As System.Data.Linq.EntitySet(Of Order_)
	
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Public Sub New()
		MyBase.New
		Me._Orders = New System.Data.Linq.EntitySet(Of Order_)(AddressOf Me.Attach_Orders, AddressOf Me.Detach_Orders)
	End Sub
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_CustomerID", Name:="CustomerID", CanBeNull:=false, IsPrimaryKey:=true)>  _
	Public Property CustomerID() As String
		Get
			Return Me._CustomerID
		End Get
		Set
			If (Object.ReferenceEquals(Me._CustomerID, value) = false) Then
				Me.OnPropertyChanging("CustomerID")
				Me._CustomerID = value
				Me.OnPropertyChanged("CustomerID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_CompanyName", Name:="CompanyName", CanBeNull:=false)>  _
	Public Property CompanyName() As String
		Get
			Return Me._CompanyName
		End Get
		Set
			If (Object.ReferenceEquals(Me._CompanyName, value) = false) Then
				Me.OnPropertyChanging("CompanyName")
				Me._CompanyName = value
				Me.OnPropertyChanged("CompanyName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ContactName", Name:="ContactName")>  _
	Public Property ContactName() As String
		Get
			Return Me._ContactName
		End Get
		Set
			If (Object.ReferenceEquals(Me._ContactName, value) = false) Then
				Me.OnPropertyChanging("ContactName")
				Me._ContactName = value
				Me.OnPropertyChanged("ContactName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ContactTitle", Name:="ContactTitle")>  _
	Public Property ContactTitle() As String
		Get
			Return Me._ContactTitle
		End Get
		Set
			If (Object.ReferenceEquals(Me._ContactTitle, value) = false) Then
				Me.OnPropertyChanging("ContactTitle")
				Me._ContactTitle = value
				Me.OnPropertyChanged("ContactTitle")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Address", Name:="Address")>  _
	Public Property Address() As String
		Get
			Return Me._Address
		End Get
		Set
			If (Object.ReferenceEquals(Me._Address, value) = false) Then
				Me.OnPropertyChanging("Address")
				Me._Address = value
				Me.OnPropertyChanged("Address")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_City", Name:="City")>  _
	Public Property City() As String
		Get
			Return Me._City
		End Get
		Set
			If (Object.ReferenceEquals(Me._City, value) = false) Then
				Me.OnPropertyChanging("City")
				Me._City = value
				Me.OnPropertyChanged("City")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Region", Name:="Region")>  _
	Public Property Region() As String
		Get
			Return Me._Region
		End Get
		Set
			If (Object.ReferenceEquals(Me._Region, value) = false) Then
				Me.OnPropertyChanging("Region")
				Me._Region = value
				Me.OnPropertyChanged("Region")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_PostalCode", Name:="PostalCode")>  _
	Public Property PostalCode() As String
		Get
			Return Me._PostalCode
		End Get
		Set
			If (Object.ReferenceEquals(Me._PostalCode, value) = false) Then
				Me.OnPropertyChanging("PostalCode")
				Me._PostalCode = value
				Me.OnPropertyChanged("PostalCode")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Country", Name:="Country")>  _
	Public Property Country() As String
		Get
			Return Me._Country
		End Get
		Set
			If (Object.ReferenceEquals(Me._Country, value) = false) Then
				Me.OnPropertyChanging("Country")
				Me._Country = value
				Me.OnPropertyChanged("Country")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Phone", Name:="Phone")>  _
	Public Property Phone() As String
		Get
			Return Me._Phone
		End Get
		Set
			If (Object.ReferenceEquals(Me._Phone, value) = false) Then
				Me.OnPropertyChanging("Phone")
				Me._Phone = value
				Me.OnPropertyChanged("Phone")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Fax", Name:="Fax")>  _
	Public Property Fax() As String
		Get
			Return Me._Fax
		End Get
		Set
			If (Object.ReferenceEquals(Me._Fax, value) = false) Then
				Me.OnPropertyChanging("Fax")
				Me._Fax = value
				Me.OnPropertyChanged("Fax")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_LastEditDate", Name:="LastEditDate")>  _
	Public Property LastEditDate() As System.Nullable(Of Date)
		Get
			Return Me._LastEditDate
		End Get
		Set
			If (Me._LastEditDate.Equals(value) = false) Then
				Me.OnPropertyChanging("LastEditDate")
				Me._LastEditDate = value
				Me.OnPropertyChanged("LastEditDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_CreationDate", Name:="CreationDate")>  _
	Public Property CreationDate() As System.Nullable(Of Date)
		Get
			Return Me._CreationDate
		End Get
		Set
			If (Me._CreationDate.Equals(value) = false) Then
				Me.OnPropertyChanging("CreationDate")
				Me._CreationDate = value
				Me.OnPropertyChanged("CreationDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.AssociationAttribute(Name:="FK_Orders_Customers", Storage:="_Orders", OtherKey:="CustomerID", ThisKey:="CustomerID")>  _
	Public Property Orders() As System.Data.Linq.EntitySet(Of Order_)
		Get
			Return Me._Orders
		End Get
		Set
			Me._Orders.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangedEventHandler Implements System.Data.Linq.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Protected Sub OnPropertyChanging(ByVal propertyName As String)
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Protected Sub OnPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Sub Attach_Orders(ByVal entity As Order_)
		Me.OnPropertyChanging(Nothing)
		entity.Customer = Me
		Me.OnPropertyChanged(Nothing)
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Sub Detach_Orders(ByVal entity As Order_)
		Me.OnPropertyChanging(Nothing)
		entity.Customer = Nothing
		Me.OnPropertyChanged(Nothing)
	End Sub
End Class


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="[Orders]")>  _
Public Class Order_
    Implements System.Data.Linq.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private _OrderID As Integer
    
    Private _CustomerID As String
    
    Private _EmployeeID As System.Nullable(Of Integer)
    
    Private _OrderDate As System.Nullable(Of Date)
    
    Private _RequiredDate As System.Nullable(Of Date)
    
    Private _ShippedDate As System.Nullable(Of Date)
    
    Private _ShipVia As System.Nullable(Of Integer)
    
    Private _Freight As System.Nullable(Of Decimal)
    
    Private _ShipName As String
    
    Private _ShipAddress As String
    
    Private _ShipCity As String
    
    Private _ShipRegion As String
    
    Private _ShipPostalCode As String
    
    Private _ShipCountry As String
    
    Private _LastEditDate As System.Nullable(Of Date)
    
    Private _CreationDate As System.Nullable(Of Date)
    
    Private _Order_Details As System.Data.Linq.EntitySet(Of Order_Detail)
    
    Private _Customer As System.Data.Linq.EntityRef(Of Customer)
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me._Order_Details = New System.Data.Linq.EntitySet(Of Order_Detail)(AddressOf Me.Attach_Order_Details, AddressOf Me.Detach_Order_Details)
        Me._Customer = CType(Nothing,System.Data.Linq.EntityRef(Of Customer))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OrderID", Name:="OrderID", IsPrimaryKey:=true, CanBeNull:=false)>  _
    Public Property OrderID() As Integer
        Get
            Return Me._OrderID
        End Get
        Set
            If ((Me._OrderID.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("OrderID")
                Me._OrderID = value
                Me.OnPropertyChanged("OrderID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", Name:="CustomerID")>  _
    Public Property CustomerID() As String
        Get
            Return Me._CustomerID
        End Get
        Set
            If ((Me._CustomerID Is value) = false) Then
                Me.OnPropertyChanging("CustomerID")
                Me._CustomerID = value
                Me.OnPropertyChanged("CustomerID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmployeeID", Name:="EmployeeID")>  _
    Public Property EmployeeID() As System.Nullable(Of Integer)
        Get
            Return Me._EmployeeID
        End Get
        Set
            If ((Me._EmployeeID.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("EmployeeID")
                Me._EmployeeID = value
                Me.OnPropertyChanged("EmployeeID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OrderDate", Name:="OrderDate")>  _
    Public Property OrderDate() As System.Nullable(Of Date)
        Get
            Return Me._OrderDate
        End Get
        Set
            If ((Me._OrderDate.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("OrderDate")
                Me._OrderDate = value
                Me.OnPropertyChanged("OrderDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RequiredDate", Name:="RequiredDate")>  _
    Public Property RequiredDate() As System.Nullable(Of Date)
        Get
            Return Me._RequiredDate
        End Get
        Set
            If ((Me._RequiredDate.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("RequiredDate")
                Me._RequiredDate = value
                Me.OnPropertyChanged("RequiredDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShippedDate", Name:="ShippedDate")>  _
    Public Property ShippedDate() As System.Nullable(Of Date)
        Get
            Return Me._ShippedDate
        End Get
        Set
            If ((Me._ShippedDate.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("ShippedDate")
                Me._ShippedDate = value
                Me.OnPropertyChanged("ShippedDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShipVia", Name:="ShipVia")>  _
    Public Property ShipVia() As System.Nullable(Of Integer)
        Get
            Return Me._ShipVia
        End Get
        Set
            If ((Me._ShipVia.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("ShipVia")
                Me._ShipVia = value
                Me.OnPropertyChanged("ShipVia")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Freight", Name:="Freight")>  _
    Public Property Freight() As System.Nullable(Of Decimal)
        Get
            Return Me._Freight
        End Get
        Set
            If ((Me._Freight.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("Freight")
                Me._Freight = value
                Me.OnPropertyChanged("Freight")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShipName", Name:="ShipName")>  _
    Public Property ShipName() As String
        Get
            Return Me._ShipName
        End Get
        Set
            If ((Me._ShipName Is value) = false) Then
                Me.OnPropertyChanging("ShipName")
                Me._ShipName = value
                Me.OnPropertyChanged("ShipName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShipAddress", Name:="ShipAddress")>  _
    Public Property ShipAddress() As String
        Get
            Return Me._ShipAddress
        End Get
        Set
            If ((Me._ShipAddress Is value) = false) Then
                Me.OnPropertyChanging("ShipAddress")
                Me._ShipAddress = value
                Me.OnPropertyChanged("ShipAddress")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShipCity", Name:="ShipCity")>  _
    Public Property ShipCity() As String
        Get
            Return Me._ShipCity
        End Get
        Set
            If ((Me._ShipCity Is value) = false) Then
                Me.OnPropertyChanging("ShipCity")
                Me._ShipCity = value
                Me.OnPropertyChanged("ShipCity")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShipRegion", Name:="ShipRegion")>  _
    Public Property ShipRegion() As String
        Get
            Return Me._ShipRegion
        End Get
        Set
            If ((Me._ShipRegion Is value) = false) Then
                Me.OnPropertyChanging("ShipRegion")
                Me._ShipRegion = value
                Me.OnPropertyChanged("ShipRegion")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShipPostalCode", Name:="ShipPostalCode")>  _
    Public Property ShipPostalCode() As String
        Get
            Return Me._ShipPostalCode
        End Get
        Set
            If ((Me._ShipPostalCode Is value) = false) Then
                Me.OnPropertyChanging("ShipPostalCode")
                Me._ShipPostalCode = value
                Me.OnPropertyChanged("ShipPostalCode")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShipCountry", Name:="ShipCountry")>  _
    Public Property ShipCountry() As String
        Get
            Return Me._ShipCountry
        End Get
        Set
            If ((Me._ShipCountry Is value) = false) Then
                Me.OnPropertyChanging("ShipCountry")
                Me._ShipCountry = value
                Me.OnPropertyChanged("ShipCountry")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastEditDate", Name:="LastEditDate")>  _
    Public Property LastEditDate() As System.Nullable(Of Date)
        Get
            Return Me._LastEditDate
        End Get
        Set
            If ((Me._LastEditDate.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("LastEditDate")
                Me._LastEditDate = value
                Me.OnPropertyChanged("LastEditDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreationDate", Name:="CreationDate")>  _
    Public Property CreationDate() As System.Nullable(Of Date)
        Get
            Return Me._CreationDate
        End Get
        Set
            If ((Me._CreationDate.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("CreationDate")
                Me._CreationDate = value
                Me.OnPropertyChanged("CreationDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="FK_Order_Details_Orders", Storage:="_Order_Details", OtherKey:="OrderID", ThisKey:="OrderID")>  _
    Public Property Order_Details() As System.Data.Linq.EntitySet(Of Order_Detail)
        Get
            Return Me._Order_Details
        End Get
        Set
            Me._Order_Details.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="FK_Orders_Customers", Storage:="_Customer", OtherKey:="CustomerID", ThisKey:="CustomerID", IsForeignKey:=true)>  _
    Public Property Customer() As Customer
        Get
            Return Me._Customer.Entity
        End Get
        Set
            If ((Me._Customer.Entity Is value)  _
                        = false) Then
                Me.OnPropertyChanging("Customer")
                If (Not (Me._Customer.Entity) Is Nothing) Then
                    Dim previousCustomer As Customer = Me._Customer.Entity
                    Me._Customer.Entity = Nothing
                    previousCustomer.Orders.Remove(Me)
                End If
                Me._Customer.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Orders.Add(Me)
                End If
                Me.OnPropertyChanged("Customer")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangedEventHandler Implements System.Data.Linq.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub OnPropertyChanging(ByVal propertyName As String)
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub OnPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub Attach_Order_Details(ByVal entity As Order_Detail)
        Me.OnPropertyChanging(Nothing)
        entity.Order_ = Me
        Me.OnPropertyChanged(Nothing)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub Detach_Order_Details(ByVal entity As Order_Detail)
        Me.OnPropertyChanging(Nothing)
        entity.Order_ = Nothing
        Me.OnPropertyChanged(Nothing)
    End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="[Order_Details]")>  _
Public Class Order_Detail
    Implements System.Data.Linq.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private _OrderID As Integer
    
    Private _ProductID As Integer
    
    Private _UnitPrice As Decimal
    
    Private _Quantity As Short
    
    Private _Discount As Single
    
    Private _LastEditDate As System.Nullable(Of Date)
    
    Private _CreationDate As System.Nullable(Of Date)
    
    Private _Order_ As System.Data.Linq.EntityRef(Of Order_)
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me._Order_ = CType(Nothing,System.Data.Linq.EntityRef(Of Order_))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OrderID", Name:="OrderID", IsPrimaryKey:=true, CanBeNull:=false)>  _
    Public Property OrderID() As Integer
        Get
            Return Me._OrderID
        End Get
        Set
            If ((Me._OrderID.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("OrderID")
                Me._OrderID = value
                Me.OnPropertyChanged("OrderID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", Name:="ProductID", IsPrimaryKey:=true, CanBeNull:=false)>  _
    Public Property ProductID() As Integer
        Get
            Return Me._ProductID
        End Get
        Set
            If ((Me._ProductID.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("ProductID")
                Me._ProductID = value
                Me.OnPropertyChanged("ProductID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UnitPrice", Name:="UnitPrice", CanBeNull:=false)>  _
    Public Property UnitPrice() As Decimal
        Get
            Return Me._UnitPrice
        End Get
        Set
            If ((Me._UnitPrice.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("UnitPrice")
                Me._UnitPrice = value
                Me.OnPropertyChanged("UnitPrice")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Quantity", Name:="Quantity", CanBeNull:=false)>  _
    Public Property Quantity() As Short
        Get
            Return Me._Quantity
        End Get
        Set
            If ((Me._Quantity.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("Quantity")
                Me._Quantity = value
                Me.OnPropertyChanged("Quantity")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Discount", Name:="Discount", CanBeNull:=false)>  _
    Public Property Discount() As Single
        Get
            Return Me._Discount
        End Get
        Set
            If ((Me._Discount.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("Discount")
                Me._Discount = value
                Me.OnPropertyChanged("Discount")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastEditDate", Name:="LastEditDate")>  _
    Public Property LastEditDate() As System.Nullable(Of Date)
        Get
            Return Me._LastEditDate
        End Get
        Set
            If ((Me._LastEditDate.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("LastEditDate")
                Me._LastEditDate = value
                Me.OnPropertyChanged("LastEditDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreationDate", Name:="CreationDate")>  _
    Public Property CreationDate() As System.Nullable(Of Date)
        Get
            Return Me._CreationDate
        End Get
        Set
            If ((Me._CreationDate.Equals(value) = false)  _
                        AndAlso true) Then
                Me.OnPropertyChanging("CreationDate")
                Me._CreationDate = value
                Me.OnPropertyChanged("CreationDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="FK_Order_Details_Orders", Storage:="_Order_", OtherKey:="OrderID", ThisKey:="OrderID", IsForeignKey:=true)>  _
    Public Property Order_() As Order_
        Get
            Return Me._Order_.Entity
        End Get
        Set
            If ((Me._Order_.Entity Is value)  _
                        = false) Then
                Me.OnPropertyChanging("Order_")
                If (Not (Me._Order_.Entity) Is Nothing) Then
                    Dim previousOrder_ As Order_ = Me._Order_.Entity
                    Me._Order_.Entity = Nothing
                    previousOrder_.Order_Details.Remove(Me)
                End If
                Me._Order_.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Order_Details.Add(Me)
                End If
                Me.OnPropertyChanged("Order_")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangedEventHandler Implements System.Data.Linq.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub OnPropertyChanging(ByVal propertyName As String)
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub OnPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
