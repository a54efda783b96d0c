Option Compare Text
Imports WindowsApplication1
Imports CCMService.Common
Namespace Global.A
''' <summary>
''' Module-level data access wrapper; all calls except the credential test and direct query go
''' through one shared connection.
''' </summary>
Module SharedConnectionAccess
    Dim activeConnection As LDconnection
    Dim defaultConnectionString As String = "Provider=MSDAORA.1;Password=<password>;User ID=server;Data Source=serv4"
    Dim statusText As String = String.Empty

    Friend Function OpenSharedConnection(ByVal userId As String, ByVal password As String, ByVal dataSource As String, ByRef message As String, ByVal connectOption As String) As Boolean
        ' Replaces the shared connection used by every other function here, so this must run
        ' before any of them, or they fail on Nothing.
        activeConnection = New LDconnection
        ' Only the exact setting "1" enables logging; a missing key reads as Nothing and logs
        ' nothing. The password is written as asterisks.
        If System.Configuration.ConfigurationManager.AppSettings("Debug") = "1" Then
            Logger.WriteLog(LogCategory.Exec, userId & " : " & "****" & " : " & dataSource)
        End If
        Return activeConnection.LD_Connect(userId, password, dataSource, message, connectOption)
    End Function

    ''' <summary>
    ''' Tests credentials on a throwaway connection and leaves the shared one untouched. If an
    ''' exception occurs before the connect call returns, the result stays False.
    ''' </summary>
    Friend Function TestDatabaseLogin(ByVal userId As String, ByVal password As String, ByVal dataSource As String, ByRef message As String, ByVal connectOption As String) As Boolean
        Dim connected As Boolean
        Try
            Dim conn As New LDconnection
            connected = conn.LD_Connect(userId, password, dataSource, message, connectOption)
            conn.LD_Disconnect()
            conn = Nothing
        Catch ex As Exception
            ReportException(ex, Nothing)
        End Try
        Return connected
    End Function

    Friend Function CloseSharedConnection() As Boolean
        Return activeConnection.LD_Disconnect()
    End Function

    Friend Function ExecuteSharedSql(ByVal sql As String) As String
        Return activeConnection.ldexecute(sql, mcLoginUserName, mcLoginPassword, mcDataStrings(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952))
    End Function

    Friend Function ExecuteSqlOnConnection(ByVal sql As String, ByVal connection As Oracle.ManagedDataAccess.Client.OracleConnection) As String
        Return activeConnection.LDExecuteAsync(sql, mcLoginUserName, mcLoginPassword, mcDataStrings(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), connection)
    End Function

    Friend Function ExecuteScalarSql(ByVal sql As String) As String
        Return activeConnection.LDScalar(sql, mcLoginUserName, mcLoginPassword, mcDataStrings(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952))
    End Function

    Friend Function ExecuteBlobStatement(ByVal sql As String, ByVal blobParameter As String, ByVal blobData As String) As String
        Return activeConnection.LDExecuteBlob(sql, 0, mcLoginUserName, mcLoginPassword, mcDataStrings(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), blobParameter, blobData)
    End Function

    Friend Function FetchDataTableChecked(ByVal sql As String, ByRef status As String) As DataTable
        Dim table As DataTable = activeConnection.LD_DataTable(sql, mcLoginUserName, mcLoginPassword, mcDataStrings(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), status, Nothing, "dt")
        If System.Configuration.ConfigurationManager.AppSettings("Debug") = "1" Then
            Logger.WriteLog(LogCategory.Select, sql)
        End If
        ' The status must come back at least two characters long and starts with "OK" on success.
        ' Any other prefix is logged and shown to the user with the SQL.
        If status.Substring(0, 2) <> "OK" Then
            Logger.WriteLog(LogCategory.Error, status.Trim)
            Logger.WriteLog(LogCategory.Select, sql)
            ' The text after the two-character prefix is the message shown to the user.
            Dim shown As Boolean = ErrorReporter.ReportErrorDetails(0, status.Substring(2) & vbCrLf & sql, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609629), mcLoginUserName, Nothing)
        End If
        Return table

    End Function

    Friend Function FetchDataTableOnConnection(ByVal sql As String, ByRef status As String, ByVal connection As Oracle.ManagedDataAccess.Client.OracleConnection) As DataTable
        Dim table As DataTable = activeConnection.LDDataTableAsync(sql, mcLoginUserName, mcLoginPassword, mcDataStrings(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), status, connection, Nothing)
        If System.Configuration.ConfigurationManager.AppSettings("Debug") = "1" Then
            Logger.WriteLog(LogCategory.Select, sql)
        End If
        If status.Substring(0, 2) <> "OK" Then
            Logger.WriteLog(LogCategory.Error, status.Trim)
            Logger.WriteLog(LogCategory.Select, sql)
            Dim shown As Boolean = ErrorReporter.ReportErrorDetails(0, status.Substring(2) & vbCrLf & sql, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609629), mcLoginUserName, Nothing)
        End If
        Return table
    End Function

    ''' <summary>
    ''' Connects with the given credentials instead of the shared connection settings, but still
    ''' reports errors the same way.
    ''' </summary>
    Friend Function FetchDataTableWithLogin(ByVal sql As String, ByVal userId As String, ByVal password As String, ByVal dataSource As String, ByRef status As String) As DataTable
        Dim table As DataTable = activeConnection.LDDirectDataTable(sql, userId, password, dataSource, status, Nothing)
        If System.Configuration.ConfigurationManager.AppSettings("Debug") = "1" Then
            Logger.WriteLog(LogCategory.Select, sql)
        End If
        If status.Substring(0, 2) <> "OK" Then
            Logger.WriteLog(LogCategory.Error, status.Trim)
            Logger.WriteLog(LogCategory.Select, sql)
            ErrorReporter.ReportErrorDetails(0, status.Substring(2) & vbCrLf & sql, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609629), mcLoginUserName, Nothing)
        End If
        Return table
    End Function

    Friend Function ExecuteStoredProcedure(procedureName As String, parameters As ArrayList, mode As Long) As Object
        ' Logs only the procedure name, never its parameters.
        If System.Configuration.ConfigurationManager.AppSettings("Debug") = "1" Then
            Logger.WriteLog(LogCategory.Exec, procedureName)
        End If
        Return activeConnection.LDExecProcedure(procedureName, parameters, mcLoginUserName, mcLoginPassword, mcDataStrings(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), mode, Nothing)
    End Function

    Friend Function ExecuteStoredProcedureOnConnection(procedureName As String, parameters As ArrayList, mode As Long, connection As Oracle.ManagedDataAccess.Client.OracleConnection) As Object
        Return activeConnection.LDExecProcedureAsync(procedureName, parameters, mcLoginUserName, mcLoginPassword, mcDataStrings(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), mode, connection, "")
    End Function

    ''' <summary>
    ''' Any exception is swallowed and returns Nothing without being reported, so callers must check
    ''' for Nothing as well as the status.
    ''' </summary>
    Friend Function RunProcedureDataSetOnConnection(procedureName As String, parameters As ArrayList, mode As Long, outputParameters As ArrayList, ByRef status As String, ByVal connection As Oracle.ManagedDataAccess.Client.OracleConnection) As DataSet
        Try
            Return activeConnection.LDExecProcedureTempAsync(procedureName, parameters, mcLoginUserName, mcLoginPassword, mcDataStrings(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), mode, outputParameters, status, connection)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Friend Function RunProcedureDataSet(ByVal procedureName As String, ByVal parameters As ArrayList, ByVal mode As Long, ByVal outputParameters As ArrayList, ByRef status As String) As DataSet
        Dim ds As DataSet
        Try
            ' If this throws, the exception is reported and Nothing is returned.
            ds = activeConnection.LDExecProcedureTemp(procedureName, parameters, mcLoginUserName, mcLoginPassword, mcDataStrings(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), mode, outputParameters, status)
        Catch ex As Exception
            ReportException(ex, Nothing)
        End Try
        Return ds
    End Function


    ''' <summary>
    ''' No debug logging here, and the statements in the list are not shown on error.
    ''' </summary>
    Friend Function FetchDataSetForSqlList(ByVal sqlList As ArrayList, ByRef status As String) As DataSet
        Dim ds As New DataSet
        ds = activeConnection.LDDataSet(mcLoginUserName, mcLoginPassword, mcDataStrings(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), sqlList, status, Nothing)
        ' Success is again an "OK" prefix.
        If status.Substring(0, 2) <> "OK" Then
            Logger.WriteLog(LogCategory.Error, status.Trim)
            ' Drops the first seven characters of the status, so an error status must be at least
            ' that long.
            Dim shown As Boolean = ErrorReporter.ReportErrorDetails(0, status.Substring(7), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609629), mcLoginUserName, Nothing)
        End If
        Return ds
    End Function

    Friend Function cf6446b7e9df0d038e7ddfb254bfc9c5b(ByVal id As Integer, ByVal firstText As String, ByVal secondText As String, ByVal flag As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' Unlike the similar function above, this one neither logs nor shows errors, so the caller
    ''' must inspect the status itself.
    ''' </summary>
    Friend Function FetchDataTableSilently(ByVal sql As String, ByRef status As String) As DataTable
        Dim table As New DataTable
        table = activeConnection.LD_DataTable(sql, mcLoginUserName, mcLoginPassword, mcDataStrings(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), status, Nothing, "dt")
        Return table
    End Function


End Module
End Namespace
