' Entity Framework ObjectContext for the Northwind model. It opens a connection and exposes one
' query root per entity set, and each root is built on demand with CreateQuery against the set
' name in the ClientEntities container. The three constructors differ only in where the connection
' comes from.
Imports System
Imports System.Data.Objects

Namespace NorthwindModel
    
    Public Class ClientEntities
        Inherits ObjectContext
    
        Public Sub New()
            ' "name=ClientEntities" looks up a named connection string in the application
            ' configuration. The second argument sets the default container, so set names such as
            ' "Categories" resolve without a prefix.
            MyBase.New("name=ClientEntities", "ClientEntities")
        End Sub
    
        Public Sub New(ByVal connectionString As String)
            MyBase.New(connectionString, "ClientEntities")
        End Sub
    
        Public Sub New(ByVal connection As System.Data.Common.DbConnection, ByVal workspace As System.Data.Metadata.Edm.MetadataWorkspace)
            ' The caller supplies both the connection and the metadata workspace, and unlike the
            ' other constructors no default container name is given.
            MyBase.New(connection, workspace)
        End Sub
    
        Public ReadOnly Property Categories() As ObjectQuery(Of Categories)
            Get
                ' Each read creates a new ObjectQuery, and nothing runs against the database until
                ' that query is enumerated.
                Return MyBase.CreateQuery(Of Categories)("Categories")
            End Get
        End Property
    
        Public ReadOnly Property Customers() As ObjectQuery(Of Customers)
            Get
                Return MyBase.CreateQuery(Of Customers)("Customers")
            End Get
        End Property
    
        Public ReadOnly Property Employees() As ObjectQuery(Of Employees)
            Get
                Return MyBase.CreateQuery(Of Employees)("Employees")
            End Get
        End Property
    
        Public ReadOnly Property Order_Details() As ObjectQuery(Of Order_Details)
            Get
                Return MyBase.CreateQuery(Of Order_Details)("Order_Details")
            End Get
        End Property
    
        Public ReadOnly Property Orders() As ObjectQuery(Of Orders)
            Get
                Return MyBase.CreateQuery(Of Orders)("Orders")
            End Get
        End Property
    
        Public ReadOnly Property Products() As ObjectQuery(Of Products)
            Get
                Return MyBase.CreateQuery(Of Products)("Products")
            End Get
        End Property
    
        Public ReadOnly Property Shippers() As ObjectQuery(Of Shippers)
            Get
                Return MyBase.CreateQuery(Of Shippers)("Shippers")
            End Get
        End Property
    
        Public ReadOnly Property Suppliers() As ObjectQuery(Of Suppliers)
            Get
                Return MyBase.CreateQuery(Of Suppliers)("Suppliers")
            End Get
        End Property
    
    End Class

End Namespace
