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
		MyBase.New(Global.LINQ2SQL.My.MySettings.Default.NorthwindConnectionString)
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
	
	Private _TimeStamp As Byte() = Nothing
	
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
	Public ReadOnly Property TimeStamp() As Byte()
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
    
    <Global.System.Data.Linq.ColumnAttribute(Storage:="_TimeStamp", Name:="TimeStamp", DBType:="rowversion NOT NULL", IsDBGenerated:=true, IsVersion:=true, CanBeNull:=false)>  _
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
<Global.System.Data.Linq.TableAttribute(Name:="dbo.Employees")>  _
Public Class Employee
	Implements System.Data.Linq.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _EmployeeID As Integer = 0
	
	Private _LastName As String
	
	Private _FirstName As String
	
	Private _Title As String
	
	Private _TitleOfCourtesy As String
	
	Private _BirthDate As System.Nullable(Of Date)
	
	Private _HireDate As System.Nullable(Of Date)
	
	Private _Address As String
	
	Private _City As String
	
	Private _Region As String
	
	Private _PostalCode As String
	
	Private _Country As String
	
	Private _HomePhone As String
	
	Private _Extension As String
	
	Private _Photo As System.Data.Linq.Link(Of Byte())
	
	Private _Notes As System.Data.Linq.Link(Of String)
	
	Private _ReportsTo As System.Nullable(Of Integer)
	
	Private _PhotoPath As String
	
	Private _TimeStamp As System.Byte() = Nothing
	
	Private _Orders As System.Data.Linq.EntitySet(Of Order_)
	
	Private _Employees As System.Data.Linq.EntitySet(Of Employee)
	
	Private _Employee As System.Data.Linq.EntityRef(Of Employee)
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Public Sub New()
		MyBase.New
		Me._Orders = New System.Data.Linq.EntitySet(Of Order_)(AddressOf Me.Attach_Orders, AddressOf Me.Detach_Orders)
		Me._Employees = New System.Data.Linq.EntitySet(Of Employee)(AddressOf Me.Attach_Employees, AddressOf Me.Detach_Employees)
		Me._Employee = New System.Data.Linq.EntityRef(Of Employee)()
	End Sub
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_EmployeeID", Name:="EmployeeID", DBType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDBGenerated:=true, CanBeNull:=false)>  _
	Public ReadOnly Property EmployeeID() As Integer
		Get
			Return Me._EmployeeID
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_LastName", Name:="LastName", DBType:="NVarChar(20) NOT NULL", CanBeNull:=false)>  _
	Public Property LastName() As String
		Get
			Return Me._LastName
		End Get
		Set
			If ((Me._LastName Is value) = false) Then
				Me.OnPropertyChanging("LastName")
				Me._LastName = value
				Me.OnPropertyChanged("LastName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_FirstName", Name:="FirstName", DBType:="NVarChar(10) NOT NULL", CanBeNull:=false)>  _
	Public Property FirstName() As String
		Get
			Return Me._FirstName
		End Get
		Set
			If ((Me._FirstName Is value) = false) Then
				Me.OnPropertyChanging("FirstName")
				Me._FirstName = value
				Me.OnPropertyChanged("FirstName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Title", Name:="Title", DBType:="NVarChar(30)")>  _
	Public Property Title() As String
		Get
			Return Me._Title
		End Get
		Set
			If ((Me._Title Is value) = false) Then
				Me.OnPropertyChanging("Title")
				Me._Title = value
				Me.OnPropertyChanged("Title")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_TitleOfCourtesy", Name:="TitleOfCourtesy", DBType:="NVarChar(25)")>  _
	Public Property TitleOfCourtesy() As String
		Get
			Return Me._TitleOfCourtesy
		End Get
		Set
			If ((Me._TitleOfCourtesy Is value) = false) Then
				Me.OnPropertyChanging("TitleOfCourtesy")
				Me._TitleOfCourtesy = value
				Me.OnPropertyChanged("TitleOfCourtesy")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_BirthDate", Name:="BirthDate", DBType:="DateTime")>  _
	Public Property BirthDate() As System.Nullable(Of Date)
		Get
			Return Me._BirthDate
		End Get
		Set
			If (Me._BirthDate.Equals(value) = false) Then
				Me.OnPropertyChanging("BirthDate")
				Me._BirthDate = value
				Me.OnPropertyChanged("BirthDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_HireDate", Name:="HireDate", DBType:="DateTime")>  _
	Public Property HireDate() As System.Nullable(Of Date)
		Get
			Return Me._HireDate
		End Get
		Set
			If (Me._HireDate.Equals(value) = false) Then
				Me.OnPropertyChanging("HireDate")
				Me._HireDate = value
				Me.OnPropertyChanged("HireDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Address", Name:="Address", DBType:="NVarChar(60)")>  _
	Public Property Address() As String
		Get
			Return Me._Address
		End Get
		Set
			If ((Me._Address Is value) = false) Then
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
			If ((Me._City Is value) = false) Then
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
			If ((Me._Region Is value) = false) Then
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
			If ((Me._PostalCode Is value) = false) Then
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
			If ((Me._Country Is value) = false) Then
				Me.OnPropertyChanging("Country")
				Me._Country = value
				Me.OnPropertyChanged("Country")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_HomePhone", Name:="HomePhone", DBType:="NVarChar(24)")>  _
	Public Property HomePhone() As String
		Get
			Return Me._HomePhone
		End Get
		Set
			If ((Me._HomePhone Is value) = false) Then
				Me.OnPropertyChanging("HomePhone")
				Me._HomePhone = value
				Me.OnPropertyChanged("HomePhone")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Extension", Name:="Extension", DBType:="NVarChar(4)")>  _
	Public Property Extension() As String
		Get
			Return Me._Extension
		End Get
		Set
			If ((Me._Extension Is value) = false) Then
				Me.OnPropertyChanging("Extension")
				Me._Extension = value
				Me.OnPropertyChanged("Extension")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Photo", Name:="Photo", DBType:="Image")>  _
	Public Property Photo() As Byte()
		Get
			Return Me._Photo.Value
		End Get
		Set
			If ((Me._Photo.Value Is value) = false) Then
				Me.OnPropertyChanging("Photo")
				Me._Photo.Value = value
				Me.OnPropertyChanged("Photo")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Notes", Name:="Notes", DBType:="NText")>  _
	Public Property Notes() As String
		Get
			Return Me._Notes.Value
		End Get
		Set
			If ((Me._Notes.Value Is value) = false) Then
				Me.OnPropertyChanging("Notes")
				Me._Notes.Value = value
				Me.OnPropertyChanged("Notes")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ReportsTo", Name:="ReportsTo", DBType:="Int")>  _
	Public Property ReportsTo() As System.Nullable(Of Integer)
		Get
			Return Me._ReportsTo
		End Get
		Set
			If (Me._ReportsTo.Equals(value) = false) Then
				Me.OnPropertyChanging("ReportsTo")
				Me._ReportsTo = value
				Me.OnPropertyChanged("ReportsTo")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_PhotoPath", Name:="PhotoPath", DBType:="NVarChar(255)")>  _
	Public Property PhotoPath() As String
		Get
			Return Me._PhotoPath
		End Get
		Set
			If ((Me._PhotoPath Is value) = false) Then
				Me.OnPropertyChanging("PhotoPath")
				Me._PhotoPath = value
				Me.OnPropertyChanged("PhotoPath")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_TimeStamp", Name:="TimeStamp", DBType:="rowversion NOT NULL", IsDBGenerated:=true, CanBeNull:=false)>  _
	Public ReadOnly Property TimeStamp() As Byte()
		Get
			Return Me._TimeStamp
		End Get
	End Property
	
	<Global.System.Data.Linq.AssociationAttribute(Name:="FK_Orders_Employees", Storage:="_Orders", ThisKey:="EmployeeID", OtherKey:="EmployeeID")>  _
	Public Property Orders() As System.Data.Linq.EntitySet(Of Order_)
		Get
			Return Me._Orders
		End Get
		Set
			Me._Orders.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.AssociationAttribute(Name:="FK_Employees_Employees", Storage:="_Employees", ThisKey:="EmployeeID", OtherKey:="ReportsTo")>  _
	Public Property Employees() As System.Data.Linq.EntitySet(Of Employee)
		Get
			Return Me._Employees
		End Get
		Set
			Me._Employees.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.AssociationAttribute(Name:="FK_Employees_Employees", Storage:="_Employee", ThisKey:="ReportsTo", OtherKey:="EmployeeID", IsForeignKey:=true)>  _
	Public Property Employee() As Employee
		Get
			Return Me._Employee.Entity
		End Get
		Set
			If (Object.ReferenceEquals(Me._Employee.Entity, value) = false) Then
				Me.OnPropertyChanging("Employee")
				If ((Me._Employee.Entity Is Nothing)  _
							= false) Then
					Dim previousValue As Employee = Me._Employee.Entity
					Me._Employee.Entity = Nothing
					previousValue.Employees.Remove(Me)
				End If
				Me._Employee.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.Employees.Add(Me)
				End If
				Me.OnPropertyChanged("Employee")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangedEventHandler Implements System.Data.Linq.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Protected Sub OnPropertyChanging(ByVal propertyName As String)
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Protected Sub OnPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Private Sub Attach_Orders(ByVal entity As Order_)
		Me.OnPropertyChanging(Nothing)
		entity.Employee = Me
		Me.OnPropertyChanged(Nothing)
	End Sub
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Private Sub Detach_Orders(ByVal entity As Order_)
		Me.OnPropertyChanging(Nothing)
		entity.Employee = Nothing
		Me.OnPropertyChanged(Nothing)
	End Sub
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Private Sub Attach_Employees(ByVal entity As Employee)
		Me.OnPropertyChanging(Nothing)
		entity.Employee = Me
		Me.OnPropertyChanged(Nothing)
	End Sub
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Private Sub Detach_Employees(ByVal entity As Employee)
		Me.OnPropertyChanging(Nothing)
		entity.Employee = Nothing
		Me.OnPropertyChanged(Nothing)
	End Sub
	
