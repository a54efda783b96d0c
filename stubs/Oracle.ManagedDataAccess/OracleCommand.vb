' Stand-in for Oracle.ManagedDataAccess over Npgsql: an OracleCommand runs its SQL on the PostgreSQL
' connection. Text commands pass through OracleSql (":name" binds, the Oracle syntax that the
' project's SQL uses); stored procedures run as "CALL name(...)", Output arguments passed as NULL and
' read back from the row CALL returns; a RefCursor output is fetched inside the transaction.
Imports Npgsql
Imports NpgsqlTypes
Imports Oracle.ManagedDataAccess.Types

Namespace Oracle.ManagedDataAccess.Client
    Public NotInheritable Class OracleCommand
        Inherits DbCommand
        Implements ICloneable

        Private _connection As OracleConnection
        Private _transaction As OracleTransaction
        Private ReadOnly _parameters As New OracleParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, conn As OracleConnection)
            CommandText = cmdText
            _connection = conn
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None
        ''' <summary>Binds ":name" to the parameter of that name; otherwise binds go by position.</summary>
        Public Property BindByName As Boolean
        ''' <summary>With a count above 0 the parameter values are arrays and the statement runs once per element.</summary>
        Public Property ArrayBindCount As Integer

        Public Shadows Property Connection As OracleConnection
            Get
                Return _connection
            End Get
            Set(value As OracleConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = CType(value, OracleConnection)
            End Set
        End Property

        Public Shadows Property Transaction As OracleTransaction
            Get
                Return _transaction
            End Get
            Set(value As OracleTransaction)
                _transaction = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _transaction
            End Get
            Set(value As DbTransaction)
                _transaction = CType(value, OracleTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OracleParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OracleParameter()
        End Function

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim c As New OracleCommand(CommandText, _connection) With {
                .CommandType = CommandType, .CommandTimeout = CommandTimeout, .BindByName = BindByName,
                .ArrayBindCount = ArrayBindCount, .Transaction = _transaction}
            For Each p As OracleParameter In _parameters
                c.Parameters.Add(CType(p.Clone(), OracleParameter))
            Next
            Return c
        End Function

#Region "Execute"
        Public Shadows Function ExecuteReader() As OracleDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OracleDataReader
            Return CType(ExecuteDbDataReader(behavior), OracleDataReader)
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Try
                If CommandType = CommandType.StoredProcedure Then
                    Dim tables = RunProcedure()
                    If tables.Count = 0 Then tables.Add(New DataTable())
                    Return New OracleDataReader(New DataTableReader(tables.ToArray()), Nothing)
                End If
                ' Oracle keeps a query's rows open beside the next command on the connection, where Npgsql allows
                ' one reader at a time: the rows are read at once, so a reader left open does not block the next.
                Using cmd = NewPgCommand(-1)
                    Using r = cmd.ExecuteReader(behavior)
                        Return New OracleDataReader(New DataTableReader(OracleDataReader.ToTable(r)), Nothing)
                    End Using
                End Using
            Catch ex As Exception
                Throw OracleException.From(ex)
            End Try
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Try
                If CommandType = CommandType.StoredProcedure Then
                    RunProcedure()
                    Return -1
                End If
                If ArrayBindCount <= 0 Then
                    Using cmd = NewPgCommand(-1)
                        Return cmd.ExecuteNonQuery()
                    End Using
                End If
                Dim total As Integer = 0
                For row As Integer = 0 To ArrayBindCount - 1
                    Using cmd = NewPgCommand(row)
                        total += cmd.ExecuteNonQuery()
                    End Using
                Next
                Return total
            Catch ex As Exception
                Throw OracleException.From(ex)
            End Try
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r = ExecuteReader()
                If r.Read() AndAlso r.FieldCount > 0 Then Return r.GetValue(0)
                Return Nothing
            End Using
        End Function

        Private Function OpenConnection() As NpgsqlConnection
            If _connection Is Nothing OrElse _connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("Connection must be open for this operation")
            End If
            Return _connection.Npg
        End Function

        Private Function NewCommand(sql As String) As NpgsqlCommand
            Dim npg = OpenConnection()
            Dim cmd As New NpgsqlCommand(sql, npg) With {.CommandTimeout = CommandTimeout}
            If _connection.CurrentTransaction IsNot Nothing Then cmd.Transaction = _connection.CurrentTransaction.Npg
            Return cmd
        End Function

        ''' <summary>The text command with its binds as Npgsql parameters (row: the array-bind element, or -1).</summary>
        Private Function NewPgCommand(row As Integer) As NpgsqlCommand
            Dim cmd = NewCommand("")
            Dim used As New Dictionary(Of OracleParameter, String)
            cmd.CommandText = OracleSql.Translate(CommandText,
                Function(name As String, position As Integer) As String
                    Dim p As OracleParameter = Nothing
                    If Not BindByName AndAlso position < _parameters.Count Then
                        p = _parameters(position)
                    ElseIf _parameters.Contains(name) Then
                        p = _parameters(name)
                    End If
                    If p Is Nothing Then Return ":" & name
                    If Not used.ContainsKey(p) Then
                        used(p) = "p" & used.Count
                        cmd.Parameters.Add(ToNpgsql(used(p), p, row))
                    End If
                    Return "@" & used(p)
                End Function)
            Return cmd
        End Function

        ''' <summary>
        ''' A bind value as Npgsql takes it: binary as bytea, anything else as text of unknown type, so
        ''' that the server converts it to the type the SQL needs as Oracle would; '' is NULL as in Oracle.
        ''' </summary>
        Private Shared Function ToNpgsql(name As String, p As OracleParameter, row As Integer) As NpgsqlParameter
            Dim v = p.Value
            If row >= 0 AndAlso TypeOf v Is Array AndAlso Not TypeOf v Is Byte() Then v = CType(v, Array).GetValue(row)
            Dim np As New NpgsqlParameter() With {.ParameterName = name}
            If TypeOf v Is Byte() Then
                np.NpgsqlDbType = NpgsqlDbType.Bytea
                np.Value = v
                Return np
            End If
            np.NpgsqlDbType = NpgsqlDbType.Unknown
            If TypeOf v Is DateTime Then
                v = CDate(v).ToString("yyyy-MM-dd HH:mm:ss.FFFFFFF", Globalization.CultureInfo.InvariantCulture)
            ElseIf TypeOf v Is IFormattable Then
                v = CType(v, IFormattable).ToString(Nothing, Globalization.CultureInfo.InvariantCulture)
            End If
            If v Is Nothing OrElse v Is DBNull.Value OrElse v.ToString() = "" Then
                np.Value = DBNull.Value
            Else
                np.Value = v.ToString()
            End If
            Return np
        End Function

        ''' <summary>
        ''' Runs the stored procedure; fills the Output parameters and returns the rows of each RefCursor
        ''' output as a table.
        ''' </summary>
        Private Function RunProcedure() As List(Of DataTable)
            Dim npg = OpenConnection()
            Dim tables As New List(Of DataTable)
            Dim ownTransaction As NpgsqlTransaction = Nothing
            If _connection.CurrentTransaction Is Nothing Then ownTransaction = npg.BeginTransaction()
            Try
                Dim args As New List(Of String)
                Dim outputs As New List(Of OracleParameter)
                Dim cmd = NewCommand("")
                For i As Integer = 0 To _parameters.Count - 1
                    Dim p = _parameters(i)
                    If p.Direction = ParameterDirection.ReturnValue Then Continue For
                    If p.Direction = ParameterDirection.Output Then
                        args.Add("NULL")
                    Else
                        args.Add("@p" & i)
                        cmd.Parameters.Add(ToNpgsql("p" & i, p, -1))
                    End If
                    If p.Direction <> ParameterDirection.Input Then outputs.Add(p)
                Next
                cmd.CommandText = "CALL " & OracleSql.ProcedureName(CommandText) & "(" & String.Join(", ", args) & ")"
                Dim values(outputs.Count - 1) As Object
                Using cmd
                    Using r = cmd.ExecuteReader()
                        If r.Read() Then
                            For k As Integer = 0 To Math.Min(outputs.Count, r.FieldCount) - 1
                                values(k) = r.GetValue(k)
                            Next
                        End If
                    End Using
                End Using
                For k As Integer = 0 To outputs.Count - 1
                    If outputs(k).OracleDbType = OracleDbType.RefCursor AndAlso TypeOf values(k) Is String Then
                        Using fetch = NewCommand("FETCH ALL FROM """ & CStr(values(k)).Replace("""", """""") & """")
                            Using r = New OracleDataReader(fetch.ExecuteReader(), Nothing)
                                Dim table = OracleDataReader.ToTable(r)
                                tables.Add(table)
                                outputs(k).Value = New OracleRefCursor(table)
                            End Using
                        End Using
                    Else
                        outputs(k).Value = If(values(k), DBNull.Value)
                    End If
                Next
                If ownTransaction IsNot Nothing Then ownTransaction.Commit()
                Return tables
            Catch
                If ownTransaction IsNot Nothing AndAlso ownTransaction.Connection IsNot Nothing Then ownTransaction.Rollback()
                Throw
            End Try
        End Function
#End Region
    End Class
End Namespace
