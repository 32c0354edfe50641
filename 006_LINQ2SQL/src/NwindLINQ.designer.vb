Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Provider
Imports System.Reflection

Public Class NwindLINQDataContext
	Inherits System.Data.Linq.DataContext
	
	Public Sub New(ByVal connection As String)
		MyBase.New(connection)
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection)
		MyBase.New(connection)
	End Sub
	
	Public Sub New()
		MyBase.New(Global.LINQ2SQL.My.MySettings.Default.NwindLINQConnectionString)
	End Sub
	
	Public ReadOnly Property Categories() As System.Data.Linq.Table(Of Category)
		Get
			Return Me.GetTable(Of Category)()
		End Get
	End Property
	
	Public ReadOnly Property Products() As System.Data.Linq.Table(Of Product)
		Get
			Return Me.GetTable(Of Product)()
		End Get
	End Property
	
	Public ReadOnly Property Suppliers() As System.Data.Linq.Table(Of Supplier)
		Get
			Return Me.GetTable(Of Supplier)()
		End Get
	End Property
	
	Public ReadOnly Property Order_Details() As System.Data.Linq.Table(Of Order_Detail)
		Get
			Return Me.GetTable(Of Order_Detail)()
		End Get
	End Property
	
	Public ReadOnly Property Orders() As System.Data.Linq.Table(Of Order_)
		Get
			Return Me.GetTable(Of Order_)()
		End Get
	End Property
	
	Public ReadOnly Property Shippers() As System.Data.Linq.Table(Of Shipper)
		Get
			Return Me.GetTable(Of Shipper)()
		End Get
	End Property
	
	Public ReadOnly Property Employees() As System.Data.Linq.Table(Of Employee)
		Get
			Return Me.GetTable(Of Employee)()
		End Get
	End Property
	
	Public ReadOnly Property Customers() As System.Data.Linq.Table(Of Customer)
		Get
			Return Me.GetTable(Of Customer)()
		End Get
	End Property
	
	Private Sub UpdateOrder_Detail(ByVal current As Order_Detail, ByVal original As Order_Detail)
		uspUpdateOrder_Detail(original.ProductID, current.UnitPrice, current.Quantity, current.Discount, original.OrderID, original.TimeStamp)
	End Sub
	
	Private Sub InsertOrder_Detail(ByVal current As Order_Detail)
		uspInsertOrder_Detail(current.OrderID, current.ProductID, current.UnitPrice, current.Quantity, current.Discount)
	End Sub
	
	Private Sub DeleteOrder_Detail(ByVal current As Order_Detail, ByVal original As Order_Detail)
		uspDeleteOrder_Detail(original.OrderID, original.ProductID, original.TimeStamp)
	End Sub
	
	Private Sub UpdateOrder(ByVal current As Order_, ByVal original As Order_)
		uspUpdateOrder(current.CustomerID, current.EmployeeID, current.OrderDate, current.RequiredDate, current.ShippedDate, current.ShipVia, current.Freight, current.ShipName, current.ShipAddress, current.ShipCity, current.ShipRegion, current.ShipPostalCode, current.ShipCountry, original.OrderID, original.TimeStamp)
	End Sub
	
	Private Sub DeleteOrder(ByVal current As Order_, ByVal original As Order_)
		uspDeleteOrder(current.OrderID, current.TimeStamp)
	End Sub
	
	Private Sub InsertOrder(ByVal current As Order_)
		Me.uspInsertOrder(current.CustomerID, current.EmployeeID, current.OrderDate, current.RequiredDate, current.ShippedDate, current.ShipVia, current.Freight, current.ShipName, current.ShipAddress, current.ShipCity, current.ShipRegion, current.ShipPostalCode, current.ShipCountry, current.OrderID)
	End Sub
	
	Private Sub InsertShipper(ByVal current As Shipper)
		uspInsertShipper(current.CompanyName, current.Phone)
	End Sub
	
	Private Sub UpdateShipper(ByVal current As Shipper, ByVal original As Shipper)
		uspUpdateShipper(current.CompanyName, current.Phone, original.ShipperID, original.TimeStamp)
	End Sub
	
	Private Sub DeleteShipper(ByVal current As Shipper, ByVal original As Shipper)
		uspDeleteShipper(current.ShipperID, current.TimeStamp)
	End Sub
	
	<Global.System.Data.Linq.StoredProcedureAttribute(Name:="dbo.uspGetCustomersByCountry")>  _
	Public Function uspGetCustomersByCountry(<Global.System.Data.Linq.ParameterAttribute(Name:="@Country")> ByVal Country As String) As IEnumerable(Of uspGetCustomersByCountry)
		Dim result As IQueryResults(Of uspGetCustomersByCountry) = Me.ExecuteMethodCall(Of uspGetCustomersByCountry)(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), Country)
		Return result
	End Function
	
	<Global.System.Data.Linq.StoredProcedureAttribute(Name:="dbo.uspUpdateShipper")>  _
	Public Function uspUpdateShipper(<Global.System.Data.Linq.ParameterAttribute(Name:="@CompanyName")> ByVal CompanyName As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@Phone")> ByVal Phone As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipperID")> ByVal ShipperID As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@TimeStamp")> ByVal TimeStamp As Byte()) As Integer
		Dim result As IExecuteResults = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), CompanyName, Phone, ShipperID, TimeStamp)
		Return CInt(result.ReturnValue)
	End Function
	
	<Global.System.Data.Linq.StoredProcedureAttribute(Name:="dbo.uspInsertShipper")>  _
	Public Function uspInsertShipper(<Global.System.Data.Linq.ParameterAttribute(Name:="@CompanyName")> ByVal CompanyName As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@Phone")> ByVal Phone As String) As Integer
		Dim result As IExecuteResults = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), CompanyName, Phone)
		Return CInt(result.ReturnValue)
	End Function
	
	<Global.System.Data.Linq.StoredProcedureAttribute(Name:="dbo.uspDeleteShipper")>  _
	Public Function uspDeleteShipper(<Global.System.Data.Linq.ParameterAttribute(Name:="@ShipperID")> ByVal ShipperID As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@TimeStamp")> ByVal TimeStamp As Byte()) As Integer
		Dim result As IExecuteResults = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), ShipperID, TimeStamp)
		Return CInt(result.ReturnValue)
	End Function
	
	<Global.System.Data.Linq.StoredProcedureAttribute(Name:="dbo.uspUpdateCustomer")>  _
	Public Function uspUpdateCustomer(<Global.System.Data.Linq.ParameterAttribute(Name:="@CompanyName")> ByVal CompanyName As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ContactName")> ByVal ContactName As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ContactTitle")> ByVal ContactTitle As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@Address")> ByVal Address As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@City")> ByVal City As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@Region")> ByVal Region As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@PostalCode")> ByVal PostalCode As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@Country")> ByVal Country As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@Phone")> ByVal Phone As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@Fax")> ByVal Fax As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@CustomerID")> ByVal CustomerID As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@TimeStamp")> ByVal TimeStamp As Byte()) As Integer
		Dim result As IExecuteResults = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), CompanyName, ContactName, ContactTitle, Address, City, Region, PostalCode, Country, Phone, Fax, CustomerID, TimeStamp)
		Return CInt(result.ReturnValue)
	End Function
	
	<Global.System.Data.Linq.StoredProcedureAttribute(Name:="dbo.uspInsertCustomer")>  _
	Public Function uspInsertCustomer(<Global.System.Data.Linq.ParameterAttribute(Name:="@CustomerID")> ByVal CustomerID As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@CompanyName")> ByVal CompanyName As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ContactName")> ByVal ContactName As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ContactTitle")> ByVal ContactTitle As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@Address")> ByVal Address As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@City")> ByVal City As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@Region")> ByVal Region As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@PostalCode")> ByVal PostalCode As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@Country")> ByVal Country As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@Phone")> ByVal Phone As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@Fax")> ByVal Fax As String) As Integer
		Dim result As IExecuteResults = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), CustomerID, CompanyName, ContactName, ContactTitle, Address, City, Region, PostalCode, Country, Phone, Fax)
		Return CInt(result.ReturnValue)
	End Function
	
	<Global.System.Data.Linq.StoredProcedureAttribute(Name:="dbo.uspDeleteCustomer")>  _
	Public Function uspDeleteCustomer(<Global.System.Data.Linq.ParameterAttribute(Name:="@CustomerID")> ByVal CustomerID As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@TimeStamp")> ByVal TimeStamp As Byte()) As Integer
		Dim result As IExecuteResults = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), CustomerID, TimeStamp)
		Return CInt(result.ReturnValue)
	End Function
	
	<Global.System.Data.Linq.StoredProcedureAttribute(Name:="dbo.uspUpdateOrder")>  _
	Public Function uspUpdateOrder(<Global.System.Data.Linq.ParameterAttribute(Name:="@CustomerID")> ByVal CustomerID As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@EmployeeID")> ByVal EmployeeID As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@OrderDate")> ByVal OrderDate As System.Nullable(Of Date), <Global.System.Data.Linq.ParameterAttribute(Name:="@RequiredDate")> ByVal RequiredDate As System.Nullable(Of Date), <Global.System.Data.Linq.ParameterAttribute(Name:="@ShippedDate")> ByVal ShippedDate As System.Nullable(Of Date), <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipVia")> ByVal ShipVia As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@Freight")> ByVal Freight As System.Nullable(Of Decimal), <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipName")> ByVal ShipName As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipAddress")> ByVal ShipAddress As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipCity")> ByVal ShipCity As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipRegion")> ByVal ShipRegion As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipPostalCode")> ByVal ShipPostalCode As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipCountry")> ByVal ShipCountry As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@OrderID")> ByVal OrderID As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@TimeStamp")> ByVal TimeStamp As Byte()) As Integer
		Dim result As IExecuteResults = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), CustomerID, EmployeeID, OrderDate, RequiredDate, ShippedDate, ShipVia, Freight, ShipName, ShipAddress, ShipCity, ShipRegion, ShipPostalCode, ShipCountry, OrderID, TimeStamp)
		Return CInt(result.ReturnValue)
	End Function
	
	<Global.System.Data.Linq.StoredProcedureAttribute(Name:="dbo.uspUpdateOrder_Detail")>  _
	Public Function uspUpdateOrder_Detail(<Global.System.Data.Linq.ParameterAttribute(Name:="@ProductID")> ByVal ProductID As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@UnitPrice")> ByVal UnitPrice As System.Nullable(Of Decimal), <Global.System.Data.Linq.ParameterAttribute(Name:="@Quantity")> ByVal Quantity As System.Nullable(Of Short), <Global.System.Data.Linq.ParameterAttribute(Name:="@Discount")> ByVal Discount As System.Nullable(Of Single), <Global.System.Data.Linq.ParameterAttribute(Name:="@OrderID")> ByVal OrderID As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@TimeStamp")> ByVal TimeStamp As Byte()) As Integer
		Dim result As IExecuteResults = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), ProductID, UnitPrice, Quantity, Discount, OrderID, TimeStamp)
		Return CInt(result.ReturnValue)
	End Function
	
	<Global.System.Data.Linq.StoredProcedureAttribute(Name:="dbo.uspDeleteOrder")>  _
	Public Function uspDeleteOrder(<Global.System.Data.Linq.ParameterAttribute(Name:="@OrderID")> ByVal OrderID As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@TimeStamp")> ByVal TimeStamp As Byte()) As Integer
		Dim result As IExecuteResults = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), OrderID, TimeStamp)
		Return CInt(result.ReturnValue)
	End Function
	
	<Global.System.Data.Linq.StoredProcedureAttribute(Name:="dbo.uspDeleteOrder_Detail")>  _
	Public Function uspDeleteOrder_Detail(<Global.System.Data.Linq.ParameterAttribute(Name:="@OrderID")> ByVal OrderID As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@ProductID")> ByVal ProductID As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@TimeStamp")> ByVal TimeStamp As Byte()) As Integer
		Dim result As IExecuteResults = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), OrderID, ProductID, TimeStamp)
		Return CInt(result.ReturnValue)
	End Function
	
	<Global.System.Data.Linq.StoredProcedureAttribute(Name:="dbo.uspInsertOrder_Detail")>  _
	Public Function uspInsertOrder_Detail(<Global.System.Data.Linq.ParameterAttribute(Name:="@OrderID")> ByVal OrderID As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@ProductID")> ByVal ProductID As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@UnitPrice")> ByVal UnitPrice As System.Nullable(Of Decimal), <Global.System.Data.Linq.ParameterAttribute(Name:="@Quantity")> ByVal Quantity As System.Nullable(Of Short), <Global.System.Data.Linq.ParameterAttribute(Name:="@Discount")> ByVal Discount As System.Nullable(Of Single)) As Integer
		Dim result As IExecuteResults = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), OrderID, ProductID, UnitPrice, Quantity, Discount)
		Return CInt(result.ReturnValue)
	End Function
	
	<Global.System.Data.Linq.StoredProcedureAttribute(Name:="dbo.uspInsertOrder")>  _
	Public Function uspInsertOrder(<Global.System.Data.Linq.ParameterAttribute(Name:="@CustomerID")> ByVal CustomerID As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@EmployeeID")> ByVal EmployeeID As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@OrderDate")> ByVal OrderDate As System.Nullable(Of Date), <Global.System.Data.Linq.ParameterAttribute(Name:="@RequiredDate")> ByVal RequiredDate As System.Nullable(Of Date), <Global.System.Data.Linq.ParameterAttribute(Name:="@ShippedDate")> ByVal ShippedDate As System.Nullable(Of Date), <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipVia")> ByVal ShipVia As System.Nullable(Of Integer), <Global.System.Data.Linq.ParameterAttribute(Name:="@Freight")> ByVal Freight As System.Nullable(Of Decimal), <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipName")> ByVal ShipName As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipAddress")> ByVal ShipAddress As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipCity")> ByVal ShipCity As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipRegion")> ByVal ShipRegion As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipPostalCode")> ByVal ShipPostalCode As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@ShipCountry")> ByVal ShipCountry As String, <Global.System.Data.Linq.ParameterAttribute(Name:="@OrderID")> ByRef OrderID As System.Nullable(Of Integer)) As Integer
		Dim result As IExecuteResults = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), CustomerID, EmployeeID, OrderDate, RequiredDate, ShippedDate, ShipVia, Freight, ShipName, ShipAddress, ShipCity, ShipRegion, ShipPostalCode, ShipCountry, OrderID)
		OrderID = CType(result.GetParameterValue(13),System.Nullable(Of Integer))
		Return CInt(result.ReturnValue)
	End Function
