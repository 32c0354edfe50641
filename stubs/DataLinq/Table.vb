' Part of the System.Data.Linq stand-in: Table(Of T) and the queries over it. A query runs its
' operators over the rows that the table reads (one SELECT of the whole table); its results are
' held in a list, so that data binding can walk them again. A Table is a list source: rows that
' a bound grid adds or removes are inserted or deleted on SubmitChanges.
Imports System.ComponentModel
Imports System.Linq.Expressions

Namespace System.Data.Linq

    Friend Interface ITable
        Function Rows() As IQueryable
    End Interface

    Public NotInheritable Class Table(Of T As Class)
        Implements IOrderedQueryable(Of T), IListSource, ITable

        Private ReadOnly context As DataContext

        Friend Sub New(ByVal context As DataContext)
            Me.context = context
        End Sub

        ' Marks the entity for insertion; SubmitChanges inserts it.
        Public Sub Add(ByVal entity As T)
            context.MarkNew(entity)
        End Sub

        ' Marks the entity for deletion; SubmitChanges deletes it.
        Public Sub Remove(ByVal entity As T)
            context.MarkDeleted(entity)
        End Sub

        Private Function Rows() As IQueryable Implements ITable.Rows
            Return context.Query(MetaTable.Get(GetType(T)), Nothing, New Object() {}).Cast(Of T)().ToList().AsQueryable()
        End Function

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return DirectCast(Rows(), IEnumerable(Of T)).GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Private ReadOnly Property Expression As Expression Implements IQueryable.Expression
            Get
                Return Expression.Constant(Me)
            End Get
        End Property

        Private ReadOnly Property ElementType As Type Implements IQueryable.ElementType
            Get
                Return GetType(T)
            End Get
        End Property

        Private ReadOnly Property Provider As IQueryProvider Implements IQueryable.Provider
            Get
                Return New QueryProvider()
            End Get
        End Property

        Private ReadOnly Property ContainsListCollection As Boolean Implements IListSource.ContainsListCollection
            Get
                Return False
            End Get
        End Property

        Private Function GetList() As IList Implements IListSource.GetList
            Return New TableList(context, Me.ToList())
        End Function

        Private NotInheritable Class TableList
            Inherits BindingList(Of T)

            Private ReadOnly context As DataContext

            Public Sub New(ByVal context As DataContext, ByVal rows As IList(Of T))
                MyBase.New(rows)
                Me.context = context
            End Sub

            Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
                MyBase.InsertItem(index, item)
                context.MarkNew(item)
            End Sub

            Protected Overrides Sub RemoveItem(ByVal index As Integer)
                context.MarkDeleted(Me(index))
                MyBase.RemoveItem(index)
            End Sub
        End Class
    End Class

    Friend NotInheritable Class Query(Of T)
        Implements IOrderedQueryable(Of T), IListSource

        Private ReadOnly expr As Expression

        Public Sub New(ByVal expression As Expression)
            expr = expression
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return New QueryProvider().Execute(Of IEnumerable(Of T))(expr).ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Private ReadOnly Property Expression As Expression Implements IQueryable.Expression
            Get
                Return expr
            End Get
        End Property

        Private ReadOnly Property ElementType As Type Implements IQueryable.ElementType
            Get
                Return GetType(T)
            End Get
        End Property

        Private ReadOnly Property Provider As IQueryProvider Implements IQueryable.Provider
            Get
                Return New QueryProvider()
            End Get
        End Property

        Private ReadOnly Property ContainsListCollection As Boolean Implements IListSource.ContainsListCollection
            Get
                Return False
            End Get
        End Property

        Private Function GetList() As IList Implements IListSource.GetList
            ' A query bound to a grid gets a plain List with no change notifications or sorting,
            ' whereas LINQ to SQL hands a bound query a binding list.
            Return Me.ToList()
        End Function
    End Class

    ' Runs a query's operators with LINQ to Objects over the rows of the tables it names.
    Friend NotInheritable Class QueryProvider
        Inherits ExpressionVisitor
        Implements IQueryProvider

        Public Function CreateQuery(Of TElement)(ByVal expression As Expression) As IQueryable(Of TElement) Implements IQueryProvider.CreateQuery
            Return New Query(Of TElement)(expression)
        End Function

        Public Function CreateQuery(ByVal expression As Expression) As IQueryable Implements IQueryProvider.CreateQuery
            Dim element As Type = expression.Type.GetInterfaces().Concat({expression.Type}).First(
                Function(i) i.IsGenericType AndAlso i.GetGenericTypeDefinition() Is GetType(IEnumerable(Of ))).GetGenericArguments()(0)
            Return DirectCast(Activator.CreateInstance(GetType(Query(Of )).MakeGenericType(element), expression), IQueryable)
        End Function

        Public Function Execute(Of TResult)(ByVal expression As Expression) As TResult Implements IQueryProvider.Execute
            Return DirectCast(Execute(expression), TResult)
        End Function

        Public Function Execute(ByVal expression As Expression) As Object Implements IQueryProvider.Execute
            ' Every operator and method in the expression runs as compiled .NET code. Calls that
            ' LINQ to SQL cannot translate, and rejects with NotSupportedException, therefore work
            ' here. String comparisons follow .NET rules rather than the database collation.
            Return Global.System.Linq.Expressions.Expression.Lambda(Visit(expression)).Compile().DynamicInvoke()
        End Function

        Protected Overrides Function VisitConstant(ByVal node As ConstantExpression) As Expression
            Dim table As ITable = TryCast(node.Value, ITable)
            If table Is Nothing Then Return node
            Dim rows As IQueryable = table.Rows()
            Return Global.System.Linq.Expressions.Expression.Constant(rows, GetType(IQueryable(Of )).MakeGenericType(rows.ElementType))
        End Function
    End Class

End Namespace
