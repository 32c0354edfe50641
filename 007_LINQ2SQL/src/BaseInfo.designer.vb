Option Strict Off
Option Explicit On

<System.Data.Linq.TableAttribute(Name:="dbo.Categories")>  _
Public Class Category
	Implements System.Data.Linq.INotifyPropertyChanging
	Implements System.ComponentModel.INotifyPropertyChanged
	
	#Region "Private fields for Properties"
	Private _CategoryID As Integer
	
	Private _CategoryName As String
	
	Private _Description As String
	
	Private _Picture As System.Data.Linq.Link(Of Byte())
	
	Private _TimeStamp() As Byte
	
	Private _Products As System.Data.Linq.EntitySet(Of Product)
	#End Region
	
	#Region "Construction"
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Public Sub New()
		MyBase.New
		Me._CategoryID = 0
		Me._TimeStamp = Nothing
		Me._Products = New System.Data.Linq.EntitySet(Of Product)(New System.Action(Of Product)(AddressOf Me.Attach_Products), New System.Action(Of Product)(AddressOf Me.Detach_Products))
	End Sub
	#End Region
	
	#Region "Properties"
	<System.Data.Linq.ColumnAttribute(Storage:="_CategoryID", Name:="CategoryID", DBType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDBGenerated:=true, CanBeNull:=false)>  _
	Public ReadOnly Property CategoryID() As Integer
		Get
			Return Me._CategoryID
		End Get
	End Property
	
	<System.Data.Linq.ColumnAttribute(Storage:="_CategoryName", Name:="CategoryName", DBType:="NVarChar(15) NOT NULL", CanBeNull:=false)>  _
	Public Property CategoryName() As String
		Get
			Return Me._CategoryName
		End Get
		Set
			If ((Me._CategoryName Is value) = false) Then
				Me.OnPropertyChanging("CategoryName")
				Me._CategoryName = value
				Me.OnPropertyChanged("CategoryName")
			End If
		End Set
	End Property
	
	<System.Data.Linq.ColumnAttribute(Storage:="_Description", Name:="Description", DBType:="NText")>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set
			If ((Me._Description Is value) = false) Then
				Me.OnPropertyChanging("Description")
				Me._Description = value
				Me.OnPropertyChanged("Description")
			End If
		End Set
	End Property
	
	<System.Data.Linq.ColumnAttribute(Storage:="_Picture", Name:="Picture", DBType:="Image")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_TimeStamp", Name:="TimeStamp", DBType:="rowversion NOT NULL", IsDBGenerated:=true, IsVersion:=true, CanBeNull:=false)>  _
	Public ReadOnly Property TimeStamp() As Byte()
		Get
			Return Me._TimeStamp
		End Get
	End Property
	
	<System.Data.Linq.AssociationAttribute(Name:="FK_Products_Categories", Storage:="_Products", OtherKey:="CategoryID", ThisKey:="CategoryID")>  _
	Public Property Products() As System.Data.Linq.EntitySet(Of Product)
		Get
			Return Me._Products
		End Get
		Set
			Me._Products.Assign(value)
		End Set
	End Property
	#End Region
	
	#Region "Change-tracking"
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
	#End Region
	
	#Region "Attach/Detach"
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Sub Attach_Products(ByVal entity As Product)
		Me.OnPropertyChanging(Nothing)
		entity.Category = Me
		Me.OnPropertyChanged(Nothing)
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Sub Detach_Products(ByVal entity As Product)
		Me.OnPropertyChanging(Nothing)
		entity.Category = Nothing
		Me.OnPropertyChanged(Nothing)
	End Sub
	#End Region
End Class