End Class

<Global.System.Data.Linq.TableAttribute(Name:="dbo.Customers")>  _
Public Class Customer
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
	
	Private _TimeStamp As System.Byte() = Nothing
	
	Private _Orders As System.Data.Linq.EntitySet(Of Order_)
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Public Sub New()
		MyBase.New
		Me._Orders = New System.Data.Linq.EntitySet(Of Order_)(AddressOf Me.Attach_Orders, AddressOf Me.Detach_Orders)
	End Sub
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_CustomerID", Name:="CustomerID", DBType:="NChar(5) NOT NULL", IsPrimaryKey:=true, CanBeNull:=false)>  _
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
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_CompanyName", Name:="CompanyName", DBType:="NVarChar(40) NOT NULL", CanBeNull:=false)>  _
	Public Property CompanyName() As String
		Get
			Return Me._CompanyName
		End Get
		Set
			If ((Me._CompanyName Is value) = false) Then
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
			If ((Me._ContactName Is value) = false) Then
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
			If ((Me._ContactTitle Is value) = false) Then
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
			If ((Me._Address Is value) = false) Then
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
			If ((Me._City Is value) = false) Then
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
			If ((Me._Region Is value) = false) Then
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
			If ((Me._PostalCode Is value) = false) Then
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
			If ((Me._Country Is value) = false) Then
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
			If ((Me._Phone Is value) = false) Then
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
			If ((Me._Fax Is value) = false) Then
				Me.OnPropertyChanging("Fax")
				Me._Fax = value
				Me.OnPropertyChanged("Fax")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_TimeStamp", Name:="TimeStamp", DBType:="rowversion NOT NULL", IsDBGenerated:=true, IsVersion:=true, CanBeNull:=false)>  _
	Public ReadOnly Property TimeStamp() As Byte()
		Get
			Return Me._TimeStamp
		End Get
	End Property
	
	<Global.System.Data.Linq.AssociationAttribute(Name:="FK_Orders_Customers", Storage:="_Orders", ThisKey:="CustomerID", OtherKey:="CustomerID")>  _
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
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Protected Sub OnPropertyChanging(ByVal propertyName As String)
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Protected Sub OnPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Private Sub Attach_Orders(ByVal entity As Order_)
		Me.OnPropertyChanging(Nothing)
		entity.Customer = Me
		Me.OnPropertyChanged(Nothing)
	End Sub
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Private Sub Detach_Orders(ByVal entity As Order_)
		Me.OnPropertyChanging(Nothing)
		entity.Customer = Nothing
		Me.OnPropertyChanged(Nothing)
	End Sub
	
