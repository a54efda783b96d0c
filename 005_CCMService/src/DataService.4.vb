' Implements several DataService operations: listing remote files over SFTP or plain FTP, two
' identity checks against external HTTP endpoints, reading application settings, test-opening an
' Oracle connection string, and reading a server's Date header. Credentials and hosts arrive
' encrypted and are decrypted before use. An AppSettings flag or a marker in the input picks which
' path runs. Most failures are caught and turned into Nothing or a message string instead of an
' exception, so callers must inspect the returned value.
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.IO
Imports System.Linq
Imports System.ServiceModel.Activation

Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports Renci.SshNet

Imports System.Security.Cryptography
Imports System.Configuration
Imports System.Text.Encoding
Imports System.Text
Imports System.Web
Imports System.Net
Imports System.Net.Mail
Imports System.Web.HttpServerUtility
Imports CCMService.Common
Imports CCMService.Authentication
Imports CCMService.DAL
Imports CCMService.Entity
Imports TORVEDOR
Imports System.Runtime.CompilerServices
Imports System.ServiceModel
Imports Chilkat
Imports System.Net.Http
Imports System.Security.Policy
Imports System.Text.Json
Imports System.IO.Compression
Imports System.Web.Script.Serialization


Partial Public Class DataService
    Implements IDataService

    ''' <summary>
    ''' Returns the matching remote names, an empty list when nothing matches, or Nothing when the
    ''' host is empty or any step throws; lcpattern only matters for the "folders" option on the
    ''' plain FTP path.
    ''' </summary>
    Public Function GetFTPFileList(lcoption As String, lcfileextension As String, lcFTPHostname As String, lcFTPportnumber As String, lcFTPUserID As String, lcFTPpassword As String, Optional lcpattern As String = "") As ArrayList Implements IDataService.GetFTPFileList
        Dim sFtp As Chilkat.SFtp = Nothing
        Dim AllList As New ArrayList
        Try
            ' The encrypted inputs carry "/" written as "-L-", so the marker is turned back into
            ' "/" before each value is decrypted with its own key.
            lcFTPHostname = lcFTPHostname.Replace("-L-", "/")
            lcFTPportnumber = lcFTPportnumber.Replace("-L-", "/")
            lcFTPUserID = lcFTPUserID.Replace("-L-", "/")
            lcFTPpassword = lcFTPpassword.Replace("-L-", "/")

            Dim lcFTPHostname_d As String = CCMService.Common.CommonCryptoEngine.Decrypt(lcFTPHostname, "<FTP_HOST_KEY>")
            Dim lcportnumber_d As String = CCMService.Common.CommonCryptoEngine.Decrypt(lcFTPportnumber, "<FTP_PORT_KEY>")
            Dim lcFTPUserID_d As String = CCMService.Common.CommonCryptoEngine.Decrypt(lcFTPUserID, "<FTP_USER_KEY>")
            Dim lcFTPpassword_d As String = CCMService.Common.CommonCryptoEngine.Decrypt(lcFTPpassword, "<FTP_PASSWORD_KEY>")

            ' The emptiness check runs on the host text before decryption.
            If lcFTPHostname = "" Then
                WriteLog(LogCategory.Error, "Please verify the lcFTPHostnam; NULL or Empty values")
                Return Nothing
            End If
            ' A decrypted host containing "@DNR" selects SFTP: CreateSFTP returns a tuple of the
            ' connected client and a success flag. Any other host goes through FtpWebRequest.
            If lcFTPHostname_d.Contains("@DNR") Then ' sFTP- need to connect
                Dim sftpinfo = CreateSFTP(lcFTPHostname_d, lcportnumber_d, lcFTPUserID_d, lcFTPpassword_d)
                If sftpinfo.Item2 = False Then
                    Return Nothing
                Else
                    sFtp = sftpinfo.Item1
                End If

                ' Only this fixed remote directory is listed on the SFTP path, and ReadDir loads
                ' its whole listing in one call.
                Dim handle As String = sFtp.OpenDir("/upload/4rt-Lowercase-files")
                ' Get info about all the files here. After this call,
                ' the number of files and directories is known and may be obtained 
                ' via the Sftp.NumFilesAndDirs property.
                Dim dirListing As SFtpDir = sFtp.ReadDir(handle)

                Dim mf As New StringBuilder
                Dim AFlist As New List(Of String)
                ' Every entry is collected and logged before filtering, so the debug log shows the
                ' unfiltered directory.
                For i As Integer = 0 To dirListing.NumFilesAndDirs - 1
                    Dim filename As String = dirListing.GetFilename(i)
                    mf.Append(filename + vbCrLf)
                    AFlist.Add(filename)
                Next
                WriteLog(LogCategory.Debug, "SFTP - Files-" + mf.ToString())
                Dim ListSFTP As New List(Of String)
                ' Keeps names that start with lcoption and end with lcfileextension; with "ABC"
                ' and ".csv", "ABC_01.csv" is kept and "XYZ_01.csv" is dropped.
                ListSFTP = AFlist.Where(Function(fileName) fileName.StartsWith(lcoption) AndAlso fileName.EndsWith(lcfileextension)).ToList()
                AFlist = Nothing
                AllList.AddRange(ListSFTP)
                WriteLog(LogCategory.Debug, "AfterList=" + AllList.Count.ToString())
            Else
                Dim request As FtpWebRequest
                If lcportnumber_d.Trim = "" Or lcportnumber_d = ProtocolByte Then
                    request = DirectCast(WebRequest.Create(lcFTPHostname_d), FtpWebRequest)
                Else
                    request = DirectCast(WebRequest.Create(Trim(lcFTPHostname_d).TrimEnd("/"c) + "/" + lcportnumber_d.Trim() + "/"), FtpWebRequest)
                End If

                request.Credentials = New NetworkCredential(lcFTPUserID_d, lcFTPpassword_d)
                ' ListDirectory returns bare names, read below as one string.
                request.Method = WebRequestMethods.Ftp.ListDirectory
                request.Proxy = Nothing 'Force it to ignore any automatically detected proxy placed by an AV or your Company IT Dept
                Dim response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)
                Dim responseStream As System.IO.Stream = response.GetResponseStream()
                Dim reader As New StreamReader(responseStream)
                Dim names As String = reader.ReadToEnd()
                reader.Close()
                response.Close()

                ' Each branch scans the raw listing for lcfileextension and slices fixed-length
                ' text around each hit, so it depends on names of a fixed length. InStr is
                ' 1-based, so the hit starts at 0-based index vPos-1.
                If lcoption = "files" Or lcoption.Substring(0, 1) = "files" Then
                    While names <> ""
                        Dim vPos As Integer = InStr(1, names, lcfileextension)
                        If vPos = 0 Then
                            Exit While
                        End If
                        ' Start vPos-17 is 16 characters before the extension. Twenty characters
                        ' are added, the 16-character name plus 4 from the extension:
                        ' "ABCD1234EFGH5678.csv". The 27-character slice is used only for the
                        ' prefix test.
                        Dim varFileName As String = names.Substring(vPos - 17, 27)
                        If varFileName.IndexOf(lcoption) = 0 Then
                            AllList.Add(names.Substring(vPos - 17, 20))
                        End If
                        ' 0-based index vPos+4 is five characters past the start of the hit, which
                        ' skips a 4-character extension and one following character before the
                        ' next search.
                        names = names.Substring(vPos + 4)
                    End While
                ElseIf lcoption = "folders" Or lcoption.Substring(0, 2) = "folders" Then
                    While names <> ""
                        If lcpattern.ToString().Trim() <> "" Then
                            Dim vPos As Integer = InStr(1, names, lcfileextension)
                            If vPos = 0 Then
                                Exit While
                            End If
                            ' With a pattern, the slice starts 19 characters before the extension.
                            ' Its first 17 characters must begin with lcpattern, and 23 characters
                            ' are kept (19 plus 4 from the extension).
                            Dim varFolderName As String = names.Substring(vPos - 20, 17)
                            If varFolderName.IndexOf(lcpattern) = 0 Then
                                AllList.Add(names.Substring(vPos - 20, 23))
                            End If
                            names = names.Substring(vPos + 4)
                        Else
                            Dim vpos As Integer = InStr(1, names, lcfileextension)
                            If vpos = 0 Then
                                Exit While
                            End If
                            ' Without a pattern, the same 23-character slice must begin with
                            ' lcoption itself.
                            Dim varFolderName As String = names.Substring(vpos - 20, 23)
                            If varFolderName.IndexOf(lcoption) = 0 Then
                                AllList.Add(names.Substring(vpos - 20, 23))
                            End If
                            names = names.Substring(vpos + 4)
                        End If
                    End While
                ElseIf lcoption = "logs" Then
                    While names <> ""
                        Dim vPos As Integer = InStr(1, names, lcfileextension)
                        If vPos = 0 Then
                            Exit While
                        End If
                        ' Log names take the 22 characters before the extension plus 4 more, and
                        ' they are kept only when they begin with the text "logs".
                        Dim varlogName As String = names.Substring(vPos - 23, 26)
                        If varlogName.IndexOf(lcoption) = 0 Then
                            AllList.Add(names.Substring(vPos - 23, 26))
                        End If
                        names = names.Substring(vPos + 4)
                    End While
                Else
                    While names <> ""
                        Dim vpos As Integer = InStr(1, names, lcfileextension)
                        If vpos = 0 Then
                            Exit While
                        End If
                        ' Default case: 13 characters before the extension plus 4, kept when they
                        ' begin with lcoption.
                        Dim varFilePrefix As String = names.Substring(vpos - 14, 17)
                        If varFilePrefix.IndexOf(lcoption) = 0 Then
                            AllList.Add(names.Substring(vpos - 14, 17))
                        End If
                        names = names.Substring(vpos + 4)
                    End While
                End If
            End If
        Catch ex As Exception
            ' This also catches a hit too near the start of the listing, where a negative
            ' Substring start throws; the caller then gets Nothing instead of a partial list.
            WriteLog(LogCategory.Error, "Unable to obtain the files list" + ex.Message + " : " + ex.StackTrace)
            Return Nothing
        Finally
            ' Only the SFTP client needs cleanup here; the FTP reader and response are closed
            ' inline above.
            If Not (sFtp Is Nothing) Then
                sFtp.Disconnect()
                sFtp.Dispose()
            End If
        End Try
        WriteLog(LogCategory.Debug, "AllListfinal=" + AllList.Count.ToString())
        Return AllList

    End Function

    ''' <summary>
    ''' When EncryptionRequired is Y, the credentials are decrypted and checked remotely. Otherwise
    ''' Y is returned without any network call.
    ''' </summary>
    Public Function GetIPAddress(lcUser As String, lcPassword As String) As String Implements IDataService.GetIPAddress
        Dim lcip As String = ConfigurationManager.AppSettings("EncryptionRequired")
        If lcip = CommonConstants.Y Then
            lcUser = Decrypt(lcUser)
            lcPassword = Decrypt(lcPassword)
            Return GetIPAddress_LC(lcUser, lcPassword)
        Else
            Return CommonConstants.Y
        End If
    End Function
    Private Function GetIPAddress_LC(lcUser As String, lcPassword As String)
        Try
            Dim lics As String
            Dim strHostName As String
            strHostName = System.Net.Dns.GetHostName()
            ' The first address resolved for this machine's host name is sent as appServerIP.
            Dim lcipaddress As String = Dns.GetHostByName(strHostName).AddressList(0).ToString()
            Logger.WriteLog(LogCategory.Debug, "Get IP Address : " & lcipaddress)
            ' Username and password are URL-escaped. The next log line masks that escaped password
            ' with ****.
            Dim sKSLATOkenServerUrl As String = "https://authgateway.example/identity/gettoken?username=" & Uri.EscapeDataString(lcUser.Trim()) & "&password=" & Uri.EscapeDataString(lcPassword.Trim()) & "&viaAppName=" & ConfigurationManager.AppSettings("ViaAppName_KSLA") & "&appServerIP=" & lcipaddress & "&format=json"
            Logger.WriteLog(LogCategory.Debug, "KSLA call url= " & sKSLATOkenServerUrl.Replace("&password=" & Uri.EscapeDataString(lcPassword.Trim()), "&password=****"))
            ' lccontent is used both as a string and late-bound through its result member below.
            Dim lccontent As Object = KSLACallUrl(sKSLATOkenServerUrl, "GetToken")
            Logger.WriteLog(LogCategory.Debug, "Ksla token content=" & lccontent)
            Dim datatablelc As DataTable = JsonStringToDataTable(lccontent)
            Logger.WriteLog(LogCategory.Debug, "Ksla token content table=" & datatablelc.Rows(0).Item(1))
            ' A response without "success" that still parses to a row is treated as an error whose
            ' text is the row's second column; the catch below returns it with the method's
            ' prefix.
            If (Not lccontent.result.Contains("success")) AndAlso (datatablelc IsNot Nothing AndAlso datatablelc.Rows.Count > 0) Then
                Throw New Exception(System.Convert.ToString(datatablelc.Rows(0).Item(1)))
            End If
            If Not String.IsNullOrWhiteSpace(lccontent) AndAlso datatablelc IsNot Nothing AndAlso datatablelc.Rows.Count > 0 Then
                ' The token used for verification is the second column of the first parsed row.
                lics = System.Convert.ToString(datatablelc.Rows(0).Item(1))
            Else
                Throw New Exception("getToken issue or user has no permission for the application")
            End If
            ' The verify URL joins the constant URL parts, the ViaAppName_KSLA setting, the token
            ' and the gatewayAccessToken setting.
            Dim sksla_verify_url As String = CommonConstants.ksla_verify_url1 + CommonConstants.AppName_Url + ConfigurationManager.AppSettings("ViaAppName_KSLA") + CommonConstants.Token_Url + lics + CommonConstants.ip_Adderss_url + ConfigurationManager.AppSettings("gatewayAccessToken") + "&format=json"
            Dim lcverifyresult As String = KSLACallUrl(sksla_verify_url, "VerifyUserApp")
            Logger.WriteLog(LogCategory.Debug, "After KSLA call url " & lcverifyresult)
            Dim verifyTable As DataTable = JsonStringToDataTable(lcverifyresult)
            ' The method's result is the first column of the verify response with tabs removed.
            Dim lcipaddress_log As String = CType(verifyTable.Rows(0).Item(0), String)
            lcipaddress_log = lcipaddress_log.Replace(vbTab, "").Trim()
            ' "user not authorized" anywhere in the verify text, case-insensitive, fails the call
            ' with the second column of the token response, not the verify response.
            If (lcverifyresult.ToLower().Contains("user not authorized")) Then
                datatablelc = JsonStringToDataTable(lccontent)
                Throw New Exception(System.Convert.ToString(datatablelc.Rows(0).Item(1)))
            End If

            Return lcipaddress_log
        Catch ex As Exception
            ' Errors come back as text prefixed "Unable to authenticate GetIPAddress:", so callers
            ' tell failure from success by that prefix.
            Return "Unable to authenticate GetIPAddress:" & ex.Message
        End Try
    End Function

    'Added for Farms TOTP Authentication
    Public Function KSTOTPAuth(lcUser As String, lcOTP As String) As String Implements IDataService.KSTOTPAuth
        ' TOTPRequired works like EncryptionRequired: Y decrypts and checks the OTP, and any other
        ' value returns Y unchecked.
        Dim lcip As String = ConfigurationManager.AppSettings("TOTPRequired")
        If lcip = CommonConstants.Y Then
            lcUser = Decrypt(lcUser)
            lcOTP = Decrypt(lcOTP)
            Return KSTOTPAuth_LC(lcUser, lcOTP)
        Else
            Return CommonConstants.Y
        End If
    End Function
    Private Function KSTOTPAuth_LC(lcUser As String, lcOTP As String)
        Try
            ' The user and passcode go into query-string-style text built on the sEpassServerUrl
            ' setting, without escaping. That text is sent as the POST body to the
            ' sEpassValidatePin URL, not used as an address.
            Dim sEpassServerUrl As String = ConfigurationManager.AppSettings("sEpassServerUrl") & "?User=" & lcUser.Trim() & "&passcode=" & lcOTP.Trim()
            Dim WebProxy_d As WebProxy = Nothing
            Dim handler = New HttpClientHandler()
            ' These ServicePointManager settings are process-wide and affect every later request
            ' in the service, not just this one.
            ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13)
            ServicePointManager.Expect100Continue = True
            Dim registryurl As String = ConfigurationManager.AppSettings("sEpassValidatePin")
            Dim regreq2 As HttpWebRequest = DirectCast(WebRequest.Create(registryurl), HttpWebRequest)
            ' The Authorization header value is the AuthHeader and sAuthHeader settings joined
            ' with nothing between them.
            Dim result As String = ConfigurationManager.AppSettings("AuthHeader") & ConfigurationManager.AppSettings("sAuthHeader")

            regreq2.Method = CommonConstants.Post
            regreq2.ContentType = CommonConstants.json_ContentType
            regreq2.Headers.Add("Authorization", result)
            regreq2.Headers.Add("Kyzeeauth", "CCM")

            Logger.WriteLog(LogCategory.Debug, "sEpass Call => URL : " & registryurl)
            Logger.WriteLog(LogCategory.Debug, "sEpass Call => Payload : " & sEpassServerUrl)
            Logger.WriteLog(LogCategory.Debug, "sEpassServerReq=****")

            ' ASCII encoding replaces any non-ASCII character with "?". ContentLength must be set
            ' to the byte count before the stream is written.
            Dim out1 As Byte() = Encoding.ASCII.GetBytes(sEpassServerUrl)
            Logger.WriteLog(LogCategory.Debug, "KSTOTPAuth_LC Out1 len " & out1.Length)
            regreq2.ContentLength = out1.Length
            regreq2.GetRequestStream().Write(out1, 0, out1.Length)
            regreq2.GetRequestStream().Close()

            Dim response = regreq2.GetResponse()
            Dim respStream = response.GetResponseStream
            Dim r_reader = New StreamReader(respStream, Encoding.UTF8)
            Dim lccontent As String = r_reader.ReadToEnd
            response.Close()
            ' A case-sensitive "Success" anywhere in the reply yields Valid; every other reply
            ' yields InValid.
            If lccontent.Contains("Success") Then
                Return CommonConstants.Valid
            Else
                Return CommonConstants.InValid

            End If


        Catch ex As Exception
            ' Exceptions become a third kind of result, a message text that is neither Valid nor
            ' InValid.
            Return "Unable to authenticate KSTOTPAuth_LC:" & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the raw AppSettings value for any key the caller names, or Nothing when the key is
    ''' absent.
    ''' </summary>
    Public Function GetConfigSettig(lcOption As String) As String Implements IDataService.GetConfigSettig
        Dim lcOutpat As String = ConfigurationManager.AppSettings(lcOption)
        Return lcOutpat
    End Function

    '***********************************************************************************
    ' Open Data Connection
    '***********************************************************************************
    Public Function OpenConnection(ConString1 As String) As String Implements IDataService.OpenConnection
        ' The connection is opened and closed at once only to prove the string works. Open
        ' failures are not caught here and reach the caller, and success returns True as the
        ' string "True".
        Dim conn As New OracleConnection
        conn = New OracleConnection(ConString1)
        conn.Open()
        conn.Close()
        Return True
    End Function

    ''' <summary>
    ''' Returns the response's Date header text. If the header is missing, ToString on Nothing
    ''' throws and the exception message is returned in place of a date.
    ''' </summary>
    Public Function getURIdatetime(url As String) As String Implements IDataService.getURIdatetime
        Try
            WriteLog(LogCategory.Debug, "Uri_input=" & url)
            ' As in the OTP check, these settings change TLS and Expect100Continue for the whole
            ' process.
            ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13)
            ServicePointManager.Expect100Continue = True
            Dim req As WebRequest = WebRequest.Create(url)
            req.UseDefaultCredentials = False
            req.Method = CommonConstants.GET
            Dim resp As WebResponse = req.GetResponse
            Dim lcdate As String = resp.Headers.[Get]("Date")
            WriteLog(LogCategory.Debug, "Date_Header=" & lcdate)
            WriteLog(LogCategory.Debug, "uri=" & url)
            Dim datetimelc As String = lcdate.ToString()
            WriteLog(LogCategory.Debug, "Datetime=" & datetimelc)
            Return datetimelc
        Catch ex As Exception
            Return ex.Message
        End Try

    End Function


End Class
