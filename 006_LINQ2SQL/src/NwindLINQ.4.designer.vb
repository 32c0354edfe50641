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
