Imports System.ComponentModel
Imports System.Data.Linq


<Global.System.Data.Linq.TableAttribute(Name:="dbo.Orders")>  _
Public Class Order_
	Implements System.Data.Linq.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _OrderID As Integer
	
	Private _CustomerID As String
	
	Private _EmployeeID As Integer
	
	Private _OrderDate As Date
	
	Private _RequiredDate As System.Nullable(Of Date)
	
	Private _ShippedDate As System.Nullable(Of Date)
	
	Private _ShipVia As Integer
	
	Private _Freight As System.Nullable(Of Decimal)
	
	Private _ShipName As String
	
	Private _ShipAddress As String
	
	Private _ShipCity As String
	
	Private _ShipRegion As String
	
	Private _ShipPostalCode As String
	
	Private _ShipCountry As String
	
	Private _TimeStamp As Byte()
	
	Private _Order_Details As EntitySet(Of Order_Detail)
	
	Private _Shipper As EntityRef(Of Shipper)
	
	Private _Employee As EntityRef(Of Employee)
	
	Private _Customer As EntityRef(Of Customer)
	
	<DebuggerNonUserCode()>  _
	Public Sub New()
		MyBase.New
		Me._OrderID = 0
		Me._TimeStamp = Nothing
		Me._Order_Details = New EntitySet(Of Order_Detail)(AddressOf Me.Attach_Order_Details, AddressOf Me.Detach_Order_Details)
		Me._Shipper = New EntityRef(Of Shipper)()
		Me._Employee = New EntityRef(Of Employee)()
		Me._Customer = New EntityRef(Of Customer)()
	End Sub
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_OrderID", Name:="OrderID", DBType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDBGenerated:=true, CanBeNull:=false)>  _
	Public ReadOnly Property OrderID() As Integer
		Get
			Return Me._OrderID
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_CustomerID", Name:="CustomerID", DBType:="NChar(5)", CanBeNull:=false)>  _
	Public Property CustomerID() As String
		Get
			Return Me._CustomerID
		End Get
		Set
			If (Not (Me._CustomerID Is value)) Then
				Me.OnPropertyChanging("CustomerID")
				Me._CustomerID = value
				Me.OnPropertyChanged("CustomerID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_EmployeeID", Name:="EmployeeID", DBType:="Int", CanBeNull:=false)>  _
	Public Property EmployeeID() As Integer
		Get
			Return Me._EmployeeID
		End Get
		Set
			If (Me._EmployeeID.Equals(value)  _
						= false) Then
				Me.OnPropertyChanging("EmployeeID")
				Me._EmployeeID = value
				Me.OnPropertyChanged("EmployeeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_OrderDate", Name:="OrderDate", DBType:="DateTime", CanBeNull:=false)>  _
	Public Property OrderDate() As Date
		Get
			Return Me._OrderDate
		End Get
		Set
			If (Me._OrderDate.Equals(value)  _
						= false) Then
				Me.OnPropertyChanging("OrderDate")
				Me._OrderDate = value
				Me.OnPropertyChanged("OrderDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_RequiredDate", Name:="RequiredDate", DBType:="DateTime")>  _
	Public Property RequiredDate() As System.Nullable(Of Date)
		Get
			Return Me._RequiredDate
		End Get
		Set
			If (Me._RequiredDate.Equals(value)  _
						= false) Then
				Me.OnPropertyChanging("RequiredDate")
				Me._RequiredDate = value
				Me.OnPropertyChanged("RequiredDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ShippedDate", Name:="ShippedDate", DBType:="DateTime")>  _
	Public Property ShippedDate() As System.Nullable(Of Date)
		Get
			Return Me._ShippedDate
		End Get
		Set
			If (Me._ShippedDate.Equals(value)  _
						= false) Then
				Me.OnPropertyChanging("ShippedDate")
				Me._ShippedDate = value
				Me.OnPropertyChanged("ShippedDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ShipVia", Name:="ShipVia", DBType:="Int", CanBeNull:=false)>  _
	Public Property ShipVia() As Integer
		Get
			Return Me._ShipVia
		End Get
		Set
			If (Me._ShipVia.Equals(value)  _
						= false) Then
				Me.OnPropertyChanging("ShipVia")
				Me._ShipVia = value
				Me.OnPropertyChanged("ShipVia")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Freight", Name:="Freight", DBType:="Money")>  _
	Public Property Freight() As System.Nullable(Of Decimal)
		Get
			Return Me._Freight
		End Get
		Set
			If (Me._Freight.Equals(value)  _
						= false) Then
				Me.OnPropertyChanging("Freight")
				Me._Freight = value
				Me.OnPropertyChanged("Freight")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ShipName", Name:="ShipName", DBType:="NVarChar(40)", CanBeNull:=false)>  _
	Public Property ShipName() As String
		Get
			Return Me._ShipName
		End Get
		Set
			If (Not (Me._ShipName Is value)) Then
				Me.OnPropertyChanging("ShipName")
				Me._ShipName = value
				Me.OnPropertyChanged("ShipName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ShipAddress", Name:="ShipAddress", DBType:="NVarChar(60)", CanBeNull:=false)>  _
	Public Property ShipAddress() As String
		Get
			Return Me._ShipAddress
		End Get
		Set
			If (Not (Me._ShipAddress Is value)) Then
				Me.OnPropertyChanging("ShipAddress")
				Me._ShipAddress = value
				Me.OnPropertyChanged("ShipAddress")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ShipCity", Name:="ShipCity", DBType:="NVarChar(15)", CanBeNull:=false)>  _
	Public Property ShipCity() As String
		Get
			Return Me._ShipCity
		End Get
		Set
			If (Not (Me._ShipCity Is value)) Then
				Me.OnPropertyChanging("ShipCity")
				Me._ShipCity = value
				Me.OnPropertyChanged("ShipCity")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ShipRegion", Name:="ShipRegion", DBType:="NVarChar(15)")>  _
	Public Property ShipRegion() As String
		Get
			Return Me._ShipRegion
		End Get
		Set
			If (Not (Me._ShipRegion Is value)) Then
				Me.OnPropertyChanging("ShipRegion")
				Me._ShipRegion = value
				Me.OnPropertyChanged("ShipRegion")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ShipPostalCode", Name:="ShipPostalCode", DBType:="NVarChar(10)")>  _
	Public Property ShipPostalCode() As String
		Get
			Return Me._ShipPostalCode
		End Get
		Set
			If (Not (Me._ShipPostalCode Is value)) Then
				Me.OnPropertyChanging("ShipPostalCode")
				Me._ShipPostalCode = value
				Me.OnPropertyChanged("ShipPostalCode")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ShipCountry", Name:="ShipCountry", DBType:="NVarChar(15)", CanBeNull:=false)>  _
	Public Property ShipCountry() As String
		Get
			Return Me._ShipCountry
		End Get
		Set
			If (Not (Me._ShipCountry Is value)) Then
				Me.OnPropertyChanging("ShipCountry")
				Me._ShipCountry = value
				Me.OnPropertyChanged("ShipCountry")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_TimeStamp", Name:="TimeStamp", DBType:="rowversion NOT NULL", IsDBGenerated:=true, IsVersion:=true, CanBeNull:=false)>  _
	Public ReadOnly Property TimeStamp() As Byte()
		Get
			Return Me._TimeStamp
		End Get
	End Property
	
	<Global.System.Data.Linq.AssociationAttribute(Name:="FK_Order_Details_Orders", Storage:="_Order_Details", OtherKey:="OrderID", ThisKey:="OrderID")>  _
	Public Property Order_Details() As EntitySet(Of Order_Detail)
		Get
			Return Me._Order_Details
		End Get
		Set
			Me._Order_Details.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.AssociationAttribute(Name:="FK_Orders_Shippers", Storage:="_Shipper", OtherKey:="ShipperID", ThisKey:="ShipVia", IsForeignKey:=true)>  _
	Public Property Shipper() As Shipper
		Get
			Return Me._Shipper.Entity
		End Get
		Set
			If (Not (Me._Shipper.Entity Is value)) Then
				Me.OnPropertyChanging("Shipper")
				If (Not (Me._Shipper.Entity) Is Nothing) Then
					Dim previousValue As Shipper = Me._Shipper.Entity
					Me._Shipper.Entity = Nothing
					previousValue.Orders.Remove(Me)
				End If
				Me._Shipper.Entity = value
				If (Not (value) Is Nothing) Then
					value.Orders.Add(Me)
				End If
				Me.OnPropertyChanged("Shipper")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.AssociationAttribute(Name:="FK_Orders_Employees", Storage:="_Employee", OtherKey:="EmployeeID", ThisKey:="EmployeeID", IsForeignKey:=true)>  _
	Public Property Employee() As Employee
		Get
			Return Me._Employee.Entity
		End Get
		Set
			If (Not (Me._Employee.Entity Is value)) Then
				Me.OnPropertyChanging("Employee")
				If (Not (Me._Employee.Entity) Is Nothing) Then
					Dim previousValue As Employee = Me._Employee.Entity
					Me._Employee.Entity = Nothing
					previousValue.Orders.Remove(Me)
				End If
				Me._Employee.Entity = value
				If (Not (value) Is Nothing) Then
					value.Orders.Add(Me)
				End If
				Me.OnPropertyChanged("Employee")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.AssociationAttribute(Name:="FK_Orders_Customers", Storage:="_Customer", OtherKey:="CustomerID", ThisKey:="CustomerID", IsForeignKey:=true)>  _
	Public Property Customer() As Customer
		Get
			Return Me._Customer.Entity
		End Get
		Set
			If (Not (Me._Customer.Entity Is value)) Then
				Me.OnPropertyChanging("Customer")
				If (Not (Me._Customer.Entity) Is Nothing) Then
					Dim previousValue As Customer = Me._Customer.Entity
					Me._Customer.Entity = Nothing
					previousValue.Orders.Remove(Me)
				End If
				Me._Customer.Entity = value
				If (Not (value) Is Nothing) Then
					value.Orders.Add(Me)
				End If
				Me.OnPropertyChanged("Customer")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangedEventHandler Implements System.Data.Linq.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	<DebuggerNonUserCode()>  _
	Protected Sub OnPropertyChanging(ByVal propertyName As String)
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	<DebuggerNonUserCode()>  _
	Protected Sub OnPropertyChanged(ByVal propertyName As String)
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	<DebuggerNonUserCode()>  _
	Private Sub Attach_Order_Details(ByVal entity As Order_Detail)
		Me.OnPropertyChanging(Nothing)
		entity.Order_ = Me
		Me.OnPropertyChanged(Nothing)
	End Sub
	
	<DebuggerNonUserCode()>  _
	Private Sub Detach_Order_Details(ByVal entity As Order_Detail)
		Me.OnPropertyChanging(Nothing)
		entity.Order_ = Nothing
		Me.OnPropertyChanged(Nothing)
	End Sub
