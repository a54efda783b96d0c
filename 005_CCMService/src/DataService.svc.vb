' Gives remote clients one entry point for running SQL against Oracle and getting results back as
' zipped files, for single-row statements, BLOB uploads, and a symmetric text cipher. The
' constructor binds each instance to the caller's AuthenticateClient from the current operation
' context, and every operation reads RequestDetails and LoginRef from it. Most data operations
' first open an Oracle connection from the caller's connection string through open_connection,
' which records it in moCallConnections. They then decrypt the incoming SQL and hand it to
' ZipFileOperation or the login connection. Failures come back as Nothing, -1, False or an error
' string rather than as exceptions, and Dispose releases every recorded connection together with
' gcconnection.
Imports CCMService.Entity
Imports CCMService.Authentication
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.DAL
Imports CCMService.DAL.CCMReports
Imports TORVEDOR
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web.Script.Serialization
Imports System.Configuration
Imports CCMService.CCMChkSum
Imports CCMService.Common.ErrorHelpers
Imports Chilkat
Imports System.Web
Imports System.Net.Http.Headers
Imports System.Net.Http
Imports System.Text.Json
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.DAL.CCMDataTransfers

Partial Public Class DataService
    Implements IDataService, IDisposable

    ''' <summary>
    ''' Released in Dispose; ExecuteQuery_Async runs statements through it instead of the login
    ''' connection when the caller sets pCalledfromaspx.
    ''' </summary>
    Public gcconnection As New CCMConnection()
    Public loccmclsconn As New clsconnection()
    Public gccallingoption As String = String.Empty

    Dim gccurrentloginname As String = String.Empty

    Dim gblnreturnsinglevalue As Boolean = False
    Dim gcparams As ArrayList
    Dim gcparamsvals As ArrayList

    Private gcsqlquery As String
    Private gcresultvalue As String = String.Empty
    Private gcresponsetext As String
    Private objStreamReader As StreamReader
    Private cSetting01 As String = ""
    Private cSetting02 As String = ""
    Private cSetting03 As String = ""
    Private cSetting04 As String = ""
    Private cSetting05 As String = ""
    Private cSetting06 As String = ""
    Private cSetting07 As String = ""
    Private cSetting08 As String = ""
    Private cSetting09 As String = ""
    Private cSetting10 As String = ""
    Private cSetting11 As String = ""
    Private cSetting12 As String = ""
    Private cSetting13 As String = ""
    Private cSetting14 As String = ""
    Private cSetting15 As String = ""
    Private nRecordCount As Integer = 0
    Private cSetting16 As String = ""
    Private cSetting17 As String = ""
    Private cSetting18 As String = ""
    Private cSetting19 As String = ""
    Private cSetting20 As String = ""
    Private cSetting21 As String = ""
    Private cFamilyBenefit As String
    Private cPledge As String
    Private cTaxproof As String
    Private cRightsIssue As String
    Private cBankmandate As String
    Private cNombank As String
    Private cSignverify As String
    Private cPanupdate As String
    Private cDividend As String
    Private cFile15H As String
    Private cFile15G As String
    Private cHoldingst As String
    Private cFormtypes As String
    Private cNACH As String
    Private cNACHOther As String
    Private cDisclosures As String
    Private cActstatement As String
    Private cFileBODDT As String
    Private cFFC As String
    Private cNSE As String
    Private cNSDL As String
    Private cBSE As String
    Private cMargin As String
    Private cOFS As String
    Private cNCOT As String
    Private cIPV As String
    Private cNomUpd As String
    Private cManMapping As String
    Private cHoldStUpd As String
    Private cIPUpd As String
    Private cOption01 As String
    Private cOption02 As String
    Private cOption03 As String
    Private cOption04 As String
    Private cOption05 As String
    Private cOption06 As String
    Private cOption07 As String
    Private cOption08 As String
    Private cOption09 As String
    Private cOption10 As String
    Private cOption11 As String
    Private cOption12 As String
    Private cOption13 As String
    Private cOption14 As String
    Private cOption15 As String
    Private cSetting22 As String = ""
    Private cSetting23 As String = ""
    Private cSetting24 As String = ""
    Private cSetting25 As String = ""
    Private bFlag1 As Boolean = False
    Private bFlag2 As Boolean = False
    Private bFlag3 As Boolean = False
    Private cSetting26 As String = ""
    Private cSetting27 As String = ""
    Private cSetting28 As String = ""
    Private cDefaultText As String = "TEXT_PLACEHOLDER"
    Private cSetting29 As String = ""
    Public RandomNum As String = "RANDOM_NUM_PLACEHOLDER"
    ' The key text of Encrypt and Decrypt: the setting CryptKey, by default the client's CryptingEngine key, so that what
    ' the client encrypts (GetIPAddress, KSTOTPAuth) and the settings encrypted as CommonCryptoEngine does read back here.
    Private cKey As String = If(ConfigurationManager.AppSettings("CryptKey"), "S0FUV2WHKNSMDX4XGFYS")
    ''' <summary>
    ''' Reassigned at the start of every SQL operation before the check that decides whether the
    ''' incoming query must be decrypted.
    ''' </summary>
    Private cSessionKey As String
    ''' <summary>
    ''' The text form of the configured key: cKey is Base64-decoded, read as UTF-8 and trimmed.
    ''' Encrypt and Decrypt hash this text, not cKey, so a CryptKey setting that is not valid Base64
    ''' makes construction of the instance throw.
    ''' </summary>
    Private cIV As String = Encoding.UTF8.GetString(Convert.FromBase64String(cKey)).Trim()
    Public gcSFTPPortCVLKRA As String = ""
    Public gcSFTPHOSTCVLKRA As String = ""
    Public gcSFTPUserIdUploadCVLKRA As String = ""
    Public gcSFTPUserIdDwnCVLKRA As String = ""
    Public gcSFTPPswCVLKRA As String = ""
    Private cNseDir As String = "EXCHANGE_DIR/"
    Private cBseDir As String = "EXCHANGE_DIR/"
    Private cMcxDir As String = "EXCHANGE_DIR/"
    Private clsClientreportscls As New TORVEDOR.clsClientReports()
    ''' <summary>
    ''' Created once in the constructor; every operation's error reporting passes its
    ''' RequestDetails, and the login, logout and query paths go through its LoginRef.
    ''' </summary>
    Private authClient As AuthenticateClient = Nothing
    Private cSessionID As String = String.Empty

    Private _binding As BasicHttpBinding

    ''' <summary>
    ''' Because the constructor reads OperationContext.Current, each new instance, including the
    ''' temporary ones Encrypt and Decrypt create, is bound to whatever WCF call is running at that
    ''' moment.
    ''' </summary>
    Public Sub New()
        InitializeClient()
    End Sub

    Private Sub InitializeClient()
        authClient = New AuthenticateClient(OperationContext.Current)
        ' The same client object is handed to every member named here, so code that reaches the
        ' caller through any of them sees this call's identity and login.
        AuthenticateClient = authClient : objAuthClient = authClient : objAuthenticateClient = authClient : gcauthclient = authClient : cls = authClient
        locclsreports = clsClientreportscls
    End Sub

