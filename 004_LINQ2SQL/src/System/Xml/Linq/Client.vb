Imports System.ComponentModel

Namespace System.Xml.Linq
    ''' <summary>
    ''' Members of this module act on a single XElement or on the first element of a sequence, or
    ''' build attributes and elements from values; DebuggerNonUserCode makes the debugger treat them
    ''' as non-user code.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Friend Module VisualBasicExtensions
        ''' <summary>
        ''' Reads and writes go to the first element of the sequence only. Reading an empty sequence
        ''' gives Nothing, and writing to an empty one changes nothing. With three elements, setting
        ''' "x" changes the first and leaves the other two as they were.
        ''' </summary>
        Property Value(ByVal source As IEnumerable(Of XElement)) As String
            Get
                For Each e In source
                    ' The Return inside the loop ends the walk on the first element, so at most
                    ' one element is ever read.
                    Return e.Value
                Next
                ' Reached only when the sequence yields no element.
                Return Nothing
            End Get
            Set(ByVal value As String)
                For Each e In source
                    e.Value = value
                    ' Exit For keeps the write to the first element; without it every element in
                    ' the sequence would receive the value.
                    Exit For
                Next
            End Set
        End Property

        ''' <summary>
        ''' Reads or writes one attribute on the first element of the sequence; an empty sequence
        ''' reads as Nothing and ignores writes.
        ''' </summary>
        Property AttributeValue(ByVal source As IEnumerable(Of XElement), ByVal name As XName) As String
            Get
                For Each e In source
                    ' The XAttribute is turned into a string through the XAttribute conversion,
                    ' which gives Nothing for a missing attribute rather than throwing, so an
                    ' element without the attribute reads the same as an empty sequence.
                    Return e.Attribute(name)
                Next
                Return Nothing
            End Get
            Set(ByVal value As String)
                For Each e In source
                    ' SetAttributeValue with Nothing removes the attribute, so assigning Nothing
                    ' deletes it from the first element instead of leaving an empty value.
                    e.SetAttributeValue(name, value)
                    Exit For
                Next
            End Set
        End Property

        ''' <summary>
        ''' Single-element form of the same accessor: a missing attribute reads as Nothing, and
        ''' assigning Nothing removes the attribute.
        ''' </summary>
        Property AttributeValue(ByVal source As XElement, ByVal name As XName) As String
            Get
                Return source.Attribute(name)
            End Get
            Set(ByVal value As String)
                source.SetAttributeValue(name, value)
            End Set
        End Property

        ''' <summary>
        ''' Hidden from IntelliSense by EditorBrowsable Never. Builds an attribute only when there
        ''' is a value for it to hold.
        ''' </summary>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Function CreateXAttribute(ByVal name As XName, ByVal value As Object) As XAttribute
            ' XElement content skips Nothing items, so an attribute built from a Nothing value is
            ' left out of the element entirely instead of appearing with an empty value.
            If value Is Nothing Then
                Return Nothing
            End If
            Return New XAttribute(name, value)
        End Function

        ''' <summary>
        ''' Builds the element from its name and content, then drops namespace declarations from its
        ''' direct children when they repeat the new element's own namespace or one of the
        ''' namespaces passed in. The new element's own attributes and deeper descendants are not
        ''' touched, and a Nothing namespaces array means only the element's own namespace is
        ''' checked.
        ''' </summary>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Function CreateXElement(ByVal namespaces() As XNamespace, ByVal name As XName, ByVal ParamArray values() As Object) As XElement
            ' Content is handed to XElement as given: strings become text, XElement and XAttribute
            ' items become children and attributes, and Nothing items are skipped.
            Dim e As XElement = New XElement(name, values)

            ' The namespace of the element being built; a child that declares this same namespace
            ' loses that declaration below.
            Dim ns As XNamespace = name.Namespace
            ' Elements() yields only direct child elements, so a grandchild keeps its xmlns
            ' declarations even when they match.
            For Each x As XElement In e.Elements()
                ' A copy is walked: removing an attribute would end the lazy enumeration.
                For Each a As XAttribute In x.Attributes().ToList()
                    ' XNamespace instances are atomized, so reference comparison with Is matches
                    ' equal namespaces.
                    If a.Name.Namespace Is XNamespace.Xmlns Then
                        ' The declaration's value is the namespace URI it binds, so it is looked
                        ' up as an XNamespace to compare with ns and with the supplied list.
                        Dim prefixNs As XNamespace = XNamespace.Get(a.Value)
                        ' Example: the element's name is in namespace N and a child carries an
                        ' xmlns:p declaration whose value is N's URI; prefixNs is then the same
                        ' instance as ns, so the child's declaration is removed.
                        If prefixNs Is ns Then
                            a.Remove()
                        ElseIf namespaces IsNot Nothing Then
                            ' Each supplied namespace is compared in turn, and the first match
                            ' removes the declaration.
                            For I As Integer = 0 To namespaces.Length - 1
                                If prefixNs Is namespaces(I) Then
                                    a.Remove()
                                    ' Leaving the loop after Remove means a namespace listed twice
                                    ' does not lead to a second Remove on an attribute that no
                                    ' longer has a parent, which would throw.
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                Next
            Next
            ' The element comes back with its direct children changed in place; if no declaration
            ' matched, it is exactly as built.
            Return e
        End Function
    End Module