End Class

<Global.System.Data.Linq.TableAttribute(Name:="dbo.Shippers")>  _
Public Class Shipper
	Implements System.Data.Linq.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _ShipperID As Integer
	
	Private _CompanyName As String
	
	Private _Phone As String
	
	Private _TimeStamp As Byte()
	
	Private _Orders As EntitySet(Of Order_)
	
	<DebuggerNonUserCode()>  _
	Public Sub New()
		MyBase.New
		Me._ShipperID = 0
		Me._TimeStamp = Nothing
		Me._Orders = New EntitySet(Of Order_)(AddressOf Me.Attach_Orders, AddressOf Me.Detach_Orders)
	End Sub
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ShipperID", Name:="ShipperID", DBType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDBGenerated:=true, CanBeNull:=false)>  _
	Public ReadOnly Property ShipperID() As Integer
		Get
			Return Me._ShipperID
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_CompanyName", Name:="CompanyName", DBType:="NVarChar(40) NOT NULL", CanBeNull:=false)>  _
	Public Property CompanyName() As String
		Get
			Return Me._CompanyName
		End Get
		Set
			If (Not (Me._CompanyName Is value)) Then
				Me.OnPropertyChanging("CompanyName")
				Me._CompanyName = value
				Me.OnPropertyChanged("CompanyName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Phone", Name:="Phone", DBType:="NVarChar(24)")>  _
	Public Property Phone() As String
		Get
			Return Me._Phone
		End Get
		Set
			If (Not (Me._Phone Is value)) Then
				Me.OnPropertyChanging("Phone")
				Me._Phone = value
				Me.OnPropertyChanged("Phone")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_TimeStamp", Name:="TimeStamp", DBType:="rowversion NOT NULL", IsDBGenerated:=true, IsVersion:=true, CanBeNull:=false)>  _
	Public ReadOnly Property TimeStamp() As Byte()
		Get
			Return Me._TimeStamp
		End Get
	End Property
	
	<Global.System.Data.Linq.AssociationAttribute(Name:="FK_Orders_Shippers", Storage:="_Orders", OtherKey:="ShipVia", ThisKey:="ShipperID")>  _
	Public Property Orders() As EntitySet(Of Order_)
		Get
			Return Me._Orders
		End Get
		Set
			Me._Orders.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangedEventHandler Implements System.Data.Linq.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	<DebuggerNonUserCode()>  _
	Protected Sub OnPropertyChanging(ByVal propertyName As String)
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	<DebuggerNonUserCode()>  _
	Protected Sub OnPropertyChanged(ByVal propertyName As String)
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	<DebuggerNonUserCode()>  _
	Private Sub Attach_Orders(ByVal entity As Order_)
		Me.OnPropertyChanging(Nothing)
		entity.Shipper = Me
		Me.OnPropertyChanged(Nothing)
	End Sub
	
	<DebuggerNonUserCode()>  _
	Private Sub Detach_Orders(ByVal entity As Order_)
		Me.OnPropertyChanging(Nothing)
		entity.Shipper = Nothing
		Me.OnPropertyChanged(Nothing)
	End Sub
End Class
