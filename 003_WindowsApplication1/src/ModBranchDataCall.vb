Option Compare Text

Imports System.Configuration
Imports System.Data
Imports CCMService.Common
Imports CCMService.Common.Logger
Imports System.ServiceModel
Imports CCMService.Entity

''' <summary>
''' Branch calls all go through the shared client in ServiceEndpoint.CCMServiceClient, so
''' Branch_LD_Connect must run before any other function here.
''' </summary>
Module ModBranchDataCall
    ''' <summary>
    ''' Holds the credentials of the last branch login, and each Branch_LD_Connect replaces it.
    ''' </summary>
    Public loLogindet As LoginDetails = Nothing

    ''' <summary>
    ''' The service opens the database with the connection string each call brings: the logged-in
    ''' user's own, as ErrorManager builds it.
    ''' </summary>
    Private ReadOnly Property BranchConnString As String
        Get
            Return "User Id=" & gcUserId & ";Password=" & gcUserPass & ";Data Source=" & gcDataString(0) & ";Pooling=FALSE;"
        End Get
    End Property

    ''' <summary>
    ''' Builds a service client from the credentials and URI, then logs in through it. The result is
    ''' the login outcome, with the service's message in pcErrorMessage.
    ''' </summary>
    Friend Function Branch_LD_Connect(pcUserID As String, pcUserPwd As String, pcServiceUri As String, ByRef pcErrorMessage As String) As Boolean
        Try
            loLogindet = New LoginDetails()
            ' The service's connection decrypts the user and password it receives.
            loLogindet.UserId = CommonCryptoEngine.Encrypt(pcUserID, "<ENCRYPTION_KEY>")
            loLogindet.Password = CommonCryptoEngine.Encrypt(pcUserPwd, "<ENCRYPTION_KEY>")
            ' The new client is stored shared, so a second connect replaces the client every later
            ' branch call uses; the replaced one is released first.
            If ServiceEndpoint.CCMServiceClient IsNot Nothing Then ServiceEndpoint.CCMServiceClient.Abort()
            ServiceEndpoint.CCMServiceClient = (New ServiceEndpoint).CreateServiceClient(loLogindet, pcServiceUri)
            ' The service words a successful login in its own text; the login reads "99" as success.
            Branch_LD_Connect = ServiceEndpoint.CCMServiceClient.CCMLogin(pcErrorMessage)
            If Branch_LD_Connect Then pcErrorMessage = "99"
        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Function

    Friend Function Branch_LD_Disconnect() As Boolean
        Return ServiceEndpoint.CCMServiceClient.CCMLogOut
    End Function

    ''' <summary>
    ''' This only tests the credentials and data string. The client it builds is local and is not
    ''' kept.
    ''' </summary>
    Friend Function Branch_DP_Connect(pcUserID As String, pcUserPwd As String, pcDataString As String, ByRef pcErrorMessage As String) As Boolean
        ' This local shadows the module-level loLogindet, so the shared login details are left as
        ' they were.
        Dim loLogindet As LoginDetails = Nothing
        Dim loDataSericeClient As DataProxy.DataServiceClient
        Try
            loLogindet = New LoginDetails()
            ' The service's DPConnect decrypts the user and password it receives, as for the login.
            loLogindet.UserId = CommonCryptoEngine.Encrypt(pcUserID, "<ENCRYPTION_KEY>")
            loLogindet.Password = CommonCryptoEngine.Encrypt(pcUserPwd, "<ENCRYPTION_KEY>")
            loLogindet.DataString = pcDataString
            loDataSericeClient = (New ServiceEndpoint).CreateServiceClient(loLogindet, Nothing)
            Return loDataSericeClient.TestDPConnect(pcErrorMessage)
        Finally
            loLogindet = Nothing
        End Try
    End Function

    Friend Function Branch_LD_Execute(p_SQL As String) As String
        If Not CheckCommunicationStatus() Then Return Nothing
        ' The service decrypts the SQL it receives.
        Return ServiceEndpoint.CCMServiceClient.ExecuteQuery(CommonCryptoEngine.EncryptSql(p_SQL), BranchConnString)
    End Function

    Friend Function Branch_LD_Scalar(p_SQL As String) As String
        If Not CheckCommunicationStatus() Then Return Nothing
        Return ServiceEndpoint.CCMServiceClient.ExecuteScalar(p_SQL, BranchConnString)
    End Function

    ''' <summary>
    ''' The file is uploaded before the query is sent, so the service receives the file before
    ''' ExecuteQueryBlob runs.
    ''' </summary>
    Friend Function Branch_LD_ExecuteBlob(p_SQL As String, parameterName As String, FileFullname As String) As String
        Using client As New System.Net.WebClient()
            client.UploadFile(ServiceEndpoint.CCMServiceFileUploadUri, FileFullname)
        End Using
        Return ServiceEndpoint.CCMServiceClient.ExecuteQueryBlob(p_SQL, parameterName, FileFullname, BranchConnString)

    End Function

    Friend Function Branch_LD_DataTable(p_SQL As String, ByRef p_Errormessage As String) As DataTable
        Dim loZipFileDetail As CCMService.Entity.ZipFileDetail
        Dim loZipFileOpClient As ZipFileOperation_Client
        Dim ldtTemp As DataTable
        If Not CheckCommunicationStatus() Then Return Nothing
        ' On this path the SQL is encrypted before it is written to the log.
        If ConfigurationManager.AppSettings("WriteLog") = "Y" Then WriteLog(LogCategory.SQL, CryptingEngine.Encrypt(p_SQL))
        loZipFileDetail = ServiceEndpoint.CCMServiceClient.GetDataTable(CommonCryptoEngine.EncryptSql(p_SQL), p_Errormessage)
        ' The service decrypts the SQL and words a found result in its own text, which this module reads as "99".
        If p_Errormessage.StartsWith("Number of record found") Then p_Errormessage = "99"
        ' A message starting with "99" means success. Anything else is a two-character code
        ' followed by text, so "12Timeout" shows "Timeout". The message must be at least two
        ' characters long.
        If p_Errormessage.Substring(0, 2) <> "99" Then
            WriteLog(LogCategory.ERR, p_Errormessage.Trim)
            Errormanager.DisplayError(ERRMSG.ERR75, p_Errormessage.Substring(2) & " Query :- " & p_SQL, " ", "ZENSATRO: Branch_LD_DataTable", gcUserId)
            Return Nothing
        End If
        ldtTemp = Nothing
        ' The zipped result is unpacked into a table, and the unpacking client is disposed even if
        ' unpacking throws.
        loZipFileOpClient = New ZipFileOperation_Client()
        Try
            ldtTemp = loZipFileOpClient.ZipFileAsDataTable(loZipFileDetail)
        Finally
            If Not loZipFileOpClient Is Nothing Then loZipFileOpClient.Dispose()
        End Try
        Return ldtTemp

    End Function

    Friend Function Branch_LD_DataSet(p_Records As ArrayList, ByRef p_Errormessage As String) As DataSet
        Dim loZipFileDetail As CCMService.Entity.ZipFileDetail
        Dim loZipFileOpClient As ZipFileOperation_Client
        Dim ldsTempDs As Data.DataSet
        If Not CheckCommunicationStatus() Then Return Nothing
        loZipFileDetail = ServiceEndpoint.CCMServiceClient.GetDataSet(EncryptedQueries(p_Records), p_Errormessage, BranchConnString)
        ' The service words a full result in its own text; this module reads "99" as success.
        If p_Errormessage = "Please refer to the dataset holding the data" Then p_Errormessage = "99"
        ' This uses the same "99" success rule as Branch_LD_DataTable, but a failure here returns
        ' Nothing without writing a log entry.
        If p_Errormessage.Substring(0, 2) <> "99" Then
            Errormanager.DisplayError(ERRMSG.ERR91, p_Errormessage.Substring(2), "ModBranchDataCall", "ZENSATRO: Branch_LD_DataSet", gcUserId)
            Return Nothing
        End If
        ldsTempDs = Nothing
        loZipFileOpClient = New ZipFileOperation_Client()
        Try
            ldsTempDs = loZipFileOpClient.ZipFileAsDataSet(loZipFileDetail)
        Finally
            If Not loZipFileOpClient Is Nothing Then loZipFileOpClient.Dispose()
        End Try
        Return ldsTempDs


    End Function

    ''' <summary>
    ''' The queries as the service reads them: each encrypted, with the table name after "|" where the client
    ''' writes "¥".
    ''' </summary>
    Private Function EncryptedQueries(paQueries As ArrayList) As ArrayList
        Return New ArrayList(paQueries.Cast(Of String).Select(Function(s) CommonCryptoEngine.EncryptSql(s.Replace("¥", "|"))).ToList())
    End Function

    ''' <summary>
    ''' The procedure's answer through the service; for a call that reads its cursor (3, as the HO path gives the
    ''' cursor's rows), the rows of the service's ExecuteProcedureTemp in that mode (its status first, "OK"), as its
    ''' ExecuteProcedure answers text only.
    ''' </summary>
    Friend Function Branch_LD_ExecProcedure(p_SPName As String, p_Parameter As ArrayList, p_CalledFrom As Long) As Object
        If p_CalledFrom = 3 Then
            Dim ldsRows As DataSet = Branch_LD_ExecProcedureTemp(p_SPName, p_Parameter, p_CalledFrom, New ArrayList, "")
            Return If(ldsRows Is Nothing OrElse ldsRows.Tables.Count = 0, Nothing, ldsRows.Tables(0))
        End If
        If Not CheckCommunicationStatus() Then Return Nothing
        Return ServiceEndpoint.CCMServiceClient.ExecuteProcedure(p_SPName, ServiceParameters(p_Parameter), p_CalledFrom, BranchConnString)
    End Function

    ''' <summary>
    ''' The procedure's arguments as the service reads them: "name|direction|type|value", direction 1 for an output
    ''' (type 0 text, 1 cursor) and 0 for an input (type 1 number, 2 date, 0 text), where the client writes
    ''' "name¥O¥C¥value" (O/I, then C, R, N or D).
    ''' </summary>
    Private Function ServiceParameters(paParameters As ArrayList) As ArrayList
        Dim laParameters As New ArrayList
        For Each lcParameter As String In paParameters
            Dim laParts() As String = Split(lcParameter, "¥")
            Dim lcType As String = If(laParts(1) = "O", If(laParts(2) = "R", "1", "0"), If(laParts(2) = "N", "1", If(laParts(2) = "D", "2", "0")))
            laParameters.Add(laParts(0) & "|" & If(laParts(1) = "O", "1", "0") & "|" & lcType & "|" & laParts(3))
        Next
        Return laParameters
    End Function

    Friend Function Branch_LD_ExecProcedureTemp(p_SPName As String, p_Parameter As ArrayList, p_CalledFrom As Long, pTempTables As ArrayList, ByRef pcErrMessage As String) As DataSet
        Dim loZipFileDetail As CCMService.Entity.ZipFileDetail

        Dim ldsTemp As DataSet = Nothing
        Dim loZipFileOpClient As ZipFileOperation_Client

        If Not CheckCommunicationStatus() Then Return Nothing
        loZipFileDetail = ServiceEndpoint.CCMServiceClient.ExecuteProcedureTemp(p_SPName, ServiceParameters(p_Parameter), p_CalledFrom, EncryptedQueries(pTempTables), pcErrMessage, BranchConnString)

        ' Codes 99, 97, 96 and 95 all carry a result to unpack, as does the OK of the service's status and any answer to a
        ' call in mode 0, which the service answers with its tables and a status of its own. Any other code returns Nothing.
        If p_CalledFrom = 0 Or pcErrMessage.ToString.Substring(0, 2) = "OK" Or pcErrMessage.ToString.Substring(0, 2) = "99" Or pcErrMessage.ToString.Substring(0, 2) = "97" Or pcErrMessage.ToString.Substring(0, 2) = "96" Or pcErrMessage.ToString.Substring(0, 2) = "95" Then
            loZipFileOpClient = New ZipFileOperation_Client()
            Try
                ldsTemp = loZipFileOpClient.ZipFileAsDataSet(loZipFileDetail)
            Finally
                If Not loZipFileOpClient Is Nothing Then loZipFileOpClient.Dispose()
            End Try
        End If
        Return ldsTemp

    End Function

    Private Function Branch_uploadFile(FileFullname As String) As String
        Using client As New System.Net.WebClient()
            client.UploadFile(ServiceEndpoint.CCMServiceFileUploadUri, FileFullname)
        End Using
    End Function

    ''' <summary>
    ''' When the channel is not open, this shows a message and returns False, and the callers in
    ''' this module then return Nothing without calling the service.
    ''' </summary>
    Private Function CheckCommunicationStatus() As Boolean

        If ServiceEndpoint.CCMServiceClient.State <> CommunicationState.Opened Then
            MessageBox.Show("Communication Channel Expired")
            Return False
        End If
        Return True

    End Function

End Module