End Namespace

Namespace LINQ2SQL

''' <summary>
''' Syncs the Customers table in both directions.
''' </summary>
Public Class CustomersSyncTable
Inherits Global.Microsoft.Synchronization.Data.SyncTable

    ''' <summary>
    ''' Setting the table options in the constructor means each instance already has its name,
    ''' direction and creation option when ClientSyncAgent adds it to SyncTables.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeTableOptions
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeTableOptions()
        Me.TableName = "Customers"
        ' Bidirectional means client changes are uploaded and server changes downloaded. On the
        ' server side, CustomersSyncAdapter's insert, update and delete commands take uploaded
        ' rows, and its incremental select commands supply downloads.
        Me.SyncDirection = Global.Microsoft.Synchronization.Data.SyncDirection.Bidirectional
        ' The sync framework uses this option to decide whether an existing client table is
        ' uploaded or a new one is created.
        Me.CreationOption = Global.Microsoft.Synchronization.Data.TableCreationOption.UploadExistingOrCreateNewTable
    End Sub

End Class


''' <summary>
''' Configured like CustomersSyncTable apart from the table name: bidirectional, with an existing
''' client table uploaded or a new one created.
''' </summary>
Public Class Order_DetailsSyncTable
Inherits Global.Microsoft.Synchronization.Data.SyncTable

    Public Sub New()
        MyBase.New()
        InitializeTableOptions
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeTableOptions()
        ' This name string pairs the table with its server-side adapter, so it has to match that
        ' adapter's TableName.
        Me.TableName = "Order_Details"
        Me.SyncDirection = Global.Microsoft.Synchronization.Data.SyncDirection.Bidirectional
        Me.CreationOption = Global.Microsoft.Synchronization.Data.TableCreationOption.UploadExistingOrCreateNewTable
    End Sub

End Class


''' <summary>
''' Configured like CustomersSyncTable, for the Orders table, with the same direction and creation
''' option.
''' </summary>
Public Class OrdersSyncTable
Inherits Global.Microsoft.Synchronization.Data.SyncTable

    Public Sub New()
        MyBase.New()
        InitializeTableOptions
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeTableOptions()
        Me.TableName = "Orders"
        Me.SyncDirection = Global.Microsoft.Synchronization.Data.SyncDirection.Bidirectional
        Me.CreationOption = Global.Microsoft.Synchronization.Data.TableCreationOption.UploadExistingOrCreateNewTable
    End Sub

End Class


