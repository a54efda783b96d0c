' Runs SQL through database credentials decrypted from configuration, and downloads remote files
' into a local report folder over FTP or SFTP. FtpDownloadFile drives downloads: it decrypts the
' host, port and login, picks the local folder, and rejects names that escape it through
' IsPathInsideFolder. It then branches on the host prefix and the port to an SSH.NET client
' (CreateSFTP_linxFileDwnld), a Chilkat session from CreateSFTP, or FtpWebRequest.
' FtpFileExistSize asks an FTP server for a file's size and reports zero both for missing files
' and for errors.
Imports Chilkat
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Common.CommonCryptoEngine
Imports System.ServiceModel.Web
Imports System.Net.Http
Imports System.Text.Json
Imports System.Text.Json.Serialization
Imports System.Net
Imports System.IO
Imports System.Web
Imports System.Configuration
Imports System.Web.Script.Serialization
Imports System.ServiceModel.Channels
Imports CCMService.Authentication

Partial Public Class DataService
    Implements IDataService

    ''' <summary>
    ''' Hold the decrypted database login from the most recent datatable call; each call overwrites
    ''' them.
    ''' </summary>
    Dim gcpassword As String
    Dim gcusername As String
    Dim gchost As String
    ''' <summary>
    ''' Supplies the RequestDetails passed to ServiceError.CatchOperations when FtpFileExistSize
    ''' fails.
    ''' </summary>
    Dim gcauthclient As Authentication.AuthenticateClient

    ''' <summary>
    ''' Reads the encrypted user, password and database name from appSettings and decrypts each one.
    ''' It caches them in the class fields, then hands the query to gcconnection.LD_DirectDataTable
    ''' and returns that table unchanged.
    ''' </summary>
    Public Function datatable(ByVal p_sql As String) As System.Data.DataTable
        Dim lcservice As String
        Dim lcpassword As String
        Dim lcuser As String
        lcservice = ""
        lcpassword = System.Configuration.ConfigurationManager.AppSettings.Item("dbpassword")
        lcuser = System.Configuration.ConfigurationManager.AppSettings.Item("dbuser")
        lcservice = System.Configuration.ConfigurationManager.AppSettings.Item("dbname")

        gcpassword = Decrypt(lcpassword)
        gcusername = Decrypt(lcuser)
        gchost = Decrypt(lcservice)

        datatable = gcconnection.LD_DirectDataTable(p_sql, gcusername, gcpassword, gchost)

        Return datatable

    End Function

    ''' <summary>
    ''' Opens an SSH.NET connection and streams one remote file into lcLocalFilePath. The remote
    ''' name is the local path's file name, so the file is fetched relative to the login directory.
    ''' An empty IpAddress returns a Nothing/False tuple without connecting, and exceptions are
    ''' logged, not rethrown.
    ''' </summary>
    Public Function CreateSFTP_linxFileDwnld(IpAddress As String, portNumber As Integer, userName As String, passWord As String, lcRemoteFilePath As String, lcLocalFilePath As String) As Tuple(Of Chilkat.SFtp, Boolean)
        Dim lose As Boolean = False
        Try

            cclog(LogCategory.SQLCommandsLogs, "_lcLocalFilePath=" & lcLocalFilePath)
            If String.IsNullOrEmpty(IpAddress) Then
                cclog(LogCategory.SQLCommandsLogs, "There is no data value in ftp details")
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
            End If

            Dim hostname As String = IpAddress.Substring(7)

            ' Define connection info.

            Dim sftpClient As New Renci.SshNet.SftpClient(hostname, Convert.ToInt32(portNumber), userName.Trim, passWord.Trim)

            'connect to host
            sftpClient.Connect()

            cclog(LogCategory.SQLCommandsLogs, " sftpClient.IsConnected=" & sftpClient.IsConnected)
            ' File.Create truncates any existing local file before the download writes into it.
            If sftpClient.IsConnected = True Then
                ' Download the files.
                Using fileStream As System.IO.Stream = File.Create(lcLocalFilePath)
                    sftpClient.DownloadFile(Path.GetFileName(lcLocalFilePath), fileStream)
                End Using
            End If

            ' Disconnect client.
            sftpClient.Disconnect()
            sftpClient.Dispose()
        Catch ex As Exception
            cclog(LogCategory.SQLCommandsLogs, "Sftp Error... " & ex.Message)
        End Try

    End Function

    'Added function for file download
    Public Function FtpDownloadFile(filepath As String, lcFTPHostname As String, filename As String, lcFTPportnumber As String, lcFTPUserID As String, lcFTPpassword As String, gbUsePassive As Boolean, _
                                   gbkeepalive As Boolean, gcextrapath As String, Optional p_usefilepath As Boolean = False) As Boolean Implements IDataService.FtpDownloadFile

        Dim currentstep As Integer

        Try

            Dim requestUri As String
            Dim request As System.Net.FtpWebRequest
            Dim lcFTPHost As String
            Dim lcFTPPort As String
            Dim lcFTPID As String
            Dim lcFTPpwd As String
            ' Each connection value arrives encrypted under its own key, so callers must encrypt
            ' with the matching key.
            lcFTPHost = CommonCryptoEngine.Decrypt(lcFTPHostname, "<FTP_HOST_KEY>")
            lcFTPPort = CommonCryptoEngine.Decrypt(lcFTPportnumber, "<FTP_PORT_KEY>")
            lcFTPID = CommonCryptoEngine.Decrypt(lcFTPUserID, "<FTP_USER_KEY>")
            lcFTPpwd = CommonCryptoEngine.Decrypt(lcFTPpassword, "<FTP_PASSWORD_KEY>")
            cclog(LogCategory.SQLCommandsLogs, "FtpDownloadFile -- filename...." & lcFTPHost & "/" & filename)
            currentstep = 5

            ' A leading slash is removed so the name joins cleanly to the local folder and the
            ' remote URI, and "/a.txt" becomes "a.txt". An empty filename makes Substring throw,
            ' which the outer Catch turns into False.
            If filename.ToString.Substring(0, 1) = "/" Then
                currentstep = 6
                filename = filename.ToString.Substring(1)
                currentstep = 7
            End If

            ' A caller-supplied filepath is used only when p_usefilepath is True and the path is
            ' non-empty; otherwise the rptfilepath appSetting is used.
            If p_usefilepath = True Then
                If filepath = "" Then
                    filepath = System.Configuration.ConfigurationManager.AppSettings.Item("rptfilepath")
                End If
            Else
                filepath = System.Configuration.ConfigurationManager.AppSettings.Item("rptfilepath")
            End If

            cclog(LogCategory.SQLCommandsLogs, "FtpDownloadFile filepath...." & filepath)
            cclog(LogCategory.SQLCommandsLogs, "FtpDownloadFile lcftpportnu...." & lcFTPPort)
            cclog(LogCategory.SQLCommandsLogs, "FtpDownloadFile checktype...." & Trim(lcFTPHost).Substring(0, 4))
            cclog(LogCategory.SQLCommandsLogs, "FtpDownloadFile pwd...." & "******")
            cclog(LogCategory.SQLCommandsLogs, "FtpDownloadFile login...." & lcFTPID)
            cclog(LogCategory.SQLCommandsLogs, "FtpDownloadFile filepath...." & filepath)

            ' Checks both join styles used below: the slash join for the SSH.NET and FtpWebRequest
            ' writes, and Path.Combine for Chilkat. Path.Combine returns a rooted filename
            ' unchanged, so an absolute name also fails. A name such as "..\x.txt" resolves
            ' outside the folder and returns False before any connection is made.
            If Not IsPathInsideFolder(filepath, filepath & "/" & filename) OrElse Not IsPathInsideFolder(filepath, Path.Combine(filepath, filename)) Then
                cclog(LogCategory.ServiceErrors, "FtpDownloadFile ... Error local file path is outside the report folder: " & filename)
                Return False
            End If

            ' The protocol is chosen from the first four characters of the decrypted host, so a
            ' host shorter than four characters throws and ends in False.
            If Trim(lcFTPHost).Substring(0, 4) = "sftp" Then
                ' lcFTPPort is a String compared with numbers, so VB converts it numerically.
                ' Ports 22 and 998 use SSH.NET, and any other port with an sftp host goes through
                ' Chilkat.
                If (lcFTPPort = 22 Or lcFTPPort = 998) And Trim(lcFTPHost).Substring(0, 4) = "sftp" Then

                    ' A stored %LESSTHAN% is turned back into "<" only on this SSH.NET path.
                    lcFTPpwd = lcFTPpwd.Replace("%LESSTHAN%", "<")

                    Dim _tuple As Tuple(Of Chilkat.SFtp, Boolean) = CreateSFTP_linxFileDwnld(lcFTPHost, lcFTPPort, lcFTPID, lcFTPpwd, "", filepath & "/" & filename)

                    ' The helper logs its own errors and does not rethrow, so this branch reports
                    ' True once the call returns.
                    FtpDownloadFile = True
                Else


                    Dim _tuple As Tuple(Of Chilkat.SFtp, Boolean) = CreateSFTP(lcFTPHost, lcFTPPort, lcFTPID, lcFTPpwd)

                    ' A False flag from CreateSFTP means there is no usable session, so the
                    ' download stops here.
                    If _tuple.Item2 = False Then
                        Return False
                    End If
                    Dim _Sftp As Chilkat.SFtp = _tuple.Item1
                    Dim remoteFilename As String = filename
                    Dim localFilePath As String = Path.Combine(filepath, filename)
                    Dim success As Boolean = _Sftp.DownloadFileByName(remoteFilename, localFilePath)
                    cclog(LogCategory.SQLCommandsLogs, "DownLoadFileFromSftpFile.success." & remoteFilename & " localFilePath - " & localFilePath & success)

                    If success <> True Then
                        ' LastErrorText carries Chilkat's diagnostic for the failed transfer.
                        cclog(LogCategory.SQLCommandsLogs, "DownLoadFileFromSftpFile.success." & _Sftp.LastErrorText)
                        Return False
                    End If
                    FtpDownloadFile = True

                End If
            Else
                cclog(LogCategory.SQLCommandsLogs, "ftpsection")
                If gcextrapath.Trim = "" Then
                    If lcFTPPort.ToString.Trim = "" Or lcFTPPort = "21" Then
                        currentstep = 8
                        request = DirectCast(System.Net.WebRequest.Create(Trim(lcFTPHost) & Trim(filename)), System.Net.FtpWebRequest)
                        requestUri = Trim(lcFTPHost) & Trim(filename)
                    Else
                        request = DirectCast(System.Net.WebRequest.Create(Trim(lcFTPHost).TrimEnd("/"c) & ":" & lcFTPPort.ToString.Trim & "/" & Trim(filename)), System.Net.FtpWebRequest)
                        requestUri = Trim(lcFTPHost).TrimEnd("/"c) & ":" & lcFTPPort.ToString.Trim & "/" & Trim(filename)

                    End If
                Else
                    If lcFTPPort.ToString.Trim = "" Or lcFTPPort = "21" Then
                        currentstep = 9
                        request = DirectCast(System.Net.WebRequest.Create(Trim(lcFTPHost) & gcextrapath & "/" & Trim(filename)), System.Net.FtpWebRequest)
                        requestUri = Trim(lcFTPHost) & gcextrapath & "/" & Trim(filename)
                    Else
                        request = DirectCast(System.Net.WebRequest.Create(Trim(lcFTPHost).TrimEnd("/"c) & ":" & lcFTPPort.ToString.Trim & "/" & gcextrapath & "/" & Trim(filename)), System.Net.FtpWebRequest)
                        requestUri = Trim(lcFTPHost).TrimEnd("/"c) & ":" & lcFTPPort.ToString.Trim & "/" & gcextrapath & "/" & Trim(filename)
                    End If
                End If
                currentstep = 10
                request.Credentials = New System.Net.NetworkCredential(lcFTPID, lcFTPpwd)
                currentstep = 11
                request.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
                request.UsePassive = gbUsePassive
                request.KeepAlive = gbkeepalive
                ' Clearing the proxy sends the request straight to the server instead of through
                ' any default system proxy.
                request.Proxy = Nothing

                Dim response As System.Net.FtpWebResponse = DirectCast(request.GetResponse(), System.Net.FtpWebResponse)
                Dim responseStream As System.IO.Stream = response.GetResponseStream()
                Dim fs As System.IO.FileStream = New System.IO.FileStream(filepath + "/" + filename, System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite)
                Dim buffer As Byte() = New Byte(2047) {}
                Dim read As Integer = 0

                ' Copies in 2048-byte chunks until Read returns 0; the final zero-length Write
                ' changes nothing.
                Do
                    read = responseStream.Read(buffer, 0, buffer.Length)
                    fs.Write(buffer, 0, read)
                Loop While read <> 0

                responseStream.Close()
                fs.Flush()
                fs.Close()
                response.Close()

                FtpDownloadFile = True
            End If

            cclog(LogCategory.SQLCommandsLogs, "FtpDownloadFile.success.")


        Catch ex As Exception
            cclog(LogCategory.ServiceErrors, "FtpDownloadFile ... Error" & ex.Message & " Trace -" & ex.StackTrace)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Resolves both paths with GetFullPath so ".." segments collapse, then requires the candidate
    ''' to start with the folder plus a trailing separator, ignoring case. The separator keeps
    ''' sibling folders from matching: base "C:\rpt" gives root "C:\rpt\", so "C:\rpt2\a.txt" fails.
    ''' The length check rejects the folder itself.
    ''' </summary>
    Private Shared Function IsPathInsideFolder(baseFolder As String, candidatePath As String) As Boolean
        Dim root As String = Path.GetFullPath(If(baseFolder, "") & Path.DirectorySeparatorChar)
        If Not root.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            root &= Path.DirectorySeparatorChar
        End If
        Dim fullPath As String = Path.GetFullPath(candidatePath)
        Return fullPath.StartsWith(root, StringComparison.OrdinalIgnoreCase) AndAlso fullPath.Length > root.Length
    End Function

    ''' <summary>
    ''' Sends an FTP SIZE request to fileUri with decrypted credentials and returns the reported
    ''' length. A missing file and any failure both return 0, so callers cannot tell an empty file
    ''' from an absent or unreachable one.
    ''' </summary>
    Public Function FtpFileExistSize(lcFTPUserID As String, lcFTPpassword As String, fileUri As String, Optional lcTargetFile As String = Nothing) As Integer Implements IDataService.FtpFileExistSize
        Try
            Dim fileSize As Integer

            'Getting FTP Credentials To decrypt
            lcFTPUserID = CommonCryptoEngine.Decrypt(lcFTPUserID, "<FTP_USER_KEY>")
            lcFTPpassword = CommonCryptoEngine.Decrypt(lcFTPpassword, "<FTP_PASSWORD_KEY>")

            'Creating FtpWebRequest to get ftp size
            Dim request As System.Net.FtpWebRequest = DirectCast(System.Net.WebRequest.Create(fileUri), System.Net.FtpWebRequest)
            request.Credentials = New System.Net.NetworkCredential(lcFTPUserID, lcFTPpassword)
            request.Method = System.Net.WebRequestMethods.Ftp.GetFileSize
            request.UseBinary = True
            request.Proxy = Nothing
            'Getting Size
            Try
                Dim response As System.Net.FtpWebResponse = DirectCast(request.GetResponse(), System.Net.FtpWebResponse)
                ' ContentLength is a Long. Narrowing it into Integer throws OverflowException for
                ' sizes above Integer.MaxValue, and the inner Catch turns that into 0.
                fileSize = response.ContentLength
                response.Close()
            Catch ex As System.Net.WebException
                Dim fileResponse As System.Net.FtpWebResponse = DirectCast(ex.Response, System.Net.FtpWebResponse)
                ' FTP status 550 means the file is unavailable, and it returns 0 without logging.
                If System.Net.FtpStatusCode.ActionNotTakenFileUnavailable = fileResponse.StatusCode Then
                    Return 0
                End If
                ' Other FTP errors are reported through ServiceError with the current request
                ' details and logged before returning 0.
                ServiceError.CatchOperations(ex, gcauthclient.RequestDetails)
                cclog(LogCategory.SQLCommandsLogs, ex.Message)
                Return 0
            Catch ex As Exception
                ServiceError.CatchOperations(ex, gcauthclient.RequestDetails)
                cclog(LogCategory.SQLCommandsLogs, ex.Message)
                Return 0
            End Try
            Return fileSize

        Catch ex As Exception
            ServiceError.CatchOperations(ex, gcauthclient.RequestDetails)
            cclog(LogCategory.SQLCommandsLogs, ex.Message)
            Return 0
        End Try

    End Function
End Class
