Option Compare Text
Imports WindowsApplication1
Imports CCMService.Common
Namespace Global.A
''' <summary>
''' Module-level data access wrapper; all calls except the credential test and direct query go
''' through one shared connection.
''' </summary>
Module cdbda802531b33d0a08c4f06d153c2f2f
    Dim activeConnection As LDconnection
    Dim defaultConnectionString As String = "Provider=MSDAORA.1;Password=<password>;User ID=server;Data Source=serv4"
    Dim statusText As String = String.Empty

    Friend Function c3dbb34909b56548d7cee47f83fc75127(ByVal userId As String, ByVal password As String, ByVal dataSource As String, ByRef message As String, ByVal connectOption As String) As Boolean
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
    Friend Function c04457b3f099dcca2ca8ac371e43fb2f7(ByVal userId As String, ByVal password As String, ByVal dataSource As String, ByRef message As String, ByVal connectOption As String) As Boolean
        Dim connected As Boolean
        Try
            Dim conn As New LDconnection
            connected = conn.LD_Connect(userId, password, dataSource, message, connectOption)
            conn.LD_Disconnect()
            conn = Nothing
        Catch ex As Exception
            c90c16509261287f1b6dea34b7519007c(ex, Nothing)
        End Try
        Return connected
    End Function

    Friend Function c7713debd0f657985185fd080d28396de() As Boolean
        Return activeConnection.LD_Disconnect()
    End Function

    Friend Function c8dc39990fe65500ac8838a67bceaf8bd(ByVal sql As String) As String
        Return activeConnection.ldexecute(sql, ce5e8b0f8e50cced981c60adbff5b6a8f, c74fbbcea1f7cab9c4ae6d7f2590d5c99, ce03666fac0abc2e8c311528751e0dcd2(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952))
    End Function

    Friend Function c34b32c02a0d89e6873e2eda0d29c4b82(ByVal sql As String, ByVal connection As Oracle.ManagedDataAccess.Client.OracleConnection) As String
        Return activeConnection.ldexecute(sql, ce5e8b0f8e50cced981c60adbff5b6a8f, c74fbbcea1f7cab9c4ae6d7f2590d5c99, ce03666fac0abc2e8c311528751e0dcd2(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952))
    End Function

    Friend Function ce519a23755ee100a59ce1cb3822a99d5(ByVal sql As String) As String
        Return activeConnection.LDScalar(sql, ce5e8b0f8e50cced981c60adbff5b6a8f, c74fbbcea1f7cab9c4ae6d7f2590d5c99, ce03666fac0abc2e8c311528751e0dcd2(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952))
    End Function

    Friend Function c5e87fefe48f0ea3928300e9bd6e357ff(ByVal sql As String, ByVal blobParameter As String, ByVal blobData As String) As String
        Return activeConnection.LDExecuteBlob(sql, 0, ce5e8b0f8e50cced981c60adbff5b6a8f, c74fbbcea1f7cab9c4ae6d7f2590d5c99, ce03666fac0abc2e8c311528751e0dcd2(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), blobParameter, blobData)
    End Function

    Friend Function cc3317f1845a0debce3c263c179362e7e(ByVal sql As String, ByRef status As String) As DataTable
        Dim table As DataTable = activeConnection.LD_DataTable(sql, ce5e8b0f8e50cced981c60adbff5b6a8f, c74fbbcea1f7cab9c4ae6d7f2590d5c99, ce03666fac0abc2e8c311528751e0dcd2(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), status, Nothing, "dt")
        If System.Configuration.ConfigurationManager.AppSettings("Debug") = "1" Then
            Logger.WriteLog(LogCategory.Select, sql)
        End If
        ' The status must come back at least two characters long and starts with "OK" on success.
        ' Any other prefix is logged and shown to the user with the SQL.
        If status.Substring(0, 2) <> "OK" Then
            Logger.WriteLog(LogCategory.Error, status.Trim)
            Logger.WriteLog(LogCategory.Select, sql)
            ' The text after the two-character prefix is the message shown to the user.
            Dim shown As Boolean = c515390881e243032b0653cc35568939a.cd216a9d82810d414a8a47dcaf00300dd(0, status.Substring(2) & vbCrLf & sql, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609629), ce5e8b0f8e50cced981c60adbff5b6a8f, Nothing)
        End If
        Return table

    End Function

    Friend Function c9408adbcba5c46e3ef2e3a4290493e45(ByVal sql As String, ByRef status As String, ByVal connection As Oracle.ManagedDataAccess.Client.OracleConnection) As DataTable
        Dim table As DataTable = activeConnection.LDDataTableAsync(sql, ce5e8b0f8e50cced981c60adbff5b6a8f, c74fbbcea1f7cab9c4ae6d7f2590d5c99, ce03666fac0abc2e8c311528751e0dcd2(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), status, connection, Nothing)
        If System.Configuration.ConfigurationManager.AppSettings("Debug") = "1" Then
            Logger.WriteLog(LogCategory.Select, sql)
        End If
        If status.Substring(0, 2) <> "OK" Then
            Logger.WriteLog(LogCategory.Error, status.Trim)
            Logger.WriteLog(LogCategory.Select, sql)
            Dim shown As Boolean = c515390881e243032b0653cc35568939a.cd216a9d82810d414a8a47dcaf00300dd(0, status.Substring(2) & vbCrLf & sql, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609629), ce5e8b0f8e50cced981c60adbff5b6a8f, Nothing)
        End If
        Return table
    End Function

    ''' <summary>
    ''' Connects with the given credentials instead of the shared connection settings, but still
    ''' reports errors the same way.
    ''' </summary>
    Friend Function caa99014d86789790f655f6b0e8a53232(ByVal sql As String, ByVal userId As String, ByVal password As String, ByVal dataSource As String, ByRef status As String) As DataTable
        Dim table As DataTable = activeConnection.LDDirectDataTable(sql, userId, password, dataSource, status, Nothing)
        If System.Configuration.ConfigurationManager.AppSettings("Debug") = "1" Then
            Logger.WriteLog(LogCategory.Select, sql)
        End If
        If status.Substring(0, 2) <> "OK" Then
            Logger.WriteLog(LogCategory.Error, status.Trim)
            Logger.WriteLog(LogCategory.Select, sql)
            c515390881e243032b0653cc35568939a.cd216a9d82810d414a8a47dcaf00300dd(0, status.Substring(2) & vbCrLf & sql, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609629), ce5e8b0f8e50cced981c60adbff5b6a8f, Nothing)
        End If
        Return table
    End Function

    Friend Function c09db220de19e9bf9f14cd85870595b40(procedureName As String, parameters As ArrayList, mode As Long) As Object
        ' Logs only the procedure name, never its parameters.
        If System.Configuration.ConfigurationManager.AppSettings("Debug") = "1" Then
            Logger.WriteLog(LogCategory.Exec, procedureName)
        End If
        Return activeConnection.LDExecProcedure(procedureName, parameters, ce5e8b0f8e50cced981c60adbff5b6a8f, c74fbbcea1f7cab9c4ae6d7f2590d5c99, ce03666fac0abc2e8c311528751e0dcd2(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), mode, Nothing)
    End Function

    Friend Function c0b63736caf51a8e554608b6e1b01d965(procedureName As String, parameters As ArrayList, mode As Long, connection As Oracle.ManagedDataAccess.Client.OracleConnection) As Object
        Return activeConnection.LDExecProcedureAsync(procedureName, parameters, ce5e8b0f8e50cced981c60adbff5b6a8f, c74fbbcea1f7cab9c4ae6d7f2590d5c99, ce03666fac0abc2e8c311528751e0dcd2(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), mode, connection, "")
    End Function

    ''' <summary>
    ''' Any exception is swallowed and returns Nothing without being reported, so callers must check
    ''' for Nothing as well as the status.
    ''' </summary>
    Friend Function c2e489098527874dde431b45097318976(procedureName As String, parameters As ArrayList, mode As Long, outputParameters As ArrayList, ByRef status As String, ByVal connection As Oracle.ManagedDataAccess.Client.OracleConnection) As DataSet
        Try
            Return activeConnection.LDExecProcedureTempAsync(procedureName, parameters, ce5e8b0f8e50cced981c60adbff5b6a8f, c74fbbcea1f7cab9c4ae6d7f2590d5c99, ce03666fac0abc2e8c311528751e0dcd2(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), mode, outputParameters, status, connection)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Friend Function c94f6467662efd6738e6c1567b2e1179c(ByVal procedureName As String, ByVal parameters As ArrayList, ByVal mode As Long, ByVal outputParameters As ArrayList, ByRef status As String) As DataSet
        Dim ds As DataSet
        Try
            ' If this throws, the exception is reported and Nothing is returned.
            ds = activeConnection.LDExecProcedureTemp(procedureName, parameters, ce5e8b0f8e50cced981c60adbff5b6a8f, c74fbbcea1f7cab9c4ae6d7f2590d5c99, ce03666fac0abc2e8c311528751e0dcd2(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), mode, outputParameters, status)
        Catch ex As Exception
            c90c16509261287f1b6dea34b7519007c(ex, Nothing)
        End Try
        Return ds
    End Function


    ''' <summary>
    ''' No debug logging here, and the statements in the list are not shown on error.
    ''' </summary>
    Friend Function cbe1f8b86e2164f1315b7d1e99a8b26b8(ByVal sqlList As ArrayList, ByRef status As String) As DataSet
        Dim ds As New DataSet
        ds = activeConnection.LDDataSet(ce5e8b0f8e50cced981c60adbff5b6a8f, c74fbbcea1f7cab9c4ae6d7f2590d5c99, ce03666fac0abc2e8c311528751e0dcd2(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), sqlList, status, Nothing)
        ' Success is again an "OK" prefix.
        If status.Substring(0, 2) <> "OK" Then
            Logger.WriteLog(LogCategory.Error, status.Trim)
            ' Drops the first seven characters of the status, so an error status must be at least
            ' that long.
            Dim shown As Boolean = c515390881e243032b0653cc35568939a.cd216a9d82810d414a8a47dcaf00300dd(0, status.Substring(7), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609629), ce5e8b0f8e50cced981c60adbff5b6a8f, Nothing)
        End If
        Return ds
    End Function

    Friend Function cf6446b7e9df0d038e7ddfb254bfc9c5b(ByVal id As Integer, ByVal firstText As String, ByVal secondText As String, ByVal flag As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' Unlike the similar function above, this one neither logs nor shows errors, so the caller
    ''' must inspect the status itself.
    ''' </summary>
    Friend Function cad591f3a1f8f99a59d8d9c445c6205d9(ByVal sql As String, ByRef status As String) As DataTable
        Dim table As New DataTable
        table = activeConnection.LD_DataTable(sql, ce5e8b0f8e50cced981c60adbff5b6a8f, c74fbbcea1f7cab9c4ae6d7f2590d5c99, ce03666fac0abc2e8c311528751e0dcd2(ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952), status, Nothing, "dt")
        Return table
    End Function


End Module
End Namespace
