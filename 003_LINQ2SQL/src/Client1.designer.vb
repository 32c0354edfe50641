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
