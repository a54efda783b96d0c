' Sends JSON POST requests whose authentication headers depend on a named integration option, and
' returns the response body as text. Failures come back as text too, never as exceptions, apart
' from proxy setup. FTP helpers share the class-level connection fields. Nothing here assigns
' those fields, so they must be filled in before FtpDownload, FtpDownloadToLocal,
' FtpDownloadExpFile or FTPDeleteFile is called. Deletion goes over SFTP or plain FTP depending on
' the host prefix, and downloads are handed to FtpDownloadFile. CheckForNull maps database nulls
' to simple defaults for a few types.
Imports CCMService.Common
Imports System.Configuration
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Net.Http

Partial Public Class DataService
    Implements IDataService

    ''' <summary>
    ''' Connection settings read by every FTP method below; the host also picks the protocol in
    ''' FTPDeleteFile.
    ''' </summary>
    Dim pcFTPHostName As String
    Dim pcFTPUserName As String
    Dim pcFTPPassword As String
    ''' <summary>
    ''' Kept as text; FTPDeleteFile converts it with CInt for SFTP, so it must be numeric there.
    ''' </summary>
    Dim pcFTPPortNumber As String
    ''' <summary>
    ''' Passed unchanged, together with plFTPKeepAlive, to FtpDownloadFile.
    ''' </summary>
    Dim plFTPUsePassive As Boolean
    Dim plFTPKeepAlive As Boolean

    ''' <summary>
    ''' tcUserAuth is the request body, not a credential. It is sent as UTF-8 JSON, and tcHeader
    ''' carries "~"-separated header values for the chosen option. Returns the success body, the
    ''' error body from the server, or "internal server error".
    ''' </summary>
    Public Function CallUrl(lcUrl As String, Token As String, tcUserAuth As String, tcoption As String, tcHeader As String) As String
        Dim lcResponse As String

        AddServiceLog(LogCategory.Information, "Call Url Start")
        AddServiceLog(LogCategory.Information, "tcoption = " + tcoption)
        AddServiceLog(LogCategory.Information, "lcUrl = " + lcUrl)
        ' Header and auth values are logged only as present or absent, so secrets stay out of the
        ' log.
        AddServiceLog(LogCategory.Information, "tcHeader = " + If(String.IsNullOrEmpty(tcHeader), "", "****"))
        AddServiceLog(LogCategory.Information, "tcUserAuth = " + If(String.IsNullOrEmpty(tcUserAuth), "", "****"))

        Dim wpwebProxy As WebProxy = Nothing

        Dim httpHandler As New HttpClientHandler

        ' The proxy is used only when both the URL and port settings are non-blank. This runs
        ' before the Try, so a non-numeric port makes Convert.ToInt32 throw to the caller.
        If ConfigurationManager.AppSettings("Calrara.ProjectAPI.WebProxyUrl") IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(ConfigurationManager.AppSettings("Calrara.ProjectAPI.WebProxyUrl")) AndAlso ConfigurationManager.AppSettings("Calrara.ProjectAPI.WebProxyPort") IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(ConfigurationManager.AppSettings("Calrara.ProjectAPI.WebProxyPort")) Then

            ' Default credentials apply unless both a proxy user and a proxy password are
            ' configured below.
            wpwebProxy = New WebProxy(ConfigurationManager.AppSettings("Calrara.ProjectAPI.WebProxyUrl"), Convert.ToInt32(ConfigurationManager.AppSettings("Calrara.ProjectAPI.WebProxyPort"))) With {.UseDefaultCredentials = True}
            If ConfigurationManager.AppSettings("Calrara.ProjectAPI.WebProxyUser") IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(ConfigurationManager.AppSettings("Calrara.ProjectAPI.WebProxyUser")) AndAlso ConfigurationManager.AppSettings("Calrara.ProjectAPI.WebProxyPassword") IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(ConfigurationManager.AppSettings("Calrara.ProjectAPI.WebProxyPassword")) Then
                wpwebProxy.Credentials = New NetworkCredential(ConfigurationManager.AppSettings("Calrara.ProjectAPI.WebProxyUser"), ConfigurationManager.AppSettings("Calrara.ProjectAPI.WebProxyPassword"))

            End If
            httpHandler.Proxy = wpwebProxy
        End If

        ' This is a process-wide setting, so it also affects every other ServicePointManager-based
        ' request in the application.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls13 Or SecurityProtocolType.Tls12
        ServicePointManager.Expect100Continue = True
        Try

            Dim encoding As New UTF8Encoding()
            ' A Nothing body throws here, and the general handler turns that into "internal server
            ' error".
            Dim postByteArray As Byte() = encoding.GetBytes(tcUserAuth.ToString())
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create(lcUrl), HttpWebRequest)
            request.Method = "POST"
            request.ContentType = "application/json"
            If wpwebProxy IsNot Nothing Then request.Proxy = wpwebProxy

            ' Options are compared exactly as written. An unrecognised option adds no extra
            ' headers but still posts the body.
            If tcoption = "BearerToken" Then
                AddServiceLog(LogCategory.Information, "BearerToken - " + If(String.IsNullOrEmpty(Token), "", "****"))
                If Not String.IsNullOrWhiteSpace(Token) Then
                    request.Headers.Add("Authorization", "Bearer " & Token)
                End If
            ElseIf tcoption = "Basic" Then
                Dim tokens As String() = tcHeader.Split(New Char() {"~"c})

                If tokens.Count > 0 Then
                    request.Headers.Add("appKey", tokens(0))
                    request.Headers.Add("appToken", tokens(1))
                    request.Headers.Add("appConvRate", tokens(2))
                    request.Headers.Add("virtualIP", tokens(3))
                Else
                    ' The message reads "Application00000" on this branch.
                    Throw New Exception(If(tcoption = "Basic", "Application", "Header") + "00000")
                End If
            ElseIf tcoption = "iscapi" Then
                ' Only the first segment is used, as the session id.
                Dim tokens As String() = tcHeader.Split(New Char() {"~"c})

                If tokens.Count > 0 Then
                    request.Headers.Add("SessionUId", tokens(0))
                Else
                    Throw New Exception(tcoption + "00000")
                End If

            ElseIf tcoption = "iscapi2" Then
                ' Segment 0 is the API key and segment 1 is the session id.
                Dim tokens As String() = tcHeader.Split(New Char() {"~"c})

                If tokens.Count > 0 Then
                    request.Headers.Add("tc-api-key", tokens(0))
                    request.Headers.Add("SessionUId", tokens(1))
                Else
                    Throw New Exception(tcoption + "00000")
                End If
            ElseIf tcoption = "OracleEBS" Then
                Dim tokens As String() = tcHeader.Split(New Char() {"~"c})

                If tokens.Count > 0 Then
                    ' The first segment goes into Authorization verbatim, so it must already
                    ' include its scheme.
                    request.Headers.Add("Authorization", tokens(0))
                    request.Headers.Add("responsibilityKey", tokens(1))
                    request.Headers.Add("applicationShortCode", tokens(2))
                Else
                    Throw New Exception(tcoption + "00000")
                End If
            ElseIf tcoption = "NCTAAP1" Then
                Dim tokens As String() = tcHeader.Split(New Char() {"~"c})

                If tokens.Count > 0 Then
                    request.Headers.Add("AppKey", tokens(0))
                    request.Headers.Add("Username", tokens(1))
                    request.Headers.Add("Password", tokens(2))
                    ' Accept is a restricted header on HttpWebRequest and must be set through the
                    ' property, not Headers.Add. So the fourth of the five segments goes here.
                    request.Accept = tokens(3)
                    request.Headers.Add("Language", tokens(4))
                Else
                    Throw New Exception(tcoption + "00000")
                End If
            End If

            ' Length is counted in encoded bytes, not characters, e.g. "é" counts as 2. It must be
            ' set before the request stream is opened.
            request.ContentLength = postByteArray.Length
            Dim requestStream As Stream = request.GetRequestStream()
            requestStream.Write(postByteArray, 0, postByteArray.Length)
            requestStream.Close()
            Console.WriteLine("Sent")

            ' A non-success HTTP status raises a WebException, which the handler below uses to
            ' return the error body.
            Dim response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
            Dim receiveStream As Stream = response.GetResponseStream()
            Dim sr As New StreamReader(receiveStream)
            Console.WriteLine("Received")
            lcResponse = sr.ReadToEnd()
            sr.Close()
            response.Close()
            AddServiceLog(LogCategory.Information, "  in lcResponse" + lcResponse)

            AddServiceLog(LogCategory.Information, "Call Url End")
            Return lcResponse
        Catch ex As WebException
            AddServiceLog(LogCategory.Error, "Call Url Error " + lcUrl + " = " + ex.Message + " **** " + ex.StackTrace)
            ' ex.Response is Nothing when no HTTP reply arrived, for example on a connection
            ' failure. Reading it then throws, and the inner handler returns "internal server
            ' error".
            Dim response = ex.Response
            Try
                Dim httpRes As HttpWebResponse = DirectCast(response, HttpWebResponse)
                Dim receiveStream As Stream = response.GetResponseStream()
                Dim sr As New StreamReader(receiveStream)
                lcResponse = sr.ReadToEnd()
                sr.Close()
                response.Close()
                AddServiceLog(LogCategory.Error, "Call Url Error " + lcUrl + " = " + lcResponse + "****" + lcResponse)
                Return lcResponse
            Catch ex1 As Exception

                AddServiceLog(LogCategory.Error, "Call Url Error " + lcUrl + " = " + ex.Message + " **** " + ex1.Message)
                lcResponse = "internal server error"
                Return lcResponse
            End Try
        Catch ex As Exception
            AddServiceLog(LogCategory.Error, "Call Url Error " + lcUrl + " = " + ex.Message + "****" + ex.StackTrace)
            lcResponse = "internal server error"
            Return lcResponse
        End Try

    End Function

    ''' <summary>
    ''' Hands the file to FtpDownload with the local folder from the FTPLocalFolder app setting.
    ''' Returns False on failure or exception.
    ''' </summary>
    Private Function FtpDownloadToLocal(tcFileName As String) As Boolean
        Try
            Dim lcFtpUrl As String = ""
            If pcFTPPortNumber.ToString().Trim() = "" Or pcFTPPortNumber = "0" Then
                lcFtpUrl = Trim(pcFTPHostName)
            Else
                lcFtpUrl = Trim(pcFTPHostName).TrimEnd(New Char() {"/"c}) + ":" + pcFTPPortNumber.ToString().Trim() + "/"
            End If

            AddServiceLog(LogCategory.Information, "  in FTP Download: " + tcFileName)

            If Not FtpDownload(ConfigurationManager.AppSettings("FTPLocalFolder"), tcFileName) Then
                Return False
            End If
            Return True

        Catch ex As Exception
            AddServiceLog(LogCategory.Error, "FtpDownload : " + ex.Message + "****" + ex.StackTrace)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Each shared connection value is passed through CommonCryptoEngine.Encrypt with its own key
    ''' before going to FtpDownloadFile, along with the passive and keep-alive flags. Exceptions are
    ''' logged and reported as False.
    ''' </summary>
    Public Function FtpDownload(filepath As String, filename As String) As Boolean

        Try
            Dim lcHost = CommonCryptoEngine.Encrypt(pcFTPHostName, "<ENCRYPTION_KEY_HOST>")
            Dim lcFtpPort = CommonCryptoEngine.Encrypt(pcFTPPortNumber, "<ENCRYPTION_KEY_PORT>")
            Dim lcFtpUsername = CommonCryptoEngine.Encrypt(pcFTPUserName, "<ENCRYPTION_KEY_USER>")
            Dim lcFtpPass = CommonCryptoEngine.Encrypt(pcFTPPassword, "<ENCRYPTION_KEY_PASSWORD>")

            Return FtpDownloadFile(filepath, lcHost, filename, lcFtpPort, lcFtpUsername, lcFtpPass, plFTPUsePassive, plFTPKeepAlive, "", False)

        Catch ex As Exception
            AddServiceLog(LogCategory.Error, "FtpDownload : " + ex.Message + "****" + ex.StackTrace)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Uses SFTP when the trimmed host starts with "sftp". Otherwise lcfilename is treated as a
    ''' full FTP URI. Returns True only after a confirmed delete.
    ''' </summary>
    Public Function FTPDeleteFile(lcfilename As String) As Boolean
        Dim request As FtpWebRequest
        Dim response As FtpWebResponse
        Dim ftpStream As Stream

        Try

            ' A Nothing host also equals "" in Visual Basic, so it stops here too.
            If pcFTPHostName = "" Then

                AddServiceLog(LogCategory.Error, "FTPDeleteFile: Host Parameter value is Empty")
                Return False
            End If

            Dim lcSuccessfully = False

            AddServiceLog(LogCategory.Error, "  in FTP Delete pcFTPUserName:" + pcFTPUserName)
            AddServiceLog(LogCategory.Error, "  in FTP Delete pcFTPPassword:" + If(String.IsNullOrEmpty(pcFTPPassword), "", "****"))

            ' The prefix check is case-sensitive, so a host starting "SFTP" takes the FTP branch.
            If Trim(pcFTPHostName).Substring(0, 4) = "sftp" Then

                Try

                    ' Item2 reports whether the connection succeeded, and Item1 is the connected
                    ' client.
                    Dim resultConnect = CreateSFTP(pcFTPHostName, CInt(pcFTPPortNumber), pcFTPUserName, pcFTPPassword)
                    If Not resultConnect.Item2 Then Return False

                    Dim objsftp = resultConnect.Item1

                    lcfilename = lcfilename.Substring(lcfilename.LastIndexOf("/") + 1)

                    Return objsftp.RemoveFile(lcfilename)
                Catch ex As Exception
                    ' After this log entry, control falls through to the final Return False.
                    AddServiceLog(LogCategory.Error, "  in FTP Delete Error:" + ex.Message())
                End Try

            Else
                request = DirectCast(WebRequest.Create(lcfilename), FtpWebRequest)
                request.Credentials = New NetworkCredential(pcFTPUserName, pcFTPPassword)
                request.Method = WebRequestMethods.Ftp.DeleteFile
                ' Clearing the proxy sends the FTP command directly instead of through any default
                ' proxy.
                request.Proxy = Nothing
                ' The delete runs when the response is requested; a server refusal arrives as a
                ' WebException.
                response = DirectCast(request.GetResponse(), FtpWebResponse)
                ftpStream = response.GetResponseStream()
                ftpStream.Close()
                response.Close()
                Return True
            End If

        Catch ex As WebException
            ' Only FTP replies carry a status. Anything else is logged as is.
            Dim ftpResponse As FtpWebResponse = TryCast(ex.Response, FtpWebResponse)
            If ftpResponse Is Nothing Then
                AddServiceLog(LogCategory.Error, "  in FTP Delete Error:" + ex.ToString())
                Return False
            End If
            Dim lnFtpStatusCode As FtpStatusCode = ftpResponse.StatusCode
            Dim ftpStatus As String = ftpResponse.StatusDescription.ToString()
            Try
                ' The server's status text is wrapped around the original exception so the log
                ' shows both.
                Throw New Exception(ftpStatus, ex)
            Catch ex1 As Exception
                AddServiceLog(LogCategory.Error, "  in FTP Delete Error:" + ex1.ToString())
            End Try
            Return False
        Catch ex As Exception
            AddServiceLog(LogCategory.Error, "  in FTP Delete Error:" + ex.ToString())
            Return False
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Splits lcTargerFile into its directory and file name and passes both to FtpDownload, e.g.
    ''' "C:\exp\a.csv" gives "C:\exp" and "a.csv". An invalid path throws from FileInfo to the
    ''' caller.
    ''' </summary>
    Public Function FtpDownloadExpFile(lcSourceFile As String, lcTargerFile As String) As Boolean

        Dim info1 As New FileInfo(lcTargerFile)

        Dim ltftpdownload = FtpDownload(info1.Directory.FullName, info1.Name)
        Return ltftpdownload

    End Function

    ''' <summary>
    ''' Replaces DBNull with "" for String, 0 for Integer and Date.MinValue for Date. DBNull for any
    ''' other T is returned unchanged, as are non-null values, which are not converted to T. E.g.
    ''' CheckForNull(Of Integer)(DBNull.Value) gives 0, while CheckForNull(Of Decimal)(DBNull.Value)
    ''' gives DBNull.Value.
    ''' </summary>
    Public Function CheckForNull(Of T)(value As Object) As Object
        If IsDBNull(value) Then
            If GetType(T).Equals(GetType(String)) Then
                Return String.Empty
            ElseIf GetType(T).Equals(GetType(Integer)) Then
                Return 0
            ElseIf GetType(T).Equals(GetType(Date)) Then
                Return Date.MinValue

            End If
        End If
        Return value
    End Function

End Class