#Region "Interface Methods"

    ''' <summary>
    ''' TestService() This function is used to test Whether the service is running
    ''' </summary>
    Public Function TestService() As String Implements IDataService.TestService
        Return "You have reached CCMDataService OK  RMG-XNet 3004"
    End Function
#End Region
  
#Region "LD Connection Functions"
    ''' <summary>
    ''' This function will create the LD connection
    ''' </summary>
    <OperationBehavior(Impersonation:=ImpersonationOption.Required)> Public Function CCMLogin(ByRef pcErrorMessage As String) As Boolean Implements IDataService.CCMLogin
        ' Any exception during connect is reported through CatchOperations and turned into False,
        ' so callers must check both the result and pcErrorMessage.
        Try

            Logger.WriteLog(LogCategory.LDDATA, "DataService.svc.vb : CCMLogin : Getting Params From Web Config File")
            ' The login reference is passed to its own CCMConnect, which fills pcErrorMessage by
            ' reference when the connection fails.
            Return authClient.LoginRef.CCMConnect(authClient.LoginRef, pcErrorMessage)
        Catch ex As Exception
            ServiceError.CatchOperations(ex, authClient.RequestDetails)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Unlike CCMLogin there is no handler here, so a failure during disconnect reaches the WCF
    ''' caller as a fault.
    ''' </summary>
    Public Function CCMLogOut() As Boolean Implements IDataService.CCMLogOut
        Return authClient.LoginRef.CCMDisConnect()
    End Function

    Public Function TestDPConnect(ByRef pcErrorMessage As String) As Boolean Implements IDataService.TestDPConnect
        Try
            ' Same pattern as CCMLogin but for the DP connection: errors are logged with the
            ' request details and reported as False.
            Return authClient.LoginRef.DPConnect(authClient.LoginRef, pcErrorMessage)
        Catch ex As Exception
            ServiceError.CatchOperations(ex, authClient.RequestDetails)
            Return False
        End Try
    End Function

    Public Sub CCMDeleteFile(pcFileName As String) Implements IDataService.CCMDeleteFile
        ' Only the file name part of the argument is kept, so "sub\..\a.txt" becomes DownloadPath
        ' & "a.txt" and deletion stays inside the download folder; a missing file is silently
        ' ignored.
        pcFileName = Utility.DownloadPath & Path.GetFileName(pcFileName)
        If File.Exists(pcFileName) Then
            File.Delete(pcFileName)
        End If
    End Sub