End Class

Public Class uspGetCustomersByCountry
	Implements System.Data.Linq.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _CustomerID As String = Nothing
	
	Private _CompanyName As String = Nothing
	
	Private _ContactName As String = Nothing
	
	Private _ContactTitle As String = Nothing
	
	Private _Address As String = Nothing
	
	Private _City As String = Nothing
	
	Private _Region As String = Nothing
	
	Private _PostalCode As String = Nothing
	
	Private _Country As String = Nothing
	
	Private _Phone As String = Nothing
	
	Private _Fax As String = Nothing
	
	Private _TimeStamp As System.Byte() = Nothing
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Public Sub New()
		MyBase.New
	End Sub
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_CustomerID", CanBeNull:=false)>  _
	Public ReadOnly Property CustomerID() As String
		Get
			Return Me._CustomerID
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_CompanyName", CanBeNull:=false)>  _
	Public ReadOnly Property CompanyName() As String
		Get
			Return Me._CompanyName
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ContactName")>  _
	Public ReadOnly Property ContactName() As String
		Get
			Return Me._ContactName
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_ContactTitle")>  _
	Public ReadOnly Property ContactTitle() As String
		Get
			Return Me._ContactTitle
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Address", CanBeNull:=false)>  _
	Public ReadOnly Property Address() As String
		Get
			Return Me._Address
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_City", CanBeNull:=false)>  _
	Public ReadOnly Property City() As String
		Get
			Return Me._City
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Region")>  _
	Public ReadOnly Property Region() As String
		Get
			Return Me._Region
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_PostalCode")>  _
	Public ReadOnly Property PostalCode() As String
		Get
			Return Me._PostalCode
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Country", CanBeNull:=false)>  _
	Public ReadOnly Property Country() As String
		Get
			Return Me._Country
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Phone")>  _
	Public ReadOnly Property Phone() As String
		Get
			Return Me._Phone
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_Fax")>  _
	Public ReadOnly Property Fax() As String
		Get
			Return Me._Fax
		End Get
	End Property
	
	<Global.System.Data.Linq.ColumnAttribute(Storage:="_TimeStamp", CanBeNull:=false)>  _
	Public ReadOnly Property TimeStamp() As Byte()
		Get
			Return Me._TimeStamp
		End Get
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangedEventHandler Implements System.Data.Linq.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Protected Sub OnPropertyChanging(ByVal propertyName As String)
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	<Global.System.Diagnostics.DebuggerNonUserCode()>  _
	Protected Sub OnPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
End Class