<System.Data.Linq.TableAttribute(Name:="dbo.Products")>  _
Public Class Product
	Implements System.Data.Linq.INotifyPropertyChanging
	Implements System.ComponentModel.INotifyPropertyChanged
	
	#Region "Private fields for Properties"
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
	
	Private _TimeStamp() As Byte
	
	Private _Order_Details As System.Data.Linq.EntitySet(Of Order_Detail)
	
	Private _Category As System.Data.Linq.EntityRef(Of Category)
	
	Private _Supplier As System.Data.Linq.EntityRef(Of Supplier)
	#End Region
	
	#Region "Construction"
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Public Sub New()
		MyBase.New
		Me._ProductID = 0
		Me._TimeStamp = Nothing
		Me._Order_Details = New System.Data.Linq.EntitySet(Of Order_Detail)(New System.Action(Of Order_Detail)(AddressOf Me.Attach_Order_Details), New System.Action(Of Order_Detail)(AddressOf Me.Detach_Order_Details))
		Me._Category = New System.Data.Linq.EntityRef(Of Category)
		Me._Supplier = New System.Data.Linq.EntityRef(Of Supplier)
	End Sub
	#End Region
	
	#Region "Properties"
	<System.Data.Linq.ColumnAttribute(Storage:="_ProductID", Name:="ProductID", DBType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDBGenerated:=true, CanBeNull:=false)>  _
	Public ReadOnly Property ProductID() As Integer
		Get
			Return Me._ProductID
		End Get
	End Property
	
	<System.Data.Linq.ColumnAttribute(Storage:="_ProductName", Name:="ProductName", DBType:="NVarChar(40) NOT NULL", CanBeNull:=false)>  _
	Public Property ProductName() As String
		Get
			Return Me._ProductName
		End Get
		Set
			If ((Me._ProductName Is value) = false) Then
				Me.OnPropertyChanging("ProductName")
				Me._ProductName = value
				Me.OnPropertyChanged("ProductName")
			End If
		End Set
	End Property
	
	<System.Data.Linq.ColumnAttribute(Storage:="_SupplierID", Name:="SupplierID", DBType:="Int")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_CategoryID", Name:="CategoryID", DBType:="Int")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_QuantityPerUnit", Name:="QuantityPerUnit", DBType:="NVarChar(20)")>  _
	Public Property QuantityPerUnit() As String
		Get
			Return Me._QuantityPerUnit
		End Get
		Set
			If ((Me._QuantityPerUnit Is value) = false) Then
				Me.OnPropertyChanging("QuantityPerUnit")
				Me._QuantityPerUnit = value
				Me.OnPropertyChanged("QuantityPerUnit")
			End If
		End Set
	End Property
	
	<System.Data.Linq.ColumnAttribute(Storage:="_UnitPrice", Name:="UnitPrice", DBType:="Money")>  _
	Public Property UnitPrice() As System.Nullable(Of Decimal)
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_UnitsInStock", Name:="UnitsInStock", DBType:="SmallInt")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_UnitsOnOrder", Name:="UnitsOnOrder", DBType:="SmallInt")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_ReorderLevel", Name:="ReorderLevel", DBType:="SmallInt")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_Discontinued", Name:="Discontinued", DBType:="Bit NOT NULL", CanBeNull:=false)>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_TimeStamp", Name:="TimeStamp", DBType:="rowversion NOT NULL", IsDBGenerated:=true, IsVersion:=true, CanBeNull:=false)>  _
	Public ReadOnly Property TimeStamp() As Byte()
		Get
			Return Me._TimeStamp
		End Get
	End Property
	
	<System.Data.Linq.AssociationAttribute(Name:="FK_Order_Details_Products", Storage:="_Order_Details", OtherKey:="ProductID", ThisKey:="ProductID")>  _
	Public Property Order_Details() As System.Data.Linq.EntitySet(Of Order_Detail)
		Get
			Return Me._Order_Details
		End Get
		Set
			Me._Order_Details.Assign(value)
		End Set
	End Property
	
	<System.Data.Linq.AssociationAttribute(Name:="FK_Products_Categories", Storage:="_Category", OtherKey:="CategoryID", ThisKey:="CategoryID", IsForeignKey:=true)>  _
	Public Property Category() As Category
		Get
			Return Me._Category.Entity
		End Get
		Set
			If ((Me._Category.Entity Is value)  _
						= false) Then
				Me.OnPropertyChanging("Category")
				If (Not (Me._Category.Entity) Is Nothing) Then
					Dim previousCategory As Category = Me._Category.Entity
					Me._Category.Entity = Nothing
					previousCategory.Products.Remove(Me)
				End If
				Me._Category.Entity = value
				If (value Is Nothing = false) Then
					value.Products.Add(Me)
				End If
				Me.OnPropertyChanged("Category")
			End If
		End Set
	End Property
	
	<System.Data.Linq.AssociationAttribute(Name:="FK_Products_Suppliers", Storage:="_Supplier", OtherKey:="SupplierID", ThisKey:="SupplierID", IsForeignKey:=true)>  _
	Public Property Supplier() As Supplier
		Get
			Return Me._Supplier.Entity
		End Get
		Set
			If ((Me._Supplier.Entity Is value)  _
						= false) Then
				Me.OnPropertyChanging("Supplier")
				If (Not (Me._Supplier.Entity) Is Nothing) Then
					Dim previousSupplier As Supplier = Me._Supplier.Entity
					Me._Supplier.Entity = Nothing
					previousSupplier.Products.Remove(Me)
				End If
				Me._Supplier.Entity = value
				If (value Is Nothing = false) Then
					value.Products.Add(Me)
				End If
				Me.OnPropertyChanged("Supplier")
			End If
		End Set
	End Property
	#End Region
	
	#Region "Change-tracking"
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
	#End Region
	
	#Region "Attach/Detach"
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Sub Attach_Order_Details(ByVal entity As Order_Detail)
		Me.OnPropertyChanging(Nothing)
		' Order_Detail is 006's class, whose Product is 006's, so this Product is handed on late-bound.
		entity.Product = CObj(Me)
		Me.OnPropertyChanged(Nothing)
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Sub Detach_Order_Details(ByVal entity As Order_Detail)
		Me.OnPropertyChanging(Nothing)
		entity.Product = Nothing
		Me.OnPropertyChanged(Nothing)
	End Sub
	#End Region
