' Stand-in for Oracle.ManagedDataAccess over Npgsql: an OracleConnection opens the local PostgreSQL
' database as the user named in "Data Source=...;User Id=...;Password=...". The data source names the
' Oracle service and is kept for DataSource; the server is 127.0.0.1:5432, database ccm (db/start.sh).
Imports Npgsql
Imports Npgsql.TypeHandlers
Imports Npgsql.TypeMapping

Namespace Oracle.ManagedDataAccess.Client
    Public NotInheritable Class OracleConnection
        Inherits DbConnection
        Implements ICloneable

        Private _connectionString As String = ""
        Private _dataSource As String = ""
        Friend Npg As NpgsqlConnection
        Friend CurrentTransaction As OracleTransaction

        Shared Sub New()
            ' orafce's own text types, read as text.
            For Each name In {"varchar2", "nvarchar2"}
                NpgsqlConnection.GlobalTypeMapper.AddMapping(New NpgsqlTypeMappingBuilder() With {
                    .PgTypeName = name, .TypeHandlerFactory = New TextHandlerFactory()}.Build())
            Next
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                _connectionString = If(value, "")
            End Set
        End Property

        ''' <summary>Builds the Npgsql connection string from the Oracle one.</summary>
        Private Function PgConnectionString() As String
            Dim ora As New DbConnectionStringBuilder()
            ora.ConnectionString = _connectionString
            Dim pg As New NpgsqlConnectionStringBuilder()
            pg.Host = "127.0.0.1"
            pg.Port = 5432
            pg.Database = "ccm"
            _dataSource = ""
            Dim value As Object = Nothing
            If ora.TryGetValue("data source", value) Then _dataSource = CStr(value)
            ' Oracle user names are not case-sensitive; PostgreSQL keeps unquoted names in lower case.
            If ora.TryGetValue("user id", value) Then pg.Username = CStr(value).Trim().ToLowerInvariant()
            ' Logons are not case-sensitive either (the screens lower-case the passwords they check: FrmChangePswd,
            ' frmRelogin); db/ keeps every password in lower case.
            If ora.TryGetValue("password", value) Then pg.Password = CStr(value).ToLowerInvariant()
            If ora.TryGetValue("pooling", value) Then pg.Pooling = Convert.ToBoolean(value)
            If ora.TryGetValue("connection timeout", value) Then pg.Timeout = Math.Max(1, Math.Min(1024, CInt(value)))
            Return pg.ConnectionString
        End Function

        Public Overrides Sub Open()
            If State <> ConnectionState.Closed Then
                Throw New InvalidOperationException("Connection is already open")
            End If
            Try
                Npg = New NpgsqlConnection(PgConnectionString())
                Npg.Open()
                If OracleSql.Links Is Nothing Then OracleSql.Links = ReadLinks(Npg)
            Catch ex As Exception
                If Npg IsNot Nothing Then Npg.Dispose()
                Npg = Nothing
                Throw OracleException.From(ex)
            End Try
        End Sub

        ''' <summary>The database's links and the user each logs in as (user_db_links), whose schema a name over the link is in.</summary>
        Private Shared Function ReadLinks(connection As NpgsqlConnection) As Dictionary(Of String, String)
            Dim links As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Try
                Using cmd As New NpgsqlCommand("SELECT db_link, username FROM user_db_links", connection), r = cmd.ExecuteReader()
                    While r.Read()
                        links(r.GetString(0)) = r.GetString(1)
                    End While
                End Using
            Catch ex As PostgresException
            End Try
            Return links
        End Function

        ''' <summary>
        ''' Opens with the current credentials and changes the user's password to newPassword. The sessions pooled under
        ''' the old password are given up, so that the old password no longer logs in, as on Oracle.
        ''' </summary>
        Public Sub OpenWithNewPassword(newPassword As String)
            Open()
            Try
                Using cmd As New NpgsqlCommand("ALTER USER CURRENT_USER PASSWORD '" & newPassword.ToLowerInvariant().Replace("'", "''") & "'", Npg)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Close()
                Throw OracleException.From(ex)
            End Try
            NpgsqlConnection.ClearPool(Npg)
            Dim ora As New DbConnectionStringBuilder() With {.ConnectionString = _connectionString}
            ora("Password") = newPassword
            _connectionString = ora.ConnectionString
        End Sub

        Public Overrides Sub Close()
            CurrentTransaction = Nothing
            If Npg IsNot Nothing Then
                Npg.Close()
                Npg.Dispose()
                Npg = Nothing
            End If
        End Sub

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If Npg Is Nothing Then Return ConnectionState.Closed
                Return If(Npg.State = ConnectionState.Closed, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return _dataSource
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return If(Npg Is Nothing, "", Npg.Database)
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return If(Npg Is Nothing, "", Npg.ServerVersion)
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Public Shadows Function BeginTransaction() As OracleTransaction
            Return BeginTransaction(IsolationLevel.ReadCommitted)
        End Function

        Public Shadows Function BeginTransaction(isolationLevel As IsolationLevel) As OracleTransaction
            Return CType(BeginDbTransaction(isolationLevel), OracleTransaction)
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            If State <> ConnectionState.Open Then Throw New InvalidOperationException("Connection must be open")
            If isolationLevel = IsolationLevel.Unspecified Then isolationLevel = IsolationLevel.ReadCommitted
            CurrentTransaction = New OracleTransaction(Me, Npg.BeginTransaction(isolationLevel))
            Return CurrentTransaction
        End Function

        Public Shadows Function CreateCommand() As OracleCommand
            Return New OracleCommand() With {.Connection = Me}
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Public Function Clone() As Object Implements ICloneable.Clone
            Return New OracleConnection(_connectionString)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
