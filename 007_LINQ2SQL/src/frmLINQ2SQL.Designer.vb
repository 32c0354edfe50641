<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLINQ2SQL
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim AddressLabel As System.Windows.Forms.Label
        Dim CityLabel As System.Windows.Forms.Label
        Dim CompanyNameLabel As System.Windows.Forms.Label
        Dim ContactNameLabel As System.Windows.Forms.Label
        Dim ContactTitleLabel As System.Windows.Forms.Label
        Dim CountryLabel As System.Windows.Forms.Label
        Dim CustomerIDLabel As System.Windows.Forms.Label
        Dim FaxLabel As System.Windows.Forms.Label
        Dim PhoneLabel As System.Windows.Forms.Label
        Dim PostalCodeLabel As System.Windows.Forms.Label
        Dim RegionLabel As System.Windows.Forms.Label
        Me.tabLINQ2SQL = New System.Windows.Forms.TabControl
        Me.pagBoundControls = New System.Windows.Forms.TabPage
        Me.PostalCodeTextBox = New System.Windows.Forms.TextBox
        Me.CustomerBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Order_DetailsDataGridView = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Order_DetailsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.OrdersBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AddressTextBox = New System.Windows.Forms.TextBox
        Me.CityTextBox = New System.Windows.Forms.TextBox
        Me.CompanyNameTextBox = New System.Windows.Forms.TextBox
        Me.ContactNameTextBox = New System.Windows.Forms.TextBox
        Me.ContactTitleTextBox = New System.Windows.Forms.TextBox
        Me.CountryTextBox = New System.Windows.Forms.TextBox
        Me.CustomerIDTextBox = New System.Windows.Forms.TextBox
        Me.FaxTextBox = New System.Windows.Forms.TextBox
        Me.PhoneTextBox = New System.Windows.Forms.TextBox
        Me.RegionTextBox = New System.Windows.Forms.TextBox
        Me.btnReload = New System.Windows.Forms.Button
        Me.gbLoadType = New System.Windows.Forms.GroupBox
        Me.optLinqSproc = New System.Windows.Forms.RadioButton
        Me.optLinqQueries = New System.Windows.Forms.RadioButton
        Me.optLinqTables = New System.Windows.Forms.RadioButton
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.lblTime = New System.Windows.Forms.Label
        Me.btnTruncateLog = New System.Windows.Forms.Button
        Me.btnSubmitChanges = New System.Windows.Forms.Button
        Me.txtTime = New System.Windows.Forms.TextBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.nudDetailsPerOrder = New System.Windows.Forms.NumericUpDown
        Me.lblDetails = New System.Windows.Forms.Label
        Me.nudAddOrders = New System.Windows.Forms.NumericUpDown
        Me.btnInsert = New System.Windows.Forms.Button
        Me.lblOrders = New System.Windows.Forms.Label
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.OrdersDataGridView = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pagTSqlLog = New System.Windows.Forms.TabPage
        Me.txtLog = New System.Windows.Forms.TextBox
        AddressLabel = New System.Windows.Forms.Label
        CityLabel = New System.Windows.Forms.Label
        CompanyNameLabel = New System.Windows.Forms.Label
        ContactNameLabel = New System.Windows.Forms.Label
        ContactTitleLabel = New System.Windows.Forms.Label
        CountryLabel = New System.Windows.Forms.Label
        CustomerIDLabel = New System.Windows.Forms.Label
        FaxLabel = New System.Windows.Forms.Label
        PhoneLabel = New System.Windows.Forms.Label
        PostalCodeLabel = New System.Windows.Forms.Label
        RegionLabel = New System.Windows.Forms.Label
        Me.tabLINQ2SQL.SuspendLayout()
        Me.pagBoundControls.SuspendLayout()
        CType(Me.CustomerBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Order_DetailsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Order_DetailsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrdersBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLoadType.SuspendLayout()
        CType(Me.nudDetailsPerOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAddOrders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrdersDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagTSqlLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'AddressLabel
        '
        AddressLabel.AutoSize = True
        AddressLabel.Location = New System.Drawing.Point(12, 131)
        AddressLabel.Name = "AddressLabel"
        AddressLabel.Size = New System.Drawing.Size(66, 16)
        AddressLabel.TabIndex = 112
        AddressLabel.Text = "Address:"
        '
        'CityLabel
        '
        CityLabel.AutoSize = True
        CityLabel.Location = New System.Drawing.Point(388, 15)
        CityLabel.Name = "CityLabel"
        CityLabel.Size = New System.Drawing.Size(40, 16)
        CityLabel.TabIndex = 114
        CityLabel.Text = "City:"
        '
        'CompanyNameLabel
        '
        CompanyNameLabel.AutoSize = True
        CompanyNameLabel.Location = New System.Drawing.Point(12, 44)
        CompanyNameLabel.Name = "CompanyNameLabel"
        CompanyNameLabel.Size = New System.Drawing.Size(115, 16)
        CompanyNameLabel.TabIndex = 116
        CompanyNameLabel.Text = "Company Name:"
        '
        'ContactNameLabel
        '
        ContactNameLabel.AutoSize = True
        ContactNameLabel.Location = New System.Drawing.Point(12, 73)
        ContactNameLabel.Name = "ContactNameLabel"
        ContactNameLabel.Size = New System.Drawing.Size(108, 16)
        ContactNameLabel.TabIndex = 118
        ContactNameLabel.Text = "Contact Name:"
        '
        'ContactTitleLabel
        '
        ContactTitleLabel.AutoSize = True
        ContactTitleLabel.Location = New System.Drawing.Point(12, 102)
        ContactTitleLabel.Name = "ContactTitleLabel"
        ContactTitleLabel.Size = New System.Drawing.Size(101, 16)
        ContactTitleLabel.TabIndex = 120
        ContactTitleLabel.Text = "Contact Title:"
        '
        'CountryLabel
        '
        CountryLabel.AutoSize = True
        CountryLabel.Location = New System.Drawing.Point(388, 102)
        CountryLabel.Name = "CountryLabel"
        CountryLabel.Size = New System.Drawing.Size(66, 16)
        CountryLabel.TabIndex = 122
        CountryLabel.Text = "Country:"
        '
        'CustomerIDLabel
        '
        CustomerIDLabel.AutoSize = True
        CustomerIDLabel.Location = New System.Drawing.Point(12, 15)
        CustomerIDLabel.Name = "CustomerIDLabel"
        CustomerIDLabel.Size = New System.Drawing.Size(95, 16)
        CustomerIDLabel.TabIndex = 124
        CustomerIDLabel.Text = "Customer ID:"
        '
        'FaxLabel
        '
        FaxLabel.AutoSize = True
        FaxLabel.Location = New System.Drawing.Point(388, 160)
        FaxLabel.Name = "FaxLabel"
        FaxLabel.Size = New System.Drawing.Size(37, 16)
        FaxLabel.TabIndex = 126
        FaxLabel.Text = "Fax:"
        '
        'PhoneLabel
        '
        PhoneLabel.AutoSize = True
        PhoneLabel.Location = New System.Drawing.Point(388, 131)
        PhoneLabel.Name = "PhoneLabel"
        PhoneLabel.Size = New System.Drawing.Size(54, 16)
        PhoneLabel.TabIndex = 128
        PhoneLabel.Text = "Phone:"
        '
        'PostalCodeLabel
        '
        PostalCodeLabel.AutoSize = True
        PostalCodeLabel.Location = New System.Drawing.Point(388, 73)
        PostalCodeLabel.Name = "PostalCodeLabel"
        PostalCodeLabel.Size = New System.Drawing.Size(92, 16)
        PostalCodeLabel.TabIndex = 130
        PostalCodeLabel.Text = "Postal Code:"
        '
        'RegionLabel
        '
        RegionLabel.AutoSize = True
        RegionLabel.Location = New System.Drawing.Point(388, 44)
        RegionLabel.Name = "RegionLabel"
        RegionLabel.Size = New System.Drawing.Size(57, 16)
        RegionLabel.TabIndex = 132
        RegionLabel.Text = "Region:"
        '
        'tabLINQ2SQL
        '
        Me.tabLINQ2SQL.Controls.Add(Me.pagBoundControls)
        Me.tabLINQ2SQL.Controls.Add(Me.pagTSqlLog)
        Me.tabLINQ2SQL.Location = New System.Drawing.Point(4, 2)
        Me.tabLINQ2SQL.Name = "tabLINQ2SQL"
        Me.tabLINQ2SQL.SelectedIndex = 0
        Me.tabLINQ2SQL.Size = New System.Drawing.Size(804, 557)
        Me.tabLINQ2SQL.TabIndex = 0
        '
        'pagBoundControls
        '
        Me.pagBoundControls.AutoScroll = True
        Me.pagBoundControls.Controls.Add(Me.PostalCodeTextBox)
        Me.pagBoundControls.Controls.Add(Me.Order_DetailsDataGridView)
        Me.pagBoundControls.Controls.Add(AddressLabel)
        Me.pagBoundControls.Controls.Add(Me.AddressTextBox)
        Me.pagBoundControls.Controls.Add(CityLabel)
        Me.pagBoundControls.Controls.Add(Me.CityTextBox)
        Me.pagBoundControls.Controls.Add(CompanyNameLabel)
        Me.pagBoundControls.Controls.Add(Me.CompanyNameTextBox)
        Me.pagBoundControls.Controls.Add(ContactNameLabel)
        Me.pagBoundControls.Controls.Add(Me.ContactNameTextBox)
        Me.pagBoundControls.Controls.Add(ContactTitleLabel)
        Me.pagBoundControls.Controls.Add(Me.ContactTitleTextBox)
        Me.pagBoundControls.Controls.Add(CountryLabel)
        Me.pagBoundControls.Controls.Add(Me.CountryTextBox)
        Me.pagBoundControls.Controls.Add(CustomerIDLabel)
        Me.pagBoundControls.Controls.Add(Me.CustomerIDTextBox)
        Me.pagBoundControls.Controls.Add(FaxLabel)
        Me.pagBoundControls.Controls.Add(Me.FaxTextBox)
        Me.pagBoundControls.Controls.Add(PhoneLabel)
        Me.pagBoundControls.Controls.Add(Me.PhoneTextBox)
        Me.pagBoundControls.Controls.Add(PostalCodeLabel)
        Me.pagBoundControls.Controls.Add(RegionLabel)
        Me.pagBoundControls.Controls.Add(Me.RegionTextBox)
        Me.pagBoundControls.Controls.Add(Me.btnReload)
        Me.pagBoundControls.Controls.Add(Me.gbLoadType)
        Me.pagBoundControls.Controls.Add(Me.btnMoveLast)
        Me.pagBoundControls.Controls.Add(Me.btnMoveNext)
        Me.pagBoundControls.Controls.Add(Me.btnMovePrevious)
        Me.pagBoundControls.Controls.Add(Me.btnMoveFirst)
        Me.pagBoundControls.Controls.Add(Me.lblTime)
        Me.pagBoundControls.Controls.Add(Me.btnTruncateLog)
        Me.pagBoundControls.Controls.Add(Me.btnSubmitChanges)
        Me.pagBoundControls.Controls.Add(Me.txtTime)
        Me.pagBoundControls.Controls.Add(Me.btnDelete)
        Me.pagBoundControls.Controls.Add(Me.nudDetailsPerOrder)
        Me.pagBoundControls.Controls.Add(Me.lblDetails)
        Me.pagBoundControls.Controls.Add(Me.nudAddOrders)
        Me.pagBoundControls.Controls.Add(Me.btnInsert)
        Me.pagBoundControls.Controls.Add(Me.lblOrders)
        Me.pagBoundControls.Controls.Add(Me.btnUpdate)
        Me.pagBoundControls.Controls.Add(Me.OrdersDataGridView)
        Me.pagBoundControls.Location = New System.Drawing.Point(4, 25)
        Me.pagBoundControls.Name = "pagBoundControls"
        Me.pagBoundControls.Padding = New System.Windows.Forms.Padding(3)
        Me.pagBoundControls.Size = New System.Drawing.Size(796, 528)
        Me.pagBoundControls.TabIndex = 0
        Me.pagBoundControls.Text = "Bound Controls"
        Me.pagBoundControls.UseVisualStyleBackColor = True
        '
        'PostalCodeTextBox
        '
        Me.PostalCodeTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CustomerBindingSource, "PostalCode", True))
        Me.PostalCodeTextBox.Location = New System.Drawing.Point(478, 70)
        Me.PostalCodeTextBox.Name = "PostalCodeTextBox"
        Me.PostalCodeTextBox.Size = New System.Drawing.Size(141, 23)
        Me.PostalCodeTextBox.TabIndex = 131
        '
        'CustomerBindingSource
        '
        Me.CustomerBindingSource.DataSource = GetType(LINQ2SQL.Customer)
        '
        'Order_DetailsDataGridView
        '
        Me.Order_DetailsDataGridView.AutoGenerateColumns = False
        Me.Order_DetailsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Order_DetailsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn26})
        Me.Order_DetailsDataGridView.DataSource = Me.Order_DetailsBindingSource
        Me.Order_DetailsDataGridView.Location = New System.Drawing.Point(8, 374)
        Me.Order_DetailsDataGridView.Name = "Order_DetailsDataGridView"
        Me.Order_DetailsDataGridView.Size = New System.Drawing.Size(570, 143)
        Me.Order_DetailsDataGridView.TabIndex = 133
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "OrderID"
        Me.DataGridViewTextBoxColumn22.HeaderText = "OrderID"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "Quantity"
        Me.DataGridViewTextBoxColumn25.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "ProductID"
        Me.DataGridViewTextBoxColumn20.HeaderText = "ProductID"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "UnitPrice"
        Me.DataGridViewTextBoxColumn21.HeaderText = "UnitPrice"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "Discount"
        Me.DataGridViewTextBoxColumn23.HeaderText = "Discount"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "Product"
        Me.DataGridViewTextBoxColumn19.HeaderText = "Product"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Visible = False
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "Order_"
        Me.DataGridViewTextBoxColumn26.HeaderText = "Order_"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.Visible = False
        '
        'Order_DetailsBindingSource
        '
        Me.Order_DetailsBindingSource.DataMember = "Order_Details"
        Me.Order_DetailsBindingSource.DataSource = Me.OrdersBindingSource
        '
        'OrdersBindingSource
        '
        Me.OrdersBindingSource.DataMember = "Orders"
        Me.OrdersBindingSource.DataSource = Me.CustomerBindingSource
        Me.OrdersBindingSource.Sort = ""
        '
        'AddressTextBox
        '
        Me.AddressTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CustomerBindingSource, "Address", True))
        Me.AddressTextBox.Location = New System.Drawing.Point(133, 128)
        Me.AddressTextBox.Name = "AddressTextBox"
        Me.AddressTextBox.Size = New System.Drawing.Size(238, 23)
        Me.AddressTextBox.TabIndex = 113
        '
        'CityTextBox
        '
        Me.CityTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CustomerBindingSource, "City", True))
        Me.CityTextBox.Location = New System.Drawing.Point(478, 12)
        Me.CityTextBox.Name = "CityTextBox"
        Me.CityTextBox.Size = New System.Drawing.Size(141, 23)
        Me.CityTextBox.TabIndex = 115
        '
        'CompanyNameTextBox
        '
        Me.CompanyNameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CustomerBindingSource, "CompanyName", True))
        Me.CompanyNameTextBox.Location = New System.Drawing.Point(133, 41)
        Me.CompanyNameTextBox.Name = "CompanyNameTextBox"
        Me.CompanyNameTextBox.Size = New System.Drawing.Size(238, 23)
        Me.CompanyNameTextBox.TabIndex = 117
        '
        'ContactNameTextBox
        '
        Me.ContactNameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CustomerBindingSource, "ContactName", True))
        Me.ContactNameTextBox.Location = New System.Drawing.Point(133, 70)
        Me.ContactNameTextBox.Name = "ContactNameTextBox"
        Me.ContactNameTextBox.Size = New System.Drawing.Size(238, 23)
        Me.ContactNameTextBox.TabIndex = 119
        '
        'ContactTitleTextBox
        '
        Me.ContactTitleTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CustomerBindingSource, "ContactTitle", True))
        Me.ContactTitleTextBox.Location = New System.Drawing.Point(133, 99)
        Me.ContactTitleTextBox.Name = "ContactTitleTextBox"
        Me.ContactTitleTextBox.Size = New System.Drawing.Size(238, 23)
        Me.ContactTitleTextBox.TabIndex = 121
        '
        'CountryTextBox
        '
        Me.CountryTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CustomerBindingSource, "Country", True))
        Me.CountryTextBox.Location = New System.Drawing.Point(478, 99)
        Me.CountryTextBox.Name = "CountryTextBox"
        Me.CountryTextBox.Size = New System.Drawing.Size(141, 23)
        Me.CountryTextBox.TabIndex = 123
        '
        'CustomerIDTextBox
        '
        Me.CustomerIDTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CustomerBindingSource, "CustomerID", True))
        Me.CustomerIDTextBox.Location = New System.Drawing.Point(133, 12)
        Me.CustomerIDTextBox.Name = "CustomerIDTextBox"
        Me.CustomerIDTextBox.Size = New System.Drawing.Size(60, 23)
        Me.CustomerIDTextBox.TabIndex = 125
        '
        'FaxTextBox
        '
        Me.FaxTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CustomerBindingSource, "Fax", True))
        Me.FaxTextBox.Location = New System.Drawing.Point(478, 157)
        Me.FaxTextBox.Name = "FaxTextBox"
        Me.FaxTextBox.Size = New System.Drawing.Size(141, 23)
        Me.FaxTextBox.TabIndex = 127
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CustomerBindingSource, "Phone", True))
        Me.PhoneTextBox.Location = New System.Drawing.Point(478, 128)
        Me.PhoneTextBox.Name = "PhoneTextBox"
        Me.PhoneTextBox.Size = New System.Drawing.Size(141, 23)
        Me.PhoneTextBox.TabIndex = 129
        '
        'RegionTextBox
        '
        Me.RegionTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CustomerBindingSource, "Region", True))
        Me.RegionTextBox.Location = New System.Drawing.Point(478, 41)
        Me.RegionTextBox.Name = "RegionTextBox"
        Me.RegionTextBox.Size = New System.Drawing.Size(141, 23)
        Me.RegionTextBox.TabIndex = 133
        '
        'btnReload
        '
        Me.btnReload.Location = New System.Drawing.Point(11, 159)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(112, 26)
        Me.btnReload.TabIndex = 112
        Me.btnReload.Text = "Reload &With:"
        Me.btnReload.UseVisualStyleBackColor = True
        '
        'gbLoadType
        '
        Me.gbLoadType.Controls.Add(Me.optLinqSproc)
        Me.gbLoadType.Controls.Add(Me.optLinqQueries)
        Me.gbLoadType.Controls.Add(Me.optLinqTables)
        Me.gbLoadType.Location = New System.Drawing.Point(129, 151)
        Me.gbLoadType.Name = "gbLoadType"
        Me.gbLoadType.Size = New System.Drawing.Size(242, 33)
        Me.gbLoadType.TabIndex = 111
        Me.gbLoadType.TabStop = False
        '
        'optLinqSproc
        '
        Me.optLinqSproc.AutoSize = True
        Me.optLinqSproc.Location = New System.Drawing.Point(172, 11)
        Me.optLinqSproc.Name = "optLinqSproc"
        Me.optLinqSproc.Size = New System.Drawing.Size(64, 20)
        Me.optLinqSproc.TabIndex = 5
        Me.optLinqSproc.TabStop = True
        Me.optLinqSproc.Text = "SProc"
        Me.optLinqSproc.UseVisualStyleBackColor = True
        '
        'optLinqQueries
        '
        Me.optLinqQueries.AutoSize = True
        Me.optLinqQueries.Location = New System.Drawing.Point(86, 11)
        Me.optLinqQueries.Name = "optLinqQueries"
        Me.optLinqQueries.Size = New System.Drawing.Size(75, 20)
        Me.optLinqQueries.TabIndex = 4
        Me.optLinqQueries.Text = "&Queries"
        Me.optLinqQueries.UseVisualStyleBackColor = True
        '
        'optLinqTables
        '
        Me.optLinqTables.AutoSize = True
        Me.optLinqTables.Checked = True
        Me.optLinqTables.Location = New System.Drawing.Point(7, 11)
        Me.optLinqTables.Name = "optLinqTables"
        Me.optLinqTables.Size = New System.Drawing.Size(69, 20)
        Me.optLinqTables.TabIndex = 0
        Me.optLinqTables.TabStop = True
        Me.optLinqTables.Text = "&Tables"
        Me.optLinqTables.UseVisualStyleBackColor = True
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Location = New System.Drawing.Point(665, 101)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(118, 24)
        Me.btnMoveLast.TabIndex = 110
        Me.btnMoveLast.Text = "Move &Last"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Location = New System.Drawing.Point(665, 72)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(118, 24)
        Me.btnMoveNext.TabIndex = 109
        Me.btnMoveNext.Text = "Move &Next"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Location = New System.Drawing.Point(666, 43)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(118, 24)
        Me.btnMovePrevious.TabIndex = 108
        Me.btnMovePrevious.Text = "Move &Previous"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Location = New System.Drawing.Point(665, 14)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(118, 24)
        Me.btnMoveFirst.TabIndex = 107
        Me.btnMoveFirst.Text = "Move &First"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(676, 404)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(45, 16)
        Me.lblTime.TabIndex = 106
        Me.lblTime.Text = "Time:"
        '
        'btnTruncateLog
        '
        Me.btnTruncateLog.Location = New System.Drawing.Point(679, 491)
        Me.btnTruncateLog.Name = "btnTruncateLog"
        Me.btnTruncateLog.Size = New System.Drawing.Size(105, 24)
        Me.btnTruncateLog.TabIndex = 105
        Me.btnTruncateLog.Text = "&Truncate Log"
        Me.btnTruncateLog.UseVisualStyleBackColor = True
        '
        'btnSubmitChanges
        '
        Me.btnSubmitChanges.Enabled = False
        Me.btnSubmitChanges.Location = New System.Drawing.Point(584, 371)
        Me.btnSubmitChanges.Name = "btnSubmitChanges"
        Me.btnSubmitChanges.Size = New System.Drawing.Size(199, 24)
        Me.btnSubmitChanges.TabIndex = 104
        Me.btnSubmitChanges.Text = "&Submit User Changes"
        Me.btnSubmitChanges.UseVisualStyleBackColor = True
        '
        'txtTime
        '
        Me.txtTime.Location = New System.Drawing.Point(738, 401)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(46, 23)
        Me.txtTime.TabIndex = 79
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(585, 491)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(80, 24)
        Me.btnDelete.TabIndex = 78
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'nudDetailsPerOrder
        '
        Me.nudDetailsPerOrder.Location = New System.Drawing.Point(738, 462)
        Me.nudDetailsPerOrder.Name = "nudDetailsPerOrder"
        Me.nudDetailsPerOrder.Size = New System.Drawing.Size(46, 23)
        Me.nudDetailsPerOrder.TabIndex = 77
        Me.nudDetailsPerOrder.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblDetails
        '
        Me.lblDetails.AutoSize = True
        Me.lblDetails.Location = New System.Drawing.Point(608, 463)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(125, 16)
        Me.lblDetails.TabIndex = 76
        Me.lblDetails.Text = "Details Per Order:"
        '
        'nudAddOrders
        '
        Me.nudAddOrders.Location = New System.Drawing.Point(738, 432)
        Me.nudAddOrders.Name = "nudAddOrders"
        Me.nudAddOrders.Size = New System.Drawing.Size(46, 23)
        Me.nudAddOrders.TabIndex = 75
        Me.nudAddOrders.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(585, 430)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(80, 24)
        Me.btnInsert.TabIndex = 74
        Me.btnInsert.Text = "&Insert"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'lblOrders
        '
        Me.lblOrders.AutoSize = True
        Me.lblOrders.Location = New System.Drawing.Point(676, 433)
        Me.lblOrders.Name = "lblOrders"
        Me.lblOrders.Size = New System.Drawing.Size(57, 16)
        Me.lblOrders.TabIndex = 73
        Me.lblOrders.Text = "Orders:"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(584, 400)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(80, 24)
        Me.btnUpdate.TabIndex = 72
        Me.btnUpdate.Text = "&Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'OrdersDataGridView
        '
        Me.OrdersDataGridView.AutoGenerateColumns = False
        Me.OrdersDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.OrdersDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16})
        Me.OrdersDataGridView.DataSource = Me.OrdersBindingSource
        Me.OrdersDataGridView.Location = New System.Drawing.Point(10, 191)
        Me.OrdersDataGridView.Name = "OrdersDataGridView"
        Me.OrdersDataGridView.Size = New System.Drawing.Size(774, 175)
        Me.OrdersDataGridView.TabIndex = 133
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "OrderID"
        Me.DataGridViewTextBoxColumn9.HeaderText = "OrderID"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "CustomerID"
        Me.DataGridViewTextBoxColumn7.HeaderText = "CustomerID"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "EmployeeID"
        Me.DataGridViewTextBoxColumn13.HeaderText = "EmployeeID"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "OrderDate"
        Me.DataGridViewTextBoxColumn10.HeaderText = "OrderDate"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "RequiredDate"
        Me.DataGridViewTextBoxColumn11.HeaderText = "RequiredDate"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "ShippedDate"
        Me.DataGridViewTextBoxColumn3.HeaderText = "ShippedDate"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "ShipVia"
        Me.DataGridViewTextBoxColumn18.HeaderText = "ShipVia"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Freight"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Freight"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "ShipName"
        Me.DataGridViewTextBoxColumn2.HeaderText = "ShipName"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "ShipAddress"
        Me.DataGridViewTextBoxColumn4.HeaderText = "ShipAddress"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "ShipCity"
        Me.DataGridViewTextBoxColumn5.HeaderText = "ShipCity"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "ShipRegion"
        Me.DataGridViewTextBoxColumn12.HeaderText = "ShipRegion"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "ShipPostalCode"
        Me.DataGridViewTextBoxColumn14.HeaderText = "ShipPostalCode"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "ShipCountry"
        Me.DataGridViewTextBoxColumn1.HeaderText = "ShipCountry"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "Customer"
        Me.DataGridViewTextBoxColumn17.HeaderText = "Customer"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "Employee"
        Me.DataGridViewTextBoxColumn15.HeaderText = "Employee"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "Shipper"
        Me.DataGridViewTextBoxColumn16.HeaderText = "Shipper"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'pagTSqlLog
        '
        Me.pagTSqlLog.Controls.Add(Me.txtLog)
        Me.pagTSqlLog.Location = New System.Drawing.Point(4, 25)
        Me.pagTSqlLog.Name = "pagTSqlLog"
        Me.pagTSqlLog.Padding = New System.Windows.Forms.Padding(3)
        Me.pagTSqlLog.Size = New System.Drawing.Size(796, 528)
        Me.pagTSqlLog.TabIndex = 1
        Me.pagTSqlLog.Text = "T-SQL Log"
        Me.pagTSqlLog.UseVisualStyleBackColor = True
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(7, 7)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(783, 515)
        Me.txtLog.TabIndex = 0
        '
        'frmLINQ2SQL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(811, 562)
        Me.Controls.Add(Me.tabLINQ2SQL)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmLINQ2SQL"
        Me.Text = "LINQ to SQL Test Harness"
        Me.tabLINQ2SQL.ResumeLayout(False)
        Me.pagBoundControls.ResumeLayout(False)
        Me.pagBoundControls.PerformLayout()
        CType(Me.CustomerBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Order_DetailsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Order_DetailsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrdersBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLoadType.ResumeLayout(False)
        Me.gbLoadType.PerformLayout()
        CType(Me.nudDetailsPerOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAddOrders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrdersDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagTSqlLog.ResumeLayout(False)
        Me.pagTSqlLog.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tabLINQ2SQL As System.Windows.Forms.TabControl
    Friend WithEvents pagBoundControls As System.Windows.Forms.TabPage
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents btnTruncateLog As System.Windows.Forms.Button
    Friend WithEvents btnSubmitChanges As System.Windows.Forms.Button
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents nudDetailsPerOrder As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDetails As System.Windows.Forms.Label
    Friend WithEvents nudAddOrders As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents lblOrders As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents pagTSqlLog As System.Windows.Forms.TabPage
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents gbLoadType As System.Windows.Forms.GroupBox
    Friend WithEvents optLinqTables As System.Windows.Forms.RadioButton
    Friend WithEvents btnReload As System.Windows.Forms.Button
    Friend WithEvents optLinqQueries As System.Windows.Forms.RadioButton
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents Order_DetailsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents OrdersBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CustomerBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents OrdersDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CompanyNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContactNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContactTitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CountryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CustomerIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FaxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PostalCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RegionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Order_DetailsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents optLinqSproc As System.Windows.Forms.RadioButton

End Class
