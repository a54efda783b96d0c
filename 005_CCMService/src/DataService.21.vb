' Supplies the service's helpers for SFTP upload, decrypting configured values, running Oracle
' queries and stored procedures, appending to a text log and building an HTTPS WCF binding.
' CopyFileusingSFTP gets a ready session from CreateSFTP and closes it in a Finally block, so each
' upload uses its own connection. Query text given to GetDataTable_Auto arrives encrypted and is
' decrypted before it runs. Most failures are logged and returned as False, Nothing or an empty
' result rather than thrown. Shared fields steer behaviour: logFilePrefix picks the log file and
' encryptionAlgorithm can turn decryption into a pass-through.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel
Imports System.Text
Imports CCMService.DAL
Imports CCMService.Common
Imports CCMService.Entity
Imports TORVEDOR
Imports System.Security.Cryptography
Imports Chilkat
Imports System.IO.Compression
Imports Oracle.ManagedDataAccess.Client


Partial Public Class DataService

    ''' <summary>
    ''' Read by Decrypt: the value "SHA512" makes Decrypt return its input unchanged.
    ''' </summary>
    Private encryptionAlgorithm As String
    ''' <summary>
    ''' Chooses the log file in LogInfomation: empty or Nothing writes to LOG\LOGINFO.txt, anything
    ''' else writes to a dated file under LogInfo\.
    ''' </summary>
    Private logFilePrefix As String
    ''' <summary>
    ''' Overwritten with "LD5" at the start of every GetDataTable_Auto call, so the decrypting
    ''' branch there always runs.
    ''' </summary>
    Private sqlStoreMode As String
    ''' <summary>
    ''' Holds the binding most recently built by GetBasicHttpBinding.
    ''' </summary>
    Private httpBinding As BasicHttpBinding

    ''' <summary>
    ''' String-only result holder; nothing in this class fills it.
    ''' </summary>
    Public Class ClientMaintenanceResponse
        Public Property StatusCode As String
        Public Property StatusDescription As String
        Public Property TokenValue As String
        Public Property SecretKey As String
        Public Property BatchNo As String
        Public Property AcknowledgementNumber As String
        Public Property ErrorFileName As String
        Public Property OutFileName As String
        Public Property VRErrorFileName As String
        Public Property VROutFileName As String
    End Class


    ''' <summary>
    ''' Returns (session, True) only once the session is connected, authenticated and has SFTP
    ''' initialised. Every failure returns (Nothing, False) and writes Chilkat's LastErrorText or
    ''' the exception message to the log.
    ''' </summary>
    Public Function CreateSFTP(IpAddress As String, portNumber As Integer _
    , userName As String, passWord As String) As Tuple(Of SFtp, Boolean)
        Dim sSocket As SFtp = New SFtp()
        Dim success As Boolean = False
        Try
            LogInfomation(LogCategory.Info, "Host Address : " & IpAddress & "__" & CStr(portNumber) & "__" & userName)
            success = sSocket.UnlockComponent("CHILKAT_UNLOCK_CODE")
            If (success <> True) Then
                LogInfomation(LogCategory.Info, "Host Address : " & sSocket.LastErrorText)
                Return New Tuple(Of SFtp, Boolean)(Nothing, False)
            End If

            ' Values are in milliseconds: about 8.3 minutes to connect and about 16.7 minutes of
            ' allowed idle time.
            sSocket.ConnectTimeoutMs = 500000
            sSocket.IdleTimeoutMs = 1000000

            ' This check runs after the component is unlocked, so an empty host still goes through
            ' UnlockComponent first.
            If String.IsNullOrEmpty(IpAddress) Then
                LogInfomation(LogCategory.Info, "Not getting an ipaddress for connection")
                Return New Tuple(Of SFtp, Boolean)(Nothing, False)
            End If

            ' Connect to the SSH server.
            ' The standard SSH port = 22
            ' The hostname may be a hostname or IP address.
            success = sSocket.Connect(IpAddress, portNumber)
            If (success <> True) Then
                LogInfomation(LogCategory.Info, "Host Address : " & sSocket.LastErrorText)
                Return New Tuple(Of SFtp, Boolean)(Nothing, False)
            End If
            ' Authenticate with the SSH server.  Chilkat SSH supports
            ' both password-based authenication as well as public-key
            ' authentication.  This uses password authenication.
            success = sSocket.AuthenticatePw(userName, passWord)
            ' After a failed login or SFTP start the socket is already connected, so it is
            ' disconnected and disposed before returning.
            If (success <> True) Then
                LogInfomation(LogCategory.Info, "Host Address : " & sSocket.LastErrorText)
                sSocket.Disconnect()
                sSocket.Dispose()
                Return New Tuple(Of SFtp, Boolean)(Nothing, False)
            End If
            ' After authenticating, the SFTP subsystem must be initialized:
            success = sSocket.InitializeSftp()
            If (success <> True) Then
                LogInfomation(LogCategory.Info, "Host Address : " & sSocket.LastErrorText)
                sSocket.Disconnect()
                sSocket.Dispose()
                Return New Tuple(Of SFtp, Boolean)(Nothing, False)
            End If
            Return New Tuple(Of SFtp, Boolean)(sSocket, True)
        Catch ex As Exception
            LogInfomation(LogCategory.Info, "Host Address : " & ex.Message)
            Return New Tuple(Of SFtp, Boolean)(Nothing, False)
        End Try
    End Function

    'New Function for SFTP code 
    Public Function CopyFileusingSFTP(lcSourceFile As String, lcTargetFileName As String, tnPortnumber As Integer, tcServeripaddress As String, tcUsername As String, tcPassword As String, _
                                      Optional lbdownload As String = "N", Optional lcExtraPath As String = Nothing) As Boolean


        Dim loSFtp As SFtp = Nothing
        Dim success As Boolean = False
        Dim startingDirectory As String = ""

        Try

            ' A False flag means CreateSFTP has already logged the cause, so this method just
            ' returns False.
            Dim ret = CreateSFTP(tcServeripaddress, tnPortnumber, tcUsername, tcPassword)
            If ret.Item2 = False Then
                Return False
            End If
            loSFtp = ret.Item1
            Dim remoteFilepath As String = String.Empty

            ' The remote path is the target name alone, or lcExtraPath and the name joined by "/".
            ' For example, "in" and "a.csv" give "in/a.csv", and an empty lcExtraPath gives
            ' "/a.csv".
            If lcExtraPath Is Nothing Then

                remoteFilepath = String.Format("{0}", lcTargetFileName)
            Else

                remoteFilepath = String.Format("{0}/{1}", lcExtraPath, lcTargetFileName)
            End If
            Dim localFilepath As String = lcSourceFile

            LogInfomation(LogCategory.Debug, "Filepath: " & remoteFilepath)
            LogInfomation(LogCategory.Debug, "localFilepath: " & localFilepath)

            ' Chilkat takes the remote path first and the local path second.
            success = loSFtp.UploadFileByName(remoteFilepath, localFilepath)

            If (success <> True) Then
                LogInfomation(LogCategory.Info, "Error: " & loSFtp.LastErrorText)
                Return False
            End If

            Return True

        Catch ex As Exception
            LogInfomation(LogCategory.Info, "Error: " & ex.Message)
            Return False
        Finally
            ' Runs on success, failure and exception alike, so the caller never receives an open
            ' session.
            If loSFtp IsNot Nothing Then
                loSFtp.Disconnect()
                loSFtp.Dispose()
            End If

        End Try
    End Function


    Public Function Decrypt(toDecrypt As String, Optional lbencrypted As Boolean = False) As String

        ' The AppSettings entry "EncrKey" is used when present; otherwise the built-in literal is
        ' used.
        Dim strEncrKey As String = If(System.Configuration.ConfigurationManager.AppSettings("EncrKey"), "ENCRYPTION_KEY")
        Try
            ' Blank or whitespace input returns "". A Nothing input throws on Trim, is caught
            ' below, and the function returns Nothing.
            If toDecrypt.Trim() = "" Then Return ""

            ' The optional flag defaults to False, so callers that omit it get their input back
            ' unchanged.
            If encryptionAlgorithm = "SHA512" Or lbencrypted = False Then
                Return toDecrypt
            End If
            Dim hash() As Byte
            Dim result() As Byte
            Dim data = System.Convert.FromBase64String(toDecrypt)
            Dim sha As New SHA256CryptoServiceProvider()
            ' Hashing the key string with SHA-256 always gives 32 bytes, so AES runs with a
            ' 256-bit key whatever the length of the configured text.
            hash = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(strEncrKey))
            sha.Clear()
            Dim aes As System.Security.Cryptography.Aes = System.Security.Cryptography.Aes.Create()
            aes.Key = hash
            aes.Mode = CipherMode.ECB
            aes.Padding = PaddingMode.PKCS7
            Dim decrypto As ICryptoTransform = aes.CreateDecryptor()
            ' Bad Base64, a wrong key or bad padding throws here. The Catch then logs it, and the
            ' function falls through to return Nothing.
            result = decrypto.TransformFinalBlock(data, 0, data.Length)
            aes.Clear()
            Return System.Text.Encoding.UTF8.GetString(result)

        Catch ex As Exception
            LogInfomation(LogCategory.Info, "Decryption failed :- " & ex.Message & "__" & toDecrypt)
        End Try
    End Function


    'New Function for Storing Sql
    Public Function GetDataTable_Auto(lcSql As String, pConnString As String, ParamArray paParams() As OracleParameter) As DataTable

        Dim Dbus As New OracleConnection
        Dim response = open_connection(Dbus, pConnString)
        Dim dta As DataTable = New DataTable
        Dim oradapta As OracleDataAdapter = Nothing

        Try
            'New Class for handle multiple Environment and Client ,Sql will store in different schema and retrieve same 
            sqlStoreMode = "LD5"

            If sqlStoreMode = "LD5" Then
                ' The stored SQL text is decrypted with the "THS" key name and keeps only the part
                ' before the "{Conn_string}" marker. Text without the marker is used whole.
                lcSql = CommonCryptoEngine.DecryptSql(lcSql, "THS")

                Dim sqlsplit() As String = Split(lcSql, "{Conn_string}")

                lcSql = sqlsplit(0)
            End If

            ' If open_connection did not leave the connection open, an empty table is returned
            ' rather than Nothing. Nothing is returned only when an exception occurs.
            If Dbus.State = ConnectionState.Open Then

                oradapta = New OracleDataAdapter(lcSql, Dbus)
                oradapta.SelectCommand.Parameters.AddRange(paParams)
                oradapta.Fill(dta)
                Return dta
            Else
                Return dta
            End If

        Catch ex As Exception
            LogInfomation(LogCategory.Info, "Exception in SQL=" & ex.Message & "__" & lcSql)
            Return Nothing
        Finally
            ' Disposing in Finally releases the connection on every path, including the early
            ' returns.
            Dbus.Dispose()
        End Try

    End Function

    'New Function for Runnign Procedure 
    Public Function ExecuteProcedureTemp_Auto(spName As String, paramList As ArrayList, pcalledFrom As Long, pTempTables As ArrayList, ByRef pcErrorMsg As String, pConnString As String) As DataSet

        Dim la_dus = New OracleConnection
        Dim response = open_connection(la_dus, pConnString)

        LogInfomation(LogCategory.Info, "Executing process : " & spName)
        Dim result As Tuple(Of DataSet, Boolean) = gcconnection.LD_ExecProcedureTempAsync(spName, paramList, pcalledFrom, pTempTables, la_dus)
        ' Logs the caller's incoming pcErrorMsg, before it is replaced with gcconnection.gcMessage
        ' on the next line.
        LogInfomation(LogCategory.Info, "Executing process : " & pcErrorMsg)
        pcErrorMsg = gcconnection.gcMessage
        LogInfomation(LogCategory.Info, "Executing process : " & pcErrorMsg)

        ' A False flag writes a Critical CCMS070 entry through Logger, and the method returns
        ' Nothing. The message also stays available through pcErrorMsg.
        If result.Item2 = False Then
            Dim srvErr As ServiceError = New ServiceError(pcErrorMsg, ErrorCode.CCMS070, "Critical", "DTA", "", "")
            Logger.WriteErrorLog(srvErr)
            Return Nothing
        End If

        Return result.Item1
    End Function

    Private Sub LogInfomation(category As LogCategory, message As String)

        Dim lfilePath As String

        ' In VB, comparing Nothing to "" with = gives True, so an unset prefix also selects
        ' LOG\LOGINFO.txt.
        If logFilePrefix = "" Then
            Directory.CreateDirectory(AppDomain.CurrentDomain.BaseDirectory & "LOG\")
            lfilePath = AppDomain.CurrentDomain.BaseDirectory & "LOG\LOGINFO.txt"
        Else
            If Not Directory.Exists(AppDomain.CurrentDomain.BaseDirectory & "LogInfo\") Then
                Dim directoryInfo As DirectoryInfo = Directory.CreateDirectory(AppDomain.CurrentDomain.BaseDirectory & "LogInfo\")
            End If

            ' The date in the name gives one file per prefix per day, for example prefix "CCM"
            ' gives CCM_05-Mar-2024.txt.
            lfilePath = AppDomain.CurrentDomain.BaseDirectory & "LogInfo\" & logFilePrefix & "_" & Now.ToString("dd-MMM-yyyy") & ".txt"
        End If

        ' Placeholder {3} is a tab, so each line reads: tab, [category name], message, timestamp,
        ' tab, INF. The category goes to its number and is parsed back, which prints its enum
        ' name.
        Dim errMsg = String.Format("{3} [{0}] {1} {2} {3} {4}", [Enum].Parse(GetType(LogCategory), CStr(CInt(category))), message, DateTime.Now.ToString("dd-MMM-yyyy HH:mm:ss.fff"), vbTab, "INF")
        ' Opening in Append mode with FileShare.ReadWrite lets other writers keep the same file
        ' open at the same time.
        Using sw As StreamWriter = New StreamWriter(File.Open(lfilePath, FileMode.Append, FileAccess.Write, FileShare.ReadWrite))
            sw.WriteLine(errMsg)
            sw.Flush()
            sw.Close()
        End Using

    End Sub

    Private Function GetBasicHttpBinding() As BasicHttpBinding
        Try
            httpBinding = New System.ServiceModel.BasicHttpBinding()
            ' 2147483647 equals Integer.MaxValue, so every size limit here is the largest value an
            ' Int32 can hold.
            httpBinding.MaxReceivedMessageSize = 2147483647
            httpBinding.ReaderQuotas.MaxArrayLength = Integer.MaxValue
            httpBinding.ReaderQuotas.MaxStringContentLength = Integer.MaxValue
            httpBinding.MaxBufferSize = Integer.MaxValue
            httpBinding.OpenTimeout = TimeSpan.FromHours(24)
            httpBinding.CloseTimeout = TimeSpan.FromHours(24)
            httpBinding.ReceiveTimeout = TimeSpan.FromHours(24)
            httpBinding.SendTimeout = TimeSpan.FromHours(24)
            httpBinding.TransferMode = TransferMode.StreamedResponse

            ' The callback is set on ServicePointManager, so it applies process-wide to every
            ' HTTPS connection, not only to this binding. It accepts a certificate only when there
            ' are no policy errors.
            System.Net.ServicePointManager.ServerCertificateValidationCallback = Function(sender, certificate, chain, sslPolicyErrors) sslPolicyErrors = SslPolicyErrors.None

            ' Transport mode means the endpoint must use HTTPS.
            httpBinding.Security.Mode = BasicHttpSecurityMode.Transport

            Return httpBinding
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