''' <summary>
''' Client-side provider over a SQL Server Compact database, inheriting SqlCeClientSyncProvider. The
''' only thing it adds is where its connection string comes from.
''' </summary>
Public Class ClientClientSyncProvider
Inherits Global.Microsoft.Synchronization.Data.Client.SqlCeClientSyncProvider

    ''' <summary>
    ''' With no argument, the connection string comes from the application settings.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' The setting _Northwind_sdfConnectionString is read once here, so a provider keeps the
        ' value it saw at construction.
        Me.ConnectionString = My.MySettings.Default._Northwind_sdfConnectionString
    End Sub

    Public Sub New(ByVal connectionString As String)
        MyBase.New
        ' Lets a caller point the provider at another database; ClientSyncAgent uses the
        ' parameterless form.
        Me.ConnectionString = connectionString
    End Sub

End Class


''' <summary>
''' Agent that joins the client and server providers to the three sync tables. Synchronize comes
''' from the SyncAgent base, and BeginSynchronize runs it on a background thread.
''' </summary>
Public Class ClientSyncAgent
Inherits Global.Microsoft.Synchronization.Data.SyncAgent

    ''' <summary>
    ''' Providers are set before tables, and both are in place before any call to Synchronize.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.InitializeSyncProviders
        Me.InitializeSyncTables
    End Sub

    ''' <summary>
    ''' Backing field for Default: it is created on first read and then reused, so every caller of
    ''' Default shares the same providers and tables, while New ClientSyncAgent builds a separate
    ''' agent.
    ''' </summary>
    Private Shared defaultInstance As ClientSyncAgent = Nothing

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared ReadOnly Property [Default]() As ClientSyncAgent
        Get
            ' Construction happens only on the first read, so no agent is built until Default is
            ' used.
            If (defaultInstance Is Nothing) Then
                defaultInstance = New ClientSyncAgent
            End If
            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' The field and SyncTables hold the same instance, and the property setter below keeps the two
    ''' in step.
    ''' </summary>
    Private _customersSyncTable As CustomersSyncTable

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property CustomersSyncTable() As CustomersSyncTable
        Get
            Return Me._customersSyncTable
        End Get
        Set
            ' Removing the old instance first keeps SyncTables from holding both the old and the
            ' new customers table. The replacement keeps whatever SyncGroup it already carries,
            ' because only InitializeSyncTables assigns the per-table groups.
            Me.SyncTables.Remove(Me._customersSyncTable)
            Me._customersSyncTable = value
            Me.SyncTables.Add(Me._customersSyncTable)
        End Set
    End Property

    Private _order_DetailsSyncTable As Order_DetailsSyncTable

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property Order_DetailsSyncTable() As Order_DetailsSyncTable
        Get
            Return Me._order_DetailsSyncTable
        End Get
        Set
            ' Same swap as for the customers table: the old instance leaves SyncTables and the new
            ' one joins it, with its SyncGroup left as the caller set it.
            Me.SyncTables.Remove(Me._order_DetailsSyncTable)
            Me._order_DetailsSyncTable = value
            Me.SyncTables.Add(Me._order_DetailsSyncTable)
        End Set
    End Property

    Private _ordersSyncTable As OrdersSyncTable

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property OrdersSyncTable() As OrdersSyncTable
        Get
            Return Me._ordersSyncTable
        End Get
        Set
            ' Same swap for the orders table.
            Me.SyncTables.Remove(Me._ordersSyncTable)
            Me._ordersSyncTable = value
            Me.SyncTables.Add(Me._ordersSyncTable)
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeSyncProviders()
        ' The server provider is a ClientServerSyncProvider. The client provider opens the local
        ' database through the connection string from the settings.
        Me.ServerSyncProvider = New ClientServerSyncProvider
        Me.ClientSyncProvider = New ClientClientSyncProvider
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeSyncTables()
        Me._customersSyncTable = New CustomersSyncTable
        ' Each table gets its own SyncGroup, so customers, orders and order details are not
        ' grouped together during a sync.
        Me._customersSyncTable.SyncGroup = New Global.Microsoft.Synchronization.Data.SyncGroup("CustomersSyncTableSyncGroup")
        ' Each table is added only after its SyncGroup is set, so it enters SyncTables already in
        ' its own group. The three are added in the order customers, order details, orders.
        Me.SyncTables.Add(Me._customersSyncTable)
        Me._order_DetailsSyncTable = New Order_DetailsSyncTable
        Me._order_DetailsSyncTable.SyncGroup = New Global.Microsoft.Synchronization.Data.SyncGroup("Order_DetailsSyncTableSyncGroup")
        Me.SyncTables.Add(Me._order_DetailsSyncTable)
        Me._ordersSyncTable = New OrdersSyncTable
        Me._ordersSyncTable.SyncGroup = New Global.Microsoft.Synchronization.Data.SyncGroup("OrdersSyncTableSyncGroup")
        Me.SyncTables.Add(Me._ordersSyncTable)
    End Sub


    ''' <summary>
    ''' Starts a sync on a thread-pool thread and returns at once. The caller can attach
    ''' RunWorkerCompleted to the returned worker, and an exception from Synchronize is reported
    ''' there through the Error property rather than thrown to the caller.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Function BeginSynchronize() As System.ComponentModel.BackgroundWorker
        ' A new worker is made on each call, so every call starts its own sync.
        Dim _backgroundWorker As New System.ComponentModel.BackgroundWorker
        ' The handler is attached before RunWorkerAsync so that DoWork is already wired when the
        ' worker starts.
        AddHandler _backgroundWorker.DoWork, AddressOf AsyncBackgroundTask
        _backgroundWorker.RunWorkerAsync()
        Return _backgroundWorker
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub AsyncBackgroundTask(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' The statistics that Synchronize returns are not stored in e.Result, so
        ' RunWorkerCompleted sees Nothing as the result.
        Me.Synchronize()
    End Sub

End Class

''' <summary>
''' Server-side adapter for Northwind.dbo.Customers. The insert, update and delete commands apply
''' client changes, the conflict commands fetch the server's copy of one row, and the incremental
''' commands select rows whose CreationDate, LastEditDate or DeletionDate falls between two DateTime
''' anchors.
''' </summary>
Public Class CustomersSyncAdapter
Inherits Global.Microsoft.Synchronization.Data.Server.SyncAdapter

    Public Sub New()
        MyBase.New()
        InitializeCommands
        InitializeAdapterProperties
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeCommands()

        ' Create adapter commands.

        Me.InsertCommand = New Global.System.Data.SqlClient.SqlCommand
        ' @sync_rowcount reports how many rows the statement touched, and the sync framework reads
        ' it to decide whether the insert applied.
        Me.InsertCommand.CommandText = "INSERT INTO Northwind.dbo.Customers ([CustomerID], [CompanyName], [ContactName]" & _
            ", [ContactTitle], [Address], [City], [Region], [PostalCode], [Country], [Phone]," & _
            " [Fax], [LastEditDate], [CreationDate]) VALUES (@CustomerID, @CompanyName, @Cont" & _
            "actName, @ContactTitle, @Address, @City, @Region, @PostalCode, @Country, @Phone" & _
            ", @Fax, @LastEditDate, @CreationDate) SET @sync_rowcount = @@rowcount"
        ' CommandType.Text runs the batch as written, so the trailing SET @sync_rowcount runs
        ' right after the INSERT and reflects it.
        Me.InsertCommand.CommandType = Global.System.Data.CommandType.Text
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CustomerID", Global.System.Data.SqlDbType.NChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CompanyName", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ContactName", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ContactTitle", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Address", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@City", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Region", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PostalCode", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Country", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Phone", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Fax", Global.System.Data.SqlDbType.NVarChar))
        ' Both dates are inserted from the client's values, so the row's place in later download
        ' windows depends on the timestamps the client sends, not on when the insert ran.
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LastEditDate", Global.System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CreationDate", Global.System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_rowcount", Global.System.Data.SqlDbType.Int))
        ' Output direction lets the value set inside the batch be read back after the command
        ' runs.
        Me.InsertCommand.Parameters("@sync_rowcount").Direction = Global.System.Data.ParameterDirection.Output
        ' The same anchor guard as the update applies: a row edited on the server since the client
        ' last received changes is not deleted unless the write is forced.
        Me.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand
        ' Example: with a last received anchor of 10:00, a server row last edited at 10:03 fails
        ' the guard, no row is deleted and @sync_rowcount is 0. With @sync_force_write set to 1,
        ' the same row is deleted. A CustomerID with no row at all also gives 0.
        Me.DeleteCommand.CommandText = "DELETE FROM Northwind.dbo.Customers WHERE ([CustomerID] = @CustomerID) AND (@syn" & _
            "c_force_write = 1 OR (LastEditDate <= @sync_last_received_anchor)) SET @sync_row" & _
            "count = @@rowcount"
        Me.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CustomerID", Global.System.Data.SqlDbType.NChar))
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_force_write", Global.System.Data.SqlDbType.Bit))
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_rowcount", Global.System.Data.SqlDbType.Int))
        Me.DeleteCommand.Parameters("@sync_rowcount").Direction = Global.System.Data.ParameterDirection.Output
        ' A server row edited after the client's last received anchor is left unchanged unless
        ' @sync_force_write is 1. The resulting zero @sync_rowcount tells the sync framework the
        ' write did not apply.
        Me.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand
        ' CreationDate is not written, so an edited row keeps its creation time and is never
        ' picked up again by the inserts query.
        Me.UpdateCommand.CommandText = "UPDATE Northwind.dbo.Customers SET [CompanyName] = @CompanyName, [ContactName] = " & _
            "@ContactName, [ContactTitle] = @ContactTitle, [Address] = @Address, [City] = @Ci" & _
            "ty, [Region] = @Region, [PostalCode] = @PostalCode, [Country] = @Country, [Phone" & _
            "] = @Phone, [Fax] = @Fax, [LastEditDate] = @LastEditDate WHERE ([CustomerID] = @" & _
            "CustomerID) AND (@sync_force_write = 1 OR (LastEditDate <= @sync_last_received_" & _
            "anchor)) SET @sync_rowcount = @@rowcount"
        Me.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CompanyName", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ContactName", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ContactTitle", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Address", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@City", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Region", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PostalCode", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Country", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Phone", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Fax", Global.System.Data.SqlDbType.NVarChar))
        ' LastEditDate is taken from the client, and the guard uses <=, so a server row stamped
        ' exactly at the anchor is still overwritten. For example, a row at 10:00 with an anchor
        ' of 10:00 is updated.
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LastEditDate", Global.System.Data.SqlDbType.DateTime))
        ' SqlClient binds parameters by name, so their order here does not have to match the order
        ' in the command text.
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CustomerID", Global.System.Data.SqlDbType.NChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_force_write", Global.System.Data.SqlDbType.Bit))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_rowcount", Global.System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters("@sync_rowcount").Direction = Global.System.Data.ParameterDirection.Output
        ' Deleted customers are looked up in Customers_Deleted, which this code reads but does not
        ' fill.
        Me.SelectConflictDeletedRowsCommand = New Global.System.Data.SqlClient.SqlCommand
        ' Looks up the deletion record for one CustomerID. Together with the next command, it
        ' gives the server's side of a row: either its DeletionDate here or its current column
        ' values from Customers.
        Me.SelectConflictDeletedRowsCommand.CommandText = "SELECT [CustomerID], [DeletionDate] FROM Customers_Deleted WHERE ([CustomerID] = @" & _
            "CustomerID)"
        Me.SelectConflictDeletedRowsCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectConflictDeletedRowsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CustomerID", Global.System.Data.SqlDbType.NChar))
        Me.SelectConflictUpdatedRowsCommand = New Global.System.Data.SqlClient.SqlCommand
        ' Returns the full current server row for one CustomerID, with the same columns that the
        ' incremental selects return.
        Me.SelectConflictUpdatedRowsCommand.CommandText = "SELECT [CustomerID], [CompanyName], [ContactName], [ContactTitle], [Address], [Ci" & _
            "ty], [Region], [PostalCode], [Country], [Phone], [Fax], [LastEditDate], [Creatio" & _
            "nDate] FROM Northwind.dbo.Customers WHERE ([CustomerID] = @CustomerID)"
        Me.SelectConflictUpdatedRowsCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectConflictUpdatedRowsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CustomerID", Global.System.Data.SqlDbType.NChar))
        Me.SelectIncrementalInsertsCommand = New Global.System.Data.SqlClient.SqlCommand
        ' Each window is open at the last anchor and closed at the new one, so a row stamped
        ' exactly at an anchor falls into one window only. With a null last anchor, the comparison
        ' is unknown and no rows match.
        Me.SelectIncrementalInsertsCommand.CommandText = "SELECT [CustomerID], [CompanyName], [ContactName], [ContactTitle], [Address], [Ci" & _
            "ty], [Region], [PostalCode], [Country], [Phone], [Fax], [LastEditDate], [Creatio" & _
            "nDate] FROM Northwind.dbo.Customers WHERE (CreationDate > @sync_last_received_an" & _
            "chor AND CreationDate <= @sync_new_received_anchor)"
        Me.SelectIncrementalInsertsCommand.CommandType = Global.System.Data.CommandType.Text
        ' Both anchors are DateTime, matching the CreationDate comparisons in the window.
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalDeletesCommand = New Global.System.Data.SqlClient.SqlCommand
        ' When the last received anchor is null, this returns no rows, so no deletions are sent on
        ' a sync with no earlier anchor.
        Me.SelectIncrementalDeletesCommand.CommandText = "SELECT [CustomerID], [DeletionDate] FROM Customers_Deleted WHERE (@sync_last_rece" & _
            "ived_anchor IS NOT NULL AND DeletionDate > @sync_last_received_anchor AND Deleti" & _
            "onDate <= @sync_new_received_anchor)"
        ' Example: with a last anchor of 10:00 and a new anchor of 10:05, a deletion at 10:05 is
        ' sent now, while one at exactly 10:00 belonged to the previous window, which ended at
        ' 10:00.
        Me.SelectIncrementalDeletesCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalUpdatesCommand = New Global.System.Data.SqlClient.SqlCommand
        ' A row created before the last anchor and edited inside the window is sent here. For
        ' example, a row created at 9:00 and edited at 10:03 goes down as an update when the
        ' anchors are 10:00 and 10:05.
        Me.SelectIncrementalUpdatesCommand.CommandText = "SELECT [CustomerID], [CompanyName], [ContactName], [ContactTitle], [Address], [Ci" & _
            "ty], [Region], [PostalCode], [Country], [Phone], [Fax], [LastEditDate], [Creatio" & _
            "nDate] FROM Northwind.dbo.Customers WHERE (LastEditDate > @sync_last_received_an" & _
            "chor AND LastEditDate <= @sync_new_received_anchor AND CreationDate <= @sync_las" & _
            "t_received_anchor)"
        ' Rows created inside the window are left out here because the inserts query already sends
        ' them. For example, with a last anchor of 10:00 and a new anchor of 10:05, a row created
        ' at 10:02 and edited at 10:04 goes down once as an insert, not also as an update.
        Me.SelectIncrementalUpdatesCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeAdapterProperties()
        ' This must equal the TableName of CustomersSyncTable, because the adapter is matched to
        ' its sync table by that name.
        Me.TableName = "Customers"
    End Sub

End Class
End Namespace
