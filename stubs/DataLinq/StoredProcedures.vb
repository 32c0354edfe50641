' Part of the System.Data.Linq stand-in: stored procedure calls. A method that carries
' StoredProcedureAttribute hands itself to ExecuteMethodCall, which calls the procedure with the
' arguments bound by their ParameterAttribute names (MariaDB's own parameter names lack the '@').
' ByRef parameters are output parameters, read back by GetParameterValue. A procedure here has
' no return value of its own, so ReturnValue is the number of rows it affected.
Namespace System.Data.Linq

    <AttributeUsage(AttributeTargets.Method)>
    Public Class StoredProcedureAttribute
        Inherits Attribute
        Public Property Name As String
    End Class

    <AttributeUsage(AttributeTargets.Parameter Or AttributeTargets.ReturnValue)>
    Public Class ParameterAttribute
        Inherits Attribute
        Public Property Name As String
        Public Property DBType As String
    End Class

    Public Interface IQueryResults(Of T)
        Inherits IEnumerable(Of T)
    End Interface

    Public Interface IExecuteResults
        ReadOnly Property ReturnValue As Object
        Function GetParameterValue(ByVal parameterIndex As Integer) As Object
    End Interface

    Friend NotInheritable Class QueryResults(Of T)
        Implements IQueryResults(Of T)

        Private ReadOnly rows As List(Of T)

        Public Sub New(ByVal rows As List(Of T))
            Me.rows = rows
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return rows.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Friend NotInheritable Class ExecuteResults
        Implements IExecuteResults

        Private ReadOnly rowsAffected As Integer
        Private ReadOnly parameters As IDbDataParameter()

        Public Sub New(ByVal rowsAffected As Integer, ByVal parameters As IDbDataParameter())
            Me.rowsAffected = rowsAffected
            Me.parameters = parameters
        End Sub

        Public ReadOnly Property ReturnValue As Object Implements IExecuteResults.ReturnValue
            Get
                Return rowsAffected
            End Get
        End Property

        Public Function GetParameterValue(ByVal parameterIndex As Integer) As Object Implements IExecuteResults.GetParameterValue
            Dim v As Object = parameters(parameterIndex).Value
            Return If(v Is DBNull.Value, Nothing, v)
        End Function
    End Class

    Partial Public Class DataContext

        Private Function ProcedureCommand(ByVal method As MethodInfo, ByVal args As Object()) As IDbCommand
            Dim sp As StoredProcedureAttribute = DirectCast(method.GetCustomAttributes(GetType(StoredProcedureAttribute), True)(0), StoredProcedureAttribute)
            Dim cmd As IDbCommand = Command(MetaTable.LocalName(sp.Name).Trim("["c, "]"c), New Object() {})
            cmd.CommandType = CommandType.StoredProcedure
            Dim params As ParameterInfo() = method.GetParameters()
            For i As Integer = 0 To params.Length - 1
                Dim pa As ParameterAttribute = params(i).GetCustomAttributes(GetType(ParameterAttribute), True).Cast(Of ParameterAttribute)().FirstOrDefault()
                Dim p As IDbDataParameter = cmd.CreateParameter()
                p.ParameterName = If(pa IsNot Nothing AndAlso pa.Name IsNot Nothing, pa.Name, "@" & params(i).Name)
                p.Value = If(args(i), DBNull.Value)
                If params(i).ParameterType.IsByRef Then p.Direction = ParameterDirection.InputOutput
                cmd.Parameters.Add(p)
                If Log IsNot Nothing Then Log.WriteLine("-- {0}: [{1}]", p.ParameterName, args(i))
            Next
            Return cmd
        End Function

        ' Rows of a mapped table become the context's entities; other rows become new objects
        ' whose columns are filled by name.
        Protected Function ExecuteMethodCall(Of T)(ByVal instance As Object, ByVal methodInfo As MethodInfo, ByVal ParamArray parameters As Object()) As IQueryResults(Of T)
            Dim meta As MetaTable = MetaTable.Get(GetType(T))
            ' All rows are read before the reader closes, so the results can be enumerated again
            ' and again. LINQ to SQL's procedure results instead stream from the open reader and
            ' can be enumerated only once.
            Dim rows As New List(Of Object())
            Using cmd As IDbCommand = ProcedureCommand(methodInfo, parameters), r As IDataReader = cmd.ExecuteReader()
                Dim ordinals As Integer() = meta.Columns.Select(Function(c) r.GetOrdinal(c.Name)).ToArray()
                While r.Read()
                    rows.Add(ordinals.Select(Function(o) r.GetValue(o)).ToArray())
                End While
            End Using
            If meta.IsTable Then Return New QueryResults(Of T)(rows.Select(Function(row) DirectCast(Materialize(meta, row), T)).ToList())
            Return New QueryResults(Of T)(rows.Select(Function(row) DirectCast(meta.Create(row), T)).ToList())
        End Function

        Protected Function ExecuteMethodCall(ByVal instance As Object, ByVal methodInfo As MethodInfo, ByVal ParamArray parameters As Object()) As IExecuteResults
            Using cmd As IDbCommand = ProcedureCommand(methodInfo, parameters)
                Dim affected As Integer = cmd.ExecuteNonQuery()
                Return New ExecuteResults(affected, cmd.Parameters.Cast(Of IDbDataParameter)().ToArray())
            End Using
        End Function
    End Class

End Namespace