End Class

<System.Data.Linq.TableAttribute(Name:="dbo.Suppliers")>  _
Public Class Supplier
	Implements System.Data.Linq.INotifyPropertyChanging
	Implements System.ComponentModel.INotifyPropertyChanged
	
	#Region "Private fields for Properties"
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
	
	Private _TimeStamp() As Byte
	
	Private _Products As System.Data.Linq.EntitySet(Of Product)
	#End Region
	
	#Region "Construction"
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Public Sub New()
		MyBase.New
		Me._SupplierID = 0
		Me._TimeStamp = Nothing
		Me._Products = New System.Data.Linq.EntitySet(Of Product)(New System.Action(Of Product)(AddressOf Me.Attach_Products), New System.Action(Of Product)(AddressOf Me.Detach_Products))
	End Sub
	#End Region
	
	#Region "Properties"
	<System.Data.Linq.ColumnAttribute(Storage:="_SupplierID", Name:="SupplierID", DBType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDBGenerated:=true, CanBeNull:=false)>  _
	Public ReadOnly Property SupplierID() As Integer
		Get
			Return Me._SupplierID
		End Get
	End Property
	
	<System.Data.Linq.ColumnAttribute(Storage:="_CompanyName", Name:="CompanyName", DBType:="NVarChar(40) NOT NULL", CanBeNull:=false)>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_ContactName", Name:="ContactName", DBType:="NVarChar(30)")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_ContactTitle", Name:="ContactTitle", DBType:="NVarChar(30)")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_Address", Name:="Address", DBType:="NVarChar(60)")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_City", Name:="City", DBType:="NVarChar(15)")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_Region", Name:="Region", DBType:="NVarChar(15)")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_PostalCode", Name:="PostalCode", DBType:="NVarChar(10)")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_Country", Name:="Country", DBType:="NVarChar(15)")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_Phone", Name:="Phone", DBType:="NVarChar(24)")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_Fax", Name:="Fax", DBType:="NVarChar(24)")>  _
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
	
	<System.Data.Linq.ColumnAttribute(Storage:="_HomePage", Name:="HomePage", DBType:="NText")>  _
	Public Property HomePage() As String
		Get
			Return Me._HomePage
		End Get
		Set
			If ((Me._HomePage Is value) = false) Then
				Me.OnPropertyChanging("HomePage")
				Me._HomePage = value
				Me.OnPropertyChanged("HomePage")
			End If
		End Set
	End Property
	
	<System.Data.Linq.ColumnAttribute(Storage:="_TimeStamp", Name:="TimeStamp", DBType:="rowversion NOT NULL", IsDBGenerated:=true, IsVersion:=true, CanBeNull:=false)>  _
	Public ReadOnly Property TimeStamp() As Byte()
		Get
			Return Me._TimeStamp
		End Get
	End Property
	
	<System.Data.Linq.AssociationAttribute(Name:="FK_Products_Suppliers", Storage:="_Products", OtherKey:="SupplierID", ThisKey:="SupplierID")>  _
	Public Property Products() As System.Data.Linq.EntitySet(Of Product)
		Get
			Return Me._Products
		End Get
		Set
			Me._Products.Assign(value)
		End Set
	End Property
	#End Region
	
	#Region "Change-tracking"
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
	#End Region
	
	#Region "Attach/Detach"
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Sub Attach_Products(ByVal entity As Product)
		Me.OnPropertyChanging(Nothing)
		entity.Supplier = Me
		Me.OnPropertyChanged(Nothing)
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Private Sub Detach_Products(ByVal entity As Product)
		Me.OnPropertyChanging(Nothing)
		entity.Supplier = Nothing
		Me.OnPropertyChanged(Nothing)
	End Sub
	#End Region
End Class