#End Region

#Region "Digital Document Upload/Download/Fetch"

#End Region

#Region "Utility Functions"
    ''' <summary>
    ''' This function will return the ZipfileDetail which will hold the data
    ''' </summary>
    Public Function GetDataTable(pSql As String, ByRef pcErrorMsg As String) As ZipFileDetail Implements IDataService.GetDataTable
        Dim pcfilename As String = Nothing
        Try
            ' Item2 and Item3 of the returned tuple are passed straight on as the output locations
            ' for the zip that ZipFileOperation writes.
            Dim pcfilelocations As Tuple(Of String, String, String) = GetFileLocation(pcfilename)
            cSessionKey = "SESSION_KEY_PLACEHOLDER"
            If cSessionKey = "SESSION_KEY_PLACEHOLDER" Then
                ' The query arrives encrypted; after decryption only the text before the first ¬
                ' is executed, so "select 1 from dual¬extra" runs as "select 1 from dual".
                pSql = CommonCryptoEngine.DecryptSql(pSql, "SQL_KEY_PLACEHOLDER")
                Dim queryParts As String() = Split(pSql, "¬")
                pSql = queryParts(0)
            End If
            Using objZipFileOperation As New ZipFileOperation()
                ' The ZipFileOperation is disposed when the Using block ends, even when the Return
                ' leaves it early.
                Return objZipFileOperation.DataTableToZipFile(pSql, pcErrorMsg, pcfilelocations.Item2, pcfilelocations.Item3, authClient.RequestDetails, 0)
            End Using
        Catch ex As Exception
            ' Exceptions are not rethrown: the message goes back through the ByRef argument and
            ' the result is Nothing.
            pcErrorMsg = ex.Message
            Return Nothing
        End Try
    End Function

    Public Function GetDataTable_Async(pSql As String, ByRef pcErrorMsg As String, pConnString As String) As ZipFileDetail Implements IDataService.GetDataTable_Async
        Dim OraConnection As New Oracle.ManagedDataAccess.Client.OracleConnection
        ' Opening happens before the Try, so a bad connection string or an unreachable database
        ' surfaces to the caller as a fault instead of filling pcErrorMsg.
        open_connection(OraConnection, pConnString)

        Dim pcfilelocations As Tuple(Of String, String, String) = GetFileLocation(Nothing)
        cSessionKey = "SESSION_KEY_PLACEHOLDER"
        Try
            If cSessionKey = "SESSION_KEY_PLACEHOLDER" Then
                pSql = CommonCryptoEngine.DecryptSql(pSql, "SQL_KEY_PLACEHOLDER")
                Dim queryParts As String() = Split(pSql, "¬")
                pSql = queryParts(0)
            End If
            Using objZipFileOperation As New ZipFileOperation()
                ' The connection opened above is handed to the zip writer, so this variant queries
                ' over the caller-supplied connection string rather than the login connection.
                Return objZipFileOperation.DataTableToZipFile_Async(OraConnection, pSql, pcErrorMsg, pcfilelocations.Item2, pcfilelocations.Item3, authClient.RequestDetails, 0)
            End Using
        Catch ex As Exception
            pcErrorMsg = ex.Message
            Return Nothing
        End Try
    End Function

#End Region

#Region "Encrypt / Decrypt"

#Region "Encrypt Function"
    Public Shared Function Encrypt(toEncrypt As String) As String
        Dim keyArray() As Byte
        Dim toEncryptArray() As Byte
        ' The plaintext is taken as UTF-8 bytes; PKCS7 padding rounds it up to whole 16-byte
        ' blocks, so a 5-byte input yields 16 cipher bytes and a 24-character Base64 result, and
        ' exactly 16 bytes yields 32 cipher bytes.
        toEncryptArray = System.Text.UTF8Encoding.UTF8.GetBytes(toEncrypt)
        ' A fresh instance is built only to read cIV; this runs the constructor, so it needs a
        ' current operation context like any service instance.
        Dim original As New DataService()

        Dim sha As New SHA256CryptoServiceProvider()
        ' SHA-256 of the key text always gives 32 bytes, which selects AES-256 regardless of how
        ' long the configured key is.
        keyArray = sha.ComputeHash(UTF8Encoding.UTF8.GetBytes(original.cIV))
        sha.Clear()

        Dim aesObject As Aes = Aes.Create()
        aesObject.Key = keyArray
        ' ECB takes no IV, so equal plaintexts under the same key always give equal ciphertexts;
        ' Decrypt must use the same mode and padding to read them back.
        aesObject.Mode = CipherMode.ECB
        aesObject.Padding = PaddingMode.PKCS7

        Dim travsform As ICryptoTransform = aesObject.CreateEncryptor()
        Dim resultArray() As Byte = travsform.TransformFinalBlock(toEncryptArray, 0, toEncryptArray.Length)
        aesObject.Clear()
        Return Convert.ToBase64String(resultArray)
    End Function
#End Region

#Region "Decrypt Function"
    Public Shared Function Decrypt(toDecrypt As String) As String
        Try
            Dim keyArray() As Byte
            Dim toEncryptArray() As Byte
            ' Input must be Base64 of whole 16-byte blocks produced by Encrypt with the same key
            ' text; anything else throws inside the Try.
            toEncryptArray = Convert.FromBase64String(toDecrypt)
            Dim original As New DataService()
            Dim md5 As New SHA256CryptoServiceProvider
            ' The key is derived exactly as in Encrypt, so both sides agree only while cIV is the
            ' same for encryptor and decryptor.
            keyArray = md5.ComputeHash(UTF8Encoding.UTF8.GetBytes(original.cIV))
            md5.Clear()

            Dim aesObject As Aes = Aes.Create()
            aesObject.Key = keyArray
            aesObject.Mode = CipherMode.ECB
            aesObject.Padding = PaddingMode.PKCS7

            Dim travsform As ICryptoTransform = aesObject.CreateDecryptor()
            Dim resultArray() As Byte = travsform.TransformFinalBlock(toEncryptArray, 0, toEncryptArray.Length)
            aesObject.Clear()
            Return UTF8Encoding.UTF8.GetString(resultArray)
        Catch ex As Exception
            ' Failures are returned as text beginning "Invalid Data" followed by the exception
            ' message, so callers cannot tell an error from plaintext unless they check for that
            ' prefix.
            Return "Invalid Data" + ex.Message
        End Try

    End Function
#End Region

#End Region

    Function open_connection(pOracleconnection As Oracle.ManagedDataAccess.Client.OracleConnection, pcconnectionstring As String)
        ' The three settings are read, but the connection is built only from pcconnectionstring;
        ' the function declares no return type and returns Nothing.
        Dim pDB_URL As String = ConfigurationManager.AppSettings("DB_URL")
        Dim pDB_Instance As String = ConfigurationManager.AppSettings("DB_Instance")
        Dim pPortNo As String = ConfigurationManager.AppSettings("DB_Port")
        Dim l_db_server As String = ""
        l_db_server = pcconnectionstring
        pOracleconnection.ConnectionString = l_db_server
        ' The connection is recorded before opening, so even when Open throws, Dispose still
        ' releases it at the end of the call.
        moCallConnections.Add(pOracleconnection)
        ' Opening only a closed connection lets a caller pass one that is already open without
        ' error.
        If pOracleconnection.State = ConnectionState.Closed Then
            pOracleconnection.Open()
        End If

    End Function

    ''' <summary>The connections this call opened (open_connection's, and those an operation opens itself): the callers drop them, Dispose closes them.</summary>
    Private ReadOnly moCallConnections As New List(Of Oracle.ManagedDataAccess.Client.OracleConnection)

    ''' <summary>The end of the call (one DataService per call): closes the connections the call opened, its own included.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Every connection opened through open_connection during this call is disposed here,
        ' including those whose operations ended by exception.
        moCallConnections.ForEach(Sub(loConnection) loConnection.Dispose())
        ' Disposed after the recorded connections; ExecuteQuery_Async is the only operation shown
        ' that uses it.
        gcconnection.Dispose()
    End Sub

    Public Function GetDirectDataTable(pSql As String, username As String, password As String, datastring As String, ByRef pcErrorMsg As String, pConnString As String) As ZipFileDetail Implements IDataService.GetDirectDataTable


        Dim OraConnection As New Oracle.ManagedDataAccess.Client.OracleConnection
        ' The opened connection is not passed on below; it stays recorded until Dispose closes it.
        Dim pFunction1 = open_connection(OraConnection, pConnString)


        Dim pcfilelocations As Tuple(Of String, String, String) = GetFileLocation(Nothing)


        Try
            cSessionKey = "SESSION_KEY_PLACEHOLDER"
            If cSessionKey = "SESSION_KEY_PLACEHOLDER" Then
                pSql = CommonCryptoEngine.DecryptSql(pSql, "SQL_KEY_PLACEHOLDER")
                Dim queryParts As String() = Split(pSql, "¬")
                pSql = queryParts(0)
            End If
            Using objZipFileOperation As New ZipFileOperation()
                ' Unlike the other query operations, the direct variant receives a user name,
                ' password and data source string, and they are forwarded to the zip writer with
                ' the query.
                Return objZipFileOperation.DirectDataTableToZipFile(pSql, username, password, datastring, pcErrorMsg, pcfilelocations.Item2, pcfilelocations.Item3, authClient.RequestDetails, 0)
            End Using
        Catch ex As Exception
            pcErrorMsg = ex.Message
            Return Nothing

        End Try
    End Function

    Public Function GetDataSet(pMultipleSql As ArrayList, ByRef pcErrorMsg As String, pConnString As String) As ZipFileDetail Implements IDataService.GetDataSet
        ' Resolved before the Try, so a failure in GetFileLocation reaches the caller as a fault.
        Dim pcfilelocations As Tuple(Of String, String, String) = GetFileLocation(Nothing)


        Try

            Dim OraConnection As New Oracle.ManagedDataAccess.Client.OracleConnection

            ' The log entry carries only the label, not the queries, so decrypted SQL is never
            ' written to the log here.
            WriteLog(LogCategory.LDData, "GetDataSet String ---> ")

            Dim pFunction1 = open_connection(OraConnection, pConnString)


            WriteLog(LogCategory.LDData, "GetDataSet String ---> ")
            cSessionKey = "SESSION_KEY_PLACEHOLDER"
            If cSessionKey = "SESSION_KEY_PLACEHOLDER" Then
                If 1 = 1 Then

                    Dim i As Int64
                    Dim lcsql As String
                    For i = 0 To pMultipleSql.Count - 1

                        lcsql = pMultipleSql.Item(i)
                        ' Each list entry is decrypted and cut at the first ¬ independently; for
                        ' three encrypted entries, three plain queries result, in the same order.
                        lcsql = CommonCryptoEngine.DecryptSql(lcsql, "SQL_KEY_PLACEHOLDER")
                        Dim queryParts As String() = Split(lcsql, "¬")
                        Dim lcconvertedsql As String = queryParts(0)

                        ' The list is rewritten in place, so DataSetToZip receives the plain
                        ' queries in the same list object.
                        pMultipleSql.Item(i) = lcconvertedsql
                        lcconvertedsql = ""

                    Next

                End If
            End If
            Using objZipFileOperation As New ZipFileOperation()
                Return objZipFileOperation.DataSetToZip(pMultipleSql, pcErrorMsg, pcfilelocations.Item2, pcfilelocations.Item3, authClient.RequestDetails)
            End Using
        Catch ex As Exception
            ' The caller gets a fixed message while the real exception text goes only to the log,
            ' unlike GetDataTable, which returns ex.Message.
            pcErrorMsg = "Error in GetDataSet() on the server"
            WriteLog(LogCategory.LDData, ex.Message)
            Return Nothing
        End Try
    End Function

    Public Function ExecuteQuery(pSQL As String, pConnString As String) As Int32 Implements IDataService.ExecuteQuery
        Try

            Dim OraConnection As New Oracle.ManagedDataAccess.Client.OracleConnection

            ' The connection from pConnString is opened and recorded, but the statement below runs
            ' on the login connection.
            Dim pFunction1 = open_connection(OraConnection, pConnString)
            cSessionKey = "SESSION_KEY_PLACEHOLDER"
            If cSessionKey = "SESSION_KEY_PLACEHOLDER" Then
                If 1 = 1 Then

                    ' The same decrypt-and-cut rule as GetDataTable applies: only the text before
                    ' the first ¬ is executed.
                    pSQL = CommonCryptoEngine.DecryptSql(pSQL, "SQL_KEY_PLACEHOLDER")
                    Dim queryParts As String() = Split(pSQL, "¬")
                    pSQL = queryParts(0)
                End If
            End If
            ' The value returned by LD_ExecuteQuery is passed back as it is; any exception becomes
            ' -1 after being reported.
            Return authClient.LoginRef.LoginConnection.LD_ExecuteQuery(pSQL)
        Catch ex As Exception
            ServiceError.CatchOperations(ex, authClient.RequestDetails)
            Return -1
        End Try

    End Function

    Public Function ExecuteQuery_Async(pSQL As String, pConnString As String, Optional pCalledfromaspx As Boolean = False) As Int32 Implements IDataService.ExecuteQuery_Async
        Try
            Dim OraConnection As New Oracle.ManagedDataAccess.Client.OracleConnection

            open_connection(OraConnection, pConnString)
            ' Here the SQL is used as received, with no DecryptSql step; the flag only decides
            ' which connection object executes it over OraConnection.
            If pCalledfromaspx Then
                Return gcconnection.LD_ExecuteQuery_Async(pSQL, OraConnection)
            Else
                Return authClient.LoginRef.LoginConnection.LD_ExecuteQuery_Async(pSQL, OraConnection)
            End If
        Catch ex As Exception
            ServiceError.CatchOperations(ex, authClient.RequestDetails)
            Return -1
        End Try

    End Function

    Public Function ExecuteQueryBlob(p_SQL As String, parameterName As String, fileName As String, pConnString As String) As Int32 Implements IDataService.ExecuteQueryBlob
        Try
            ' The file the client uploaded (Upload.aspx) under its name; it is removed once stored.
            Dim cpath As String = Utility.DownloadPath & Path.GetFileName(fileName)

            ' The file the client uploaded sits in the download folder under its bare file name.
            Dim OraConnection As New Oracle.ManagedDataAccess.Client.OracleConnection
            Dim pFunction1 = open_connection(OraConnection, pConnString)

            ' The function's result is set by assigning to its name, so the count is returned
            ' after the file has been removed.
            ExecuteQueryBlob = authClient.LoginRef.LoginConnection.LD_ExecuteQueryBlob(p_SQL, parameterName, cpath)
            ' The uploaded file is deleted only after a successful store; if LD_ExecuteQueryBlob
            ' throws, control jumps to the handler and the file stays in the folder.
            CCMDeleteFile(cpath)
        Catch ex As Exception
            ServiceError.CatchOperations(ex, authClient.RequestDetails)
            ' Errors are reported with the request details and signalled by -1, matching
            ' ExecuteQuery.
            Return -1
        End Try

    End Function

    Public Function ExecuteScalar(pSQL As String, pConnString As String) As String Implements IDataService.ExecuteScalar
        Try
            Dim OraConnection As New Oracle.ManagedDataAccess.Client.OracleConnection

            open_connection(OraConnection, pConnString)
            ' The scalar is read through the login connection with the SQL as received, without
            ' decryption; the connection opened above is only released in Dispose.
            Return authClient.LoginRef.LoginConnection.LD_ExecuteScalar(pSQL)
        Catch ex As Exception
            ServiceError.CatchOperations(ex, authClient.RequestDetails)
            ' Nothing here means an error occurred and was reported; callers should not treat it
            ' as a database NULL.
            Return Nothing
        End Try
    End Function
End Class
