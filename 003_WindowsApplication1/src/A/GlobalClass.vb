' Wraps the shared service proxy in Class_Client.DataProxy for the rest of the application: Login
' builds the credentials and replaces that proxy, and the query, scalar, data-table, data-set and
' procedure methods then send their requests through it. Each of those data methods first calls
' Check_Connection, which shows a not-logged-in box and returns False unless the proxy is Opened;
' most then build an Oracle connection string from resource fragments and ModGlobal values and
' pass it to the service. Results that come back as ZipFileDetail are unpacked into a DataTable or
' DataSet by ZipFileOperation_Client, based on the two-character status prefix of the ByRef
' message. Update_Report_Logo instead writes directly to Oracle inside its own transaction.
Option Compare Text
Imports WindowsApplication1
Imports CCMService.Common

Namespace Global.A
Module GlobalClass
    ''' <summary>
    ''' Credentials of the current session; Login replaces this with a new object on every call,
    ''' while Test_DP_Connect builds its own local copy and leaves this one untouched.
    ''' </summary>
    Public UserLogin As CCMService.Entity.LoginDetails = Nothing
    ''' <summary>
    ''' Returns whatever CCMLogin reports, with the service filling message; this must run before
    ''' any data method, because they all dereference Class_Client.DataProxy.
    ''' </summary>
    Friend Function Login(ByVal userId As String, ByVal password As String, ByVal endpoint As String, ByRef message As String) As Boolean
        Try
            UserLogin = New CCMService.Entity.LoginDetails
            UserLogin.UserId = userId
            UserLogin.Password = password
            ' The previous proxy is closed or aborted before it is overwritten, so logging in
            ' again does not leave the old channel open.
            Release_Proxy(Class_Client.DataProxy)
            Class_Client.DataProxy = New Class_Client().CreateDataProxy(UserLogin, endpoint)
            Return Class_Client.DataProxy.CCMLogin(message)
        Catch ex As Exception
            ' After the error is handled the function falls through without a Return, so a failed
            ' login yields False, the Boolean default.
            Handling_Error(ex, Nothing)
        End Try
    End Function
    ''' <summary>
    ''' Uses the shared proxy directly with no Check_Connection, so it needs Login to have created
    ''' Class_Client.DataProxy first.
    ''' </summary>
    Friend Function Logout() As Boolean
        Return Class_Client.DataProxy.CCMLogOut()
    End Function
    ''' <summary>
    ''' Checks a connection on a throwaway proxy so the logged-in session is not disturbed;
    ''' exceptions are not caught here and reach the caller.
    ''' </summary>
    Friend Function Test_DP_Connect(ByVal userId As String, ByVal password As String, ByVal dataString As String, ByRef message As String) As Boolean
        Dim loginDetail As CCMService.Entity.LoginDetails = Nothing
        Dim DPDataProxy As WindowsApplication1.DataProxy.DataServiceClient = Nothing
        Try
            loginDetail = New CCMService.Entity.LoginDetails
            loginDetail.UserId = userId
            loginDetail.Password = password
            loginDetail.DataString = dataString
            ' No endpoint is given here, unlike Login, so CreateDataProxy decides which address
            ' the test proxy uses.
            DPDataProxy = New Class_Client().CreateDataProxy(loginDetail, Nothing)
            Return DPDataProxy.TestDPConnect(message)
        Finally
            ' Runs on success and on exception alike, so the temporary proxy is always closed or
            ' aborted.
            Release_Proxy(DPDataProxy)
            loginDetail = Nothing
        End Try
    End Function
    Friend Function Execute_Query(ByVal query As String) As String
        Dim isConnected As Boolean = Check_Connection()
        If Not isConnected Then Return Nothing
        Dim connectionString As String = String.Empty
        ' The string is built as CONN_DATA_SOURCE, AppName, CONN_CCMDATA, DatabaseName, CONN_USER,
        ' ConnectionParts(0), CONN_FIELED_END; only the first element of ConnectionParts is used,
        ' so that array needs at least one entry.
        connectionString = My.Resources.CONN_DATA_SOURCE & ModGlobal.AppName & My.Resources.CONN_CCMDATA & ModGlobal.DatabaseName
        connectionString = connectionString & My.Resources.CONN_USER & ModGlobal.ConnectionParts(0) & My.Resources.CONN_FIELED_END
        Return Class_Client.DataProxy.ExecuteQuery(query, connectionString)
    End Function
    Friend Function Execute_Query_Async(query As String) As String
        Dim isConnected As Boolean = Check_Connection()
        If Not isConnected Then Return Nothing
        Dim connectionString As String = String.Empty
        connectionString = My.Resources.CONN_DATA_SOURCE & ModGlobal.AppName & My.Resources.CONN_CCMDATA & ModGlobal.DatabaseName
        connectionString = connectionString & My.Resources.CONN_USER & ModGlobal.ConnectionParts(0) & My.Resources.CONN_FIELED_END
        Return Class_Client.DataProxy.ExecuteQuery_Async(query, connectionString, False)
    End Function
    Friend Function Execute_Scalar(ByVal query As String) As String
        Dim isConnected As Boolean = Check_Connection()
        If Not isConnected Then Return Nothing
        Dim connectionString As String = String.Empty
        connectionString = My.Resources.CONN_DATA_SOURCE & ModGlobal.AppName & My.Resources.CONN_CCMDATA & ModGlobal.DatabaseName
        connectionString = connectionString & My.Resources.CONN_USER & ModGlobal.ConnectionParts(0) & My.Resources.CONN_FIELED_END
        Return Class_Client.DataProxy.ExecuteScalar(query, connectionString)
    End Function
    ''' <summary>
    ''' Reads the whole file at filePath as text and writes it through a single array-bound Oracle
    ''' parameter in a local transaction, returning the affected row count as text.
    ''' </summary>
    Friend Function Update_Report_Logo(ByVal query As String, ByVal reportId As String, ByVal filePath As String) As String
        Dim connection As New Oracle.ManagedDataAccess.Client.OracleConnection
        Dim connectionString As String = String.Empty
        connectionString = My.Resources.CONN_DATA_SOURCE & ModGlobal.AppName & My.Resources.CONN_CCMDATA & ModGlobal.DatabaseName
        connectionString = connectionString & My.Resources.CONN_USER & ModGlobal.ConnectionParts(0) & My.Resources.CONN_FIELED_END
        connection = New Oracle.ManagedDataAccess.Client.OracleConnection(connectionString)
        Dim command As Oracle.ManagedDataAccess.Client.OracleCommand = Nothing
        Dim transaction As Oracle.ManagedDataAccess.Client.OracleTransaction = Nothing
        Try
        connection.Open()

        Dim fileText As String = String.Empty
        fileText = System.IO.File.ReadAllText(filePath)

        command = connection.CreateCommand
        ' The transaction is started after the file has been read, so a missing or unreadable file
        ' fails before any database work begins.
        transaction = connection.BeginTransaction

        Dim values As New List(Of String)
        Dim logoParameter = command.Parameters.Add(ParameterNames(1), Oracle.ManagedDataAccess.Client.OracleDbType.Char, ParameterDirection.Input)
        values.Add(fileText)

        Dim sql As String = String.Empty
        command.CommandType = CommandType.Text
        command.CommandText = sql
        command.Transaction = transaction
        command.BindByName = True
        ' With one file read, values holds one string, so ArrayBindCount is 1 and the statement
        ' runs once.
        command.ArrayBindCount = values.Count
        logoParameter.Value = values.ToArray

        ' LogoCount decides the statement: for example, a count of 2 selects UPDATE_RPT_LOGO,
        ' while 0 or a negative count selects UPDATE_RPT_LOGO_NULL.
        If ModGlobal.LogoCount > 0 Then
            sql = ""
            sql = sql & My.Resources.UPDATE_RPT_LOGO
        Else
            sql = sql & My.Resources.UPDATE_RPT_LOGO_NULL
        End If
        command.CommandText = sql
        ' Clearing and then re-adding the same logoParameter object keeps its name, type and array
        ' value attached to the final command.
        command.Parameters.Clear()

        Dim addedParameter = command.Parameters.Add(logoParameter)

        Dim result As String
        ' ExecuteNonQuery returns an Integer that is converted to String here, so one updated row
        ' gives "1".
        result = command.ExecuteNonQuery()

        'Commit
        transaction.Commit()

        'Free
        transaction.Dispose()
        ' Setting this to Nothing after the commit stops the Finally block from disposing the
        ' transaction a second time.
        transaction = Nothing
        Return result
        Finally
            ' If anything throws before the commit, the transaction is disposed here without being
            ' committed, and the command and connection are released in every case.
            If transaction IsNot Nothing Then transaction.Dispose()
            If command IsNot Nothing Then command.Dispose()
            connection.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Unlike the other data-table methods, this one passes no connection string, and it catches
    ''' every exception, showing its text in a message box and returning Nothing.
    ''' </summary>
    Friend Function Get_Data_Table(ByVal query As String, ByRef message As String) As DataTable
        Try
            Dim isConnected As Boolean = Check_Connection()
            If Not isConnected Then Return Nothing
            ' Because of Option Compare Text, this comparison ignores case, so a setting of "true"
            ' matches a VALUE_TRUE of "TRUE"; the same applies to the status-prefix checks below.
            If System.Configuration.ConfigurationManager.AppSettings(My.Resources.WRITE_LOG) = My.Resources.VALUE_TRUE Then
                Logger.WriteLog(LogCategory.Information, query)
            End If

            Dim zipDetail As CCMService.Entity.ZipFileDetail = Class_Client.DataProxy.GetDataTable(query, message)
            ' The first two characters of message are a status code, so message must be at least
            ' two characters long, or Substring throws.
            If message.Substring(0, 2) <> ModGlobal.SuccessCode Then
                Logger.WriteLog(LogCategory.Exception, message.Trim)
                ' Error 75 shows the service text after its two-character code, followed by CMD
                ' and the failing query, so the query appears in the report.
                Dim isSent As Boolean = ShowErrorMessage(75, message.Substring(2) + My.Resources.CMD + query, ModGlobal.SystemName, My.Resources.DB_ACCESS_SEND_EMAIL_MSG_TITLE, ModGlobal.AppName, Nothing)
                Return Nothing
            End If
            Dim dt_file As DataTable = Nothing
            ' The zip client is disposed as soon as the table has been extracted.
            Using zipclient As New ZipFileOperation_Client
                dt_file = zipclient.ZipFileAsDataTable(zipDetail)
            End Using

            Return dt_file
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
    Friend Function Get_Data_Table_Async(ByVal query As String, ByRef message As String) As DataTable
        Dim isConnected As Boolean = Check_Connection()
        If Not isConnected Then Return Nothing
        If System.Configuration.ConfigurationManager.AppSettings(My.Resources.WRITE_LOG) = My.Resources.VALUE_TRUE Then
            ' The query is passed through CryptingEngine.Encrypt before logging, so the log holds
            ' the encrypted form, not the plain SQL.
            Logger.WriteLog(LogCategory.Information, CryptingEngine.Encrypt(query))
        End If
        Dim connectionString As String = String.Empty
        connectionString = My.Resources.CONN_DATA_SOURCE & ModGlobal.AppName & My.Resources.CONN_CCMDATA & ModGlobal.DatabaseName
        connectionString = connectionString & My.Resources.CONN_USER & ModGlobal.ConnectionParts(0) & My.Resources.CONN_FIELED_END

        Dim zipDetail As CCMService.Entity.ZipFileDetail = Class_Client.DataProxy.GetDataTable_Async(query, message, connectionString)

        If message.Substring(0, 2) <> ModGlobal.SuccessCode Then
            Logger.WriteLog(LogCategory.Exception, message.Trim)
            ShowErrorMessage(75, message.Substring(2) + My.Resources.CMD + query, ModGlobal.SystemName, My.Resources.DB_ACCESS_SEND_EMAIL_MSG_TITLE, ModGlobal.AppName, Nothing)
            Return Nothing
        Else
            Dim dt_file As DataTable = Nothing
            Using zipclient As New ZipFileOperation_Client
                dt_file = zipclient.ZipFileAsDataTable(zipDetail)
            End Using

            Return dt_file
        End If
    End Function
    ''' <summary>
    ''' The three values are passed through unchanged to GetDirectDataTable; the status check and
    ''' unzip steps match Get_Data_Table_Async.
    ''' </summary>
    Friend Function Get_Direct_Data_Table(ByVal query As String, ByVal firstValue As String, ByVal secondValue As String, ByVal thirdValue As String, ByRef message As String) As DataTable
        If Not Check_Connection() Then Return Nothing
        If System.Configuration.ConfigurationManager.AppSettings(My.Resources.WRITE_LOG) = My.Resources.VALUE_TRUE Then
            Logger.WriteLog(LogCategory.Information, CryptingEngine.Encrypt(query))
        End If
        Dim connectionString As String = String.Empty
        connectionString = My.Resources.CONN_DATA_SOURCE & ModGlobal.AppName & My.Resources.CONN_CCMDATA & ModGlobal.DatabaseName
        connectionString = connectionString & My.Resources.CONN_USER & ModGlobal.ConnectionParts(0) & My.Resources.CONN_FIELED_END

        Dim zipDetail As CCMService.Entity.ZipFileDetail = Class_Client.DataProxy.GetDirectDataTable(query, firstValue, secondValue, thirdValue, message, connectionString)

        If message.Substring(0, 2) <> ModGlobal.SuccessCode Then
            Logger.WriteLog(LogCategory.Exception, message.Trim)
            ShowErrorMessage(75, message.Substring(2) + My.Resources.CMD + query, ModGlobal.SystemName, My.Resources.DB_ACCESS_SEND_EMAIL_MSG_TITLE, ModGlobal.AppName, Nothing)
            Return Nothing
        Else
            Dim dt_file As DataTable = Nothing
            Using zipclient As New ZipFileOperation_Client
                dt_file = zipclient.ZipFileAsDataTable(zipDetail)
            End Using

            Return dt_file
        End If
    End Function
    ''' <summary>
    ''' The queries list goes to the service in a single GetDataSet call; a failure is reported as
    ''' error 91 with database-access titles and is not written to the log.
    ''' </summary>
    Friend Function Get_Data_Set(ByVal queries As ArrayList, ByRef message As String) As DataSet
        Dim isConnected As Boolean = Check_Connection()
        If Not isConnected Then Return Nothing
        Dim connectionString As String = String.Empty
        connectionString = My.Resources.CONN_DATA_SOURCE & ModGlobal.AppName & My.Resources.CONN_CCMDATA & ModGlobal.DatabaseName
        connectionString = connectionString & My.Resources.CONN_USER & ModGlobal.ConnectionParts(0) & My.Resources.CONN_FIELED_END

        Dim zipDetail As CCMService.Entity.ZipFileDetail = Class_Client.DataProxy.GetDataSet(queries, message, connectionString)

        If message.Substring(0, 2) <> ModGlobal.SuccessCode Then
            Dim isSent As Boolean = ShowErrorMessage(91, message.Substring(2), My.Resources.SYSTEM_DBACCESS, My.Resources.CANNOT_ACCESS_DB, ModGlobal.AppName, Nothing)
            Return Nothing
        Else
            Dim ds_file As DataSet = Nothing
            Using zipclient As New ZipFileOperation_Client
                ds_file = zipclient.ZipFileAsDataSet(zipDetail)
            End Using

            Return ds_file
        End If
    End Function
    ''' <summary>
    ''' The timeout is passed through to the service unchanged, and the service's string result is
    ''' returned as-is.
    ''' </summary>
    Friend Function Execute_Procedure(ByVal procedureName As String, ByVal parameters As ArrayList, ByVal timeout As Long) As String
        Dim isConnected As Boolean = Check_Connection()
        If Not isConnected Then Return Nothing
        Dim connectionString As String = String.Empty
        connectionString = My.Resources.CONN_DATA_SOURCE & ModGlobal.AppName & My.Resources.CONN_CCMDATA & ModGlobal.DatabaseName
        connectionString = connectionString & My.Resources.CONN_USER & ModGlobal.ConnectionParts(0) & My.Resources.CONN_FIELED_END
        Return Class_Client.DataProxy.ExecuteProcedure(procedureName, parameters, timeout, connectionString)
    End Function
    Friend Function Execute_Procedure_Async(ByVal procedureName As String, ByVal parameters As ArrayList, ByVal timeout As Long) As String
        Dim isConnected As Boolean = Check_Connection()
        If Not isConnected Then Return Nothing
        Dim connectionString As String = String.Empty
        connectionString = My.Resources.CONN_DATA_SOURCE & ModGlobal.AppName & My.Resources.CONN_CCMDATA & ModGlobal.DatabaseName
        connectionString = connectionString & My.Resources.CONN_USER & ModGlobal.ConnectionParts(0) & My.Resources.CONN_FIELED_END
        Return Class_Client.DataProxy.ExecuteProcedure_Async(procedureName, parameters, timeout, connectionString, False)
    End Function
    ''' <summary>
    ''' Unzips a DataSet only when the two-character prefix of message matches one of four resource
    ''' codes; any other prefix returns Nothing, and so does a caught exception after
    ''' Handling_Error.
    ''' </summary>
    Friend Function Execute_Procedure_Temp(ByVal procedureName As String, ByVal parameters As ArrayList, ByVal timeout As Long, ByVal outputParameters As ArrayList, ByRef message As String) As DataSet
        Try
            If Not Check_Connection() Then Return Nothing
            Dim connectionString As String = String.Empty
            connectionString = My.Resources.CONN_DATA_SOURCE & ModGlobal.AppName & My.Resources.CONN_CCMDATA & ModGlobal.DatabaseName
            connectionString = connectionString & My.Resources.CONN_USER & ModGlobal.ConnectionParts(0) & My.Resources.CONN_FIELED_END
            Dim zipDetail As CCMService.Entity.ZipFileDetail = Class_Client.DataProxy.ExecuteProcedureTemp(procedureName, parameters, timeout, outputParameters, message, connectionString)
            Dim resultSet As DataSet = Nothing
            ' Or, unlike OrElse, evaluates all four comparisons, so message must hold at least two
            ' characters even when the first one already matches.
            If message.ToString.Substring(0, 2) = My.Resources.CCMS_ERROR_CODE Or message.ToString.Substring(0, 2) = My.Resources.CCMF_ERROR_CODE Or
               message.ToString.Substring(0, 2) = My.Resources.CCMD_ERROR_CODE Or message.ToString.Substring(0, 2) = My.Resources.CCMW_ERROR_CODE Then
                Using zipclient As New ZipFileOperation_Client
                    resultSet = zipclient.ZipFileAsDataSet(zipDetail)
                End Using
            End If
            Return resultSet
        Catch ex As Exception
            Handling_Error(ex, Nothing)
        End Try
    End Function
    ''' <summary>
    ''' Same prefix rule as Execute_Procedure_Temp, but with no Try block, so exceptions from the
    ''' proxy or the unzip step reach the caller.
    ''' </summary>
    Friend Function Execute_Procedure_Temp_Async(ByVal procedureName As String, ByVal parameters As ArrayList, ByVal timeout As Long, ByVal outputParameters As ArrayList, ByRef message As String) As DataSet
        Dim isConnected As Boolean = Check_Connection()
        If Not isConnected Then Return Nothing
        Dim connectionString As String = String.Empty
        connectionString = My.Resources.CONN_DATA_SOURCE & ModGlobal.AppName & My.Resources.CONN_CCMDATA & ModGlobal.DatabaseName
        connectionString = connectionString & My.Resources.CONN_USER & ModGlobal.ConnectionParts(0) & My.Resources.CONN_FIELED_END
        Dim zipDetail As CCMService.Entity.ZipFileDetail = Class_Client.DataProxy.ExecuteProcedureTemp_Async(procedureName, parameters, timeout, outputParameters, message, connectionString)
        Dim resultSet As DataSet = Nothing
        If message.ToString.Substring(0, 2) = My.Resources.CCMS_ERROR_CODE Or message.ToString.Substring(0, 2) = My.Resources.CCMF_ERROR_CODE Or
               message.ToString.Substring(0, 2) = My.Resources.CCMD_ERROR_CODE Or message.ToString.Substring(0, 2) = My.Resources.CCMW_ERROR_CODE Then
            Using zipclient As New ZipFileOperation_Client
                resultSet = zipclient.ZipFileAsDataSet(zipDetail)
            End Using
        End If
        Return resultSet
    End Function
    ''' <summary>
    ''' Posts the file to Class_Client.UploadUrl through a WebClient that is disposed once the
    ''' upload finishes.
    ''' </summary>
    Private Function Upload_File(ByVal filePath As String) As String
        Using webClient As New System.Net.WebClient
            webClient.UploadFile(Class_Client.UploadUrl, filePath)
        End Using
    End Function
    ''' <summary>
    ''' Any state other than Opened, such as Created, Faulted or Closed, shows the NOT_LOGIN box and
    ''' returns False; the proxy must already exist, or reading State throws.
    ''' </summary>
    Private Function Check_Connection() As Boolean
        If Class_Client.DataProxy.State <> ServiceModel.CommunicationState.Opened Then
            Dim answer As DialogResult
            answer = MessageBox.Show(My.Resources.NOT_LOGIN)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Shared cleanup for the session proxy and the test proxy; a Nothing proxy is ignored, so it
    ''' is safe to call before the first login.
    ''' </summary>
    Private Sub Release_Proxy(ByVal proxy As ServiceModel.ICommunicationObject)
        If proxy Is Nothing Then Return
        Try
            ' Close shuts an open channel down cleanly; a channel in any other state, such as
            ' Faulted, is aborted instead.
            If proxy.State = ServiceModel.CommunicationState.Opened Then proxy.Close() Else proxy.Abort()
        Catch ex As Exception
            ' If Close itself throws, Abort tears the channel down so the object is still
            ' released.
            proxy.Abort()
        End Try
    End Sub
End Module
End Namespace