End Class

<Global.System.Data.Linq.TableAttribute(Name:="dbo.Categories")>  _
Public Class Category
	Implements System.Data.Linq.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _CategoryID As Integer = 0
	
	Private _CategoryName As String
	
	Private _Description As String
	
	Private _Picture As System.Data.Linq.Link(Of Byte())
	
	Private _TimeStamp As String = Nothing
	
	Private _Products As EntitySet(Of Product)
	
	Public Sub New()
		MyBase.New
		_Products = New EntitySet(Of Product)(AddressOf Me.Attach_Products, AddressOf Me.Detach_Products)
	End Sub
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_CategoryID", Name:="CategoryID", DBType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDBGenerated:=true, CanBeNull:=false)>  _
	Public ReadOnly Property CategoryID() As Integer
		Get
			Return Me._CategoryID
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_CategoryName", Name:="CategoryName", DBType:="NVarChar(15) NOT NULL", CanBeNull:=false)>  _
	Public Property CategoryName() As String
		Get
			Return Me._CategoryName
		End Get
		Set
			If (Object.ReferenceEquals(Me._CategoryName, value) = false) Then
				Me.OnPropertyChanging("CategoryName")
				Me._CategoryName = value
				Me.OnPropertyChanged("CategoryName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Description", Name:="Description", DBType:="NText")>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set
			If (Object.ReferenceEquals(Me._Description, value) = false) Then
				Me.OnPropertyChanging("Description")
				Me._Description = value
				Me.OnPropertyChanged("Description")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Picture", Name:="Picture", DBType:="Image")>  _
	Public Property Picture() As Byte()
		Get
			Return Me._Picture.Value
		End Get
		Set
			If ((Me._Picture.Value Is value)  _
						= false) Then
				Me.OnPropertyChanging("Picture")
				Me._Picture.Value = value
				Me.OnPropertyChanged("Picture")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_TimeStamp", Name:="TimeStamp", DBType:="rowversion NOT NULL", IsDBGenerated:=true, IsVersion:=true, CanBeNull:=false)>  _
	Public ReadOnly Property TimeStamp() As String
		Get
			Return Me._TimeStamp
		End Get
	End Property
	
	<Global.System.Data.Linq.AssociationAttribute(Name:="FK_Products_Categories", Storage:="_Products", OtherKey:="CategoryID", ThisKey:="CategoryID")>  _
	Public Property Products() As EntitySet(Of Product)
		Get
			Return Me._Products
		End Get
		Set
			Me._Products.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangedEventHandler Implements System.Data.Linq.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Sub OnPropertyChanging(ByVal propertyName As String)
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Protected Sub OnPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Private Sub Attach_Products(ByVal entity As Product)
		Me.OnPropertyChanging(Nothing)
		entity.Category = Me
		Me.OnPropertyChanged(Nothing)
	End Sub
	
	Private Sub Detach_Products(ByVal entity As Product)
		Me.OnPropertyChanging(Nothing)
		entity.Category = Nothing
		Me.OnPropertyChanged(Nothing)
	End Sub
End Class
