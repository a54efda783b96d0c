' Sends a local file to a remote location and asks a remote location for a file's size, choosing
' among three transports: an HTTP upload through a remote service page, SFTP, or plain FTP through
' FtpWebRequest. Both functions read the same shared RemoteFtp host, port, user, password, passive
' and keep-alive values, plus item 16 of cf2fd4b0a9b1f2b5c5f32e94d8fce1433, so those must be
' filled before either is called. UploadFileToRemote may follow its first transfer with a second
' one to the SecondFtp host, and that result then becomes its return value. Option Compare Text
' makes every = and <> string test here case-insensitive, so "SFTP" matches "sftp".
Option Compare Text
Imports WindowsApplication1
Imports CCMService.Common
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Net
Imports System.Net.Mail
Imports System.Text.RegularExpressions

Namespace Global.A
Partial Module c7f04194d4a9fa2e68032f4981205acf0
    ''' <summary>
    ''' Settings collection read by position. Item 16 selects the MPW_DBF second transfer in
    ''' UploadFileToRemote and the SFTP early exit in GetRemoteFileSize. A Visual Basic Collection
    ''' is indexed from 1.
    ''' </summary>
    Public cf2fd4b0a9b1f2b5c5f32e94d8fce1433 As Collection
    ''' <summary>
    ''' Host, user, password and port of the second destination. The second transfer runs only when
    ''' this host, after trimming, differs from RemoteFtpServer.
    ''' </summary>
    Public SecondFtpHost As String
    Public SecondFtpUser As String
    Public SecondFtpPassword As String
    Public SecondFtpPort As String

    ''' <summary>
    ''' Returns True when the chosen transfer finishes and False on any caught exception or a
    ''' missing SFTP port. When RemoteFtpServer is empty it shows a warning and exits with the
    ''' default False. One leading backslash is stripped from fileName, so an empty fileName throws
    ''' in Substring and ends in the Catch.
    ''' </summary>
    Public Function UploadFileToRemote(ByVal localPath As String, ByVal fileName As String) As Boolean
        Dim fullPath As String = ""
        Dim transferPath As String = ""

        Try
1:          If RemoteFtpServer = "" Then 'ไม่พาท
2:              Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("กรุณาใส่ Path จัดเก็บ File", "แจ้งเตือน")
3:              Exit Function
            End If

5:          If fileName.ToString().Substring(0, 1) = "\" Then
6:              fileName = fileName.ToString().Substring(1)
7:          End If

            Dim pathFile As String = ""
            ' The upload-page route is taken only when both tests hold, and And evaluates both
            ' sides.
            If c7457ad9fea160df7dfdb04bba8169b89 = ce518afb645be3b4b7a64c691bcc35cb6.ca5cd435a7e6ca175249e45aa842b20b2 And c287b4ebc67f05457df9ce217e7c713aa = "OCI" Then

                Dim localFile = localPath & "\" & fileName
                Dim completeFile = localPath & "\" & fileName & ".txt"
                ' Builds the data file path and its .txt companion path. The upload below sends
                ' the .txt companion, not localFile.
                Dim isChecked As Boolean = cdb59a95b25eccd1edf414761257acd0c(localFile, completeFile)

                Using f As New System.Net.WebClient
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "UploadFile " & localPath)
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "User " & RemoteFtpServer)
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Password " & "****")
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "remoteFile " & "****")
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "localfile " & "****")
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Pathfile " & pathFile)
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "")

                ' Each connection value is encrypted separately, and then every "/" becomes %2F so
                ' the ciphertext can travel as a query-string value.
                Dim hostEncrypt As String = WindowsApplication1.CryptingEngine.Encrypt(RemoteFtpServer)
                Dim portEncrypt As String = WindowsApplication1.CryptingEngine.Encrypt(RemoteFtpPort)
                Dim userEncrypt As String = WindowsApplication1.CryptingEngine.Encrypt(RemoteFtpUser)
                Dim passwordEncrypt As String = WindowsApplication1.CryptingEngine.Encrypt(RemoteFtpPassword)

                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "")
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "User " & hostEncrypt)
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Password " & portEncrypt)
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "remoteFile " & "****")
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "localfile " & "****")
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Pathfile " & pathFile)

                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "")
                hostEncrypt = hostEncrypt.Replace("/", "%2F")
                portEncrypt = portEncrypt.Replace("/", "%2F")
                userEncrypt = userEncrypt.Replace("/", "%2F")
                passwordEncrypt = passwordEncrypt.Replace("/", "%2F")
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "UserEncrypt " & hostEncrypt)
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "PwdEncrypt " & portEncrypt)
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "PasswordFileEncrypt " & "****")
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "LocalfileEncrypt " & "****")
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "remoteFile " & pathFile)

                ' The query fills user, pwd, pathFolder and fileName with the encrypted host,
                ' port, user and password, in that order. It sends passive and keep-alive as 1 or
                ' 0, and path as the still-empty pathFile.
                Dim url As String = String.Format("/boscom_upload.aspx?user={0}&pwd={1}&pathFolder={2}&fileName={3}&UseDefaultCredential={4}&KeepAlive={5}&path={6}", hostEncrypt, portEncrypt, userEncrypt.Trim(), passwordEncrypt.Trim(), IIf(RemoteFtpPassive, 1, 0), IIf(RemoteFtpKeepAlive, 1, 0), pathFile)
                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "c39bee96cc7819c3d36434477afb71bdf: " & System.Configuration.ConfigurationManager.AppSettings("UrlRemoteOCI") & "/boscom_upload.aspx")

                ' Posts the file with WebClient.UploadFile to ServiceBaseUrl, upper-cased with the
                ' looked-up text removed, followed by the query. A failed request throws and lands
                ' in the Catch.
                Dim byteArr() As Byte = f.UploadFile(c8b568319c672c6bb7ca500c361a274f5.ServiceBaseUrl.ToUpper.Replace(c66e7f00846d99edbab92739af19a48da.c345995ad21a0871329def4c607287960("59"), "") & url, Path.Combine(localPath, fileName & ".txt"))
                End Using

                fullPath = Trim(localPath) & "\" & Trim(fileName)
                ' Success on this route rests only on UploadFile not throwing.
                UploadFileToRemote = True

            Else

                ' This prefix test is case-insensitive. A trimmed server shorter than four
                ' characters makes Substring throw, which returns False through the Catch.
                If Trim(RemoteFtpServer).Substring(0, 4) = "sftp" Then
                    ' OrElse catches an empty port before the numeric comparison. A non-numeric
                    ' port such as "abc" cannot be compared with 0 and throws into the Catch.
                    If RemoteFtpPort = "" OrElse RemoteFtpPort = 0 Then 'ไม่ใส่ Port  remote มา
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("กรุณาใส่ Port Remote Example sftp://x.x.x.x:22 ")
                        UploadFileToRemote = False
                        Exit Function
                    End If

                    CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Step SFTP Start")
                    ' Val reads leading digits, so a port of "22 " gives 22. The SFTP helper's
                    ' Boolean becomes the return value.
                    UploadFileToRemote = CopyFileOverSftp(Trim(localPath) & "\" & Trim(fileName), Trim(fileName), CInt(Val(RemoteFtpPort.Trim())), RemoteFtpServer, RemoteFtpUser, RemoteFtpPassword, "Download", Nothing)

                    fullPath = Trim(localPath) & "\" & Trim(fileName)
                Else
                    Dim webRequest As System.Net.FtpWebRequest
                    If RemoteFtpPort.Trim() = "" Or RemoteFtpPort = "null" Then 'ไม่พาท
8:                      webRequest = System.Net.FtpWebRequest.Create(Trim(RemoteFtpServer) & Trim(fileName))
                        fullPath = Trim(RemoteFtpServer) & Trim(fileName)
                    Else
                        webRequest = System.Net.FtpWebRequest.Create(Trim(RemoteFtpServer).TrimEnd("/"c) & "/" & RemoteFtpPort.Trim() & "/" & Trim(fileName))
                        fullPath = Trim(RemoteFtpServer).TrimEnd("/"c) & "/" & RemoteFtpPort.Trim() & "/" & Trim(fileName)
                    End If

10:                 webRequest.Credentials = New Net.NetworkCredential(RemoteFtpUser, RemoteFtpPassword)
11:                 webRequest.Method = System.Net.WebRequestMethods.Ftp.UploadFile
                    ' Passive and keep-alive follow the same shared flags that the upload-page
                    ' route sends as 1 or 0.
                    webRequest.UsePassive = RemoteFtpPassive
                    webRequest.KeepAlive = RemoteFtpKeepAlive

12:                 Const k64 As Integer = 10 * 1024
13:                 webRequest.Proxy = Nothing

                    ' Both streams are disposed in reverse order of opening, and closing the
                    ' request stream ends the data sent to the server.
                    Using sourceStream = File.OpenRead(Trim(localPath) & "\" & Trim(fileName))
                        Using targetStream = webRequest.GetRequestStream()
                            Dim bytesRead As Integer
                            Do
                                ' A fresh buffer is made on each pass. Visual Basic array bounds
                                ' are inclusive, so New Byte(k64) holds 10241 bytes.
                                Dim vBuffer = New Byte(k64) {}
                                ' Only bytesRead bytes are written, so a short final read of 300
                                ' bytes sends exactly 300. A Read of 0 at end of file ends the
                                ' loop.
                                bytesRead = sourceStream.Read(vBuffer, 0, vBuffer.Length)
                                If (bytesRead > 0) Then
                                    targetStream.Write(vBuffer, 0, bytesRead)
                                End If
                            Loop Until bytesRead <= 0
                        End Using
                    End Using

19:                 webRequest.Abort()
                    UploadFileToRemote = True

                End If
            End If

            ' This second-transfer check is reached after any of the three routes finished without
            ' an exception, including an SFTP helper result of False. Item 16 is compared
            ' case-insensitively.
            If c7457ad9fea160df7dfdb04bba8169b89 = ce518afb645be3b4b7a64c691bcc35cb6.ca5cd435a7e6ca175249e45aa842b20b2 And cf2fd4b0a9b1f2b5c5f32e94d8fce1433(16) = "MPW_DBF" Then
                If Trim(SecondFtpHost) <> Trim(RemoteFtpServer) Then
                    ' Replaces the first route's result with the remote service's Ftptransfer
                    ' result, so a first-route False is hidden when this call succeeds.
                    UploadFileToRemote = c8b568319c672c6bb7ca500c361a274f5.RemoteServiceClient.Ftptransfer(SecondFtpHost, SecondFtpUser, SecondFtpPassword, SecondFtpPort, transferPath, fileName)
                    Exit Function
                End If
            End If
            UploadFileToRemote = UploadFileToRemote

        Catch ex As Exception
            ' Any exception from message boxes, path handling, streams or service calls is
            ' reported, then logged with fullPath. fullPath is still empty if the failure came
            ' before a route set it.
            ReportException(ex, Nothing)
            CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Error FtpWrite  Easy " & fullPath)
            UploadFileToRemote = False
        End Try

    End Function

    Public Function GetRemoteFileSize(ByVal sourceFtpFullPath As String, Optional ByVal fileName As String = Nothing,
                                  Optional ByVal extraPath As String = Nothing) As Tuple(Of Boolean, Integer)
        If sourceFtpFullPath.ToUpper().Contains("SFTP://") Then
            Dim isComplete As Boolean = False
            Dim getFileSizeStr As String = String.Empty
            Dim sftpConn As Chilkat.SFtp = Nothing
            Try

                ' For the three listed item-16 values combined with port 23, 998 or 22 on an sftp
                ' server, the function reports not found without connecting. A non-numeric port
                ' throws here and returns (False, 0) through the Catch.
                If (cf2fd4b0a9b1f2b5c5f32e94d8fce1433(16) = "MPW_DBF" Or
                        cf2fd4b0a9b1f2b5c5f32e94d8fce1433(16) = "OCI" Or
                        cf2fd4b0a9b1f2b5c5f32e94d8fce1433(16) = "SCB") And
                        (RemoteFtpPort = 23 Or RemoteFtpPort = 998 Or
                        RemoteFtpPort = 22) And
                    (Trim(RemoteFtpServer).Substring(0, 4) = "sftp") Then

                    CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Step SFTP FtpGetFileSize -  Not Found " & fileName)

                    Return New Tuple(Of Boolean, Integer)(False, 0)
                End If

                ' ConnectSftpServer gives the connection and a success flag. On failure nothing is
                ' assigned to sftpConn, so Finally has nothing to close.
                Dim connectResult As Tuple(Of Chilkat.SFtp, Boolean) = ConnectSftpServer(RemoteFtpServer, RemoteFtpPort, RemoteFtpUser, RemoteFtpPassword)

                If (Not connectResult.Item2) Then

                    Return New Tuple(Of Boolean, Integer)(False, 0)
                End If

                sftpConn = connectResult.Item1

                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Step SFTP FtpGetFileSize " & fileName)

                ' Chilkat's GetFileSizeStr takes the path, True to follow links, and False because
                ' this is a path and not an open handle. The size comes back as text.
                getFileSizeStr = sftpConn.GetFileSizeStr(fileName, True, False)

                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Step SFTP FtpGetFileSize - Size " & getFileSizeStr)

                ' Val of an empty or non-numeric reply is 0, so such replies count as not found.
                If (Val(getFileSizeStr) <= 0) Then

                    Return New Tuple(Of Boolean, Integer)(False, 0)
                End If
            Catch ex As Exception
                ReportException(ex, Nothing)
                Return New Tuple(Of Boolean, Integer)(False, 0)
            Finally
                ' Runs on every exit, including the early Returns, so a session that was connected
                ' is disconnected and disposed.
                If (sftpConn IsNot Nothing) Then

                    sftpConn.Disconnect()
                    sftpConn.Dispose()
                End If
            End Try

            ' The size text is converted to Integer here, outside the Try, so a size beyond
            ' 2147483647 raises to the caller instead of returning False.
            Return New Tuple(Of Boolean, Integer)(True, getFileSizeStr)
        Else
            ' Uses the same upload-page condition as UploadFileToRemote. The size comes from the
            ' remote service, and only the user and password are encrypted.
            If c7457ad9fea160df7dfdb04bba8169b89 = ce518afb645be3b4b7a64c691bcc35cb6.ca5cd435a7e6ca175249e45aa842b20b2 And c287b4ebc67f05457df9ce217e7c713aa = "OCI" Then

                Dim f As New System.Net.WebClient

                Dim url As String = ""

                Dim fileExistSize As Integer
                Dim userEncrypt As String = WindowsApplication1.CryptingEngine.Encrypt(RemoteFtpUser)
                Dim pwdEncrypt As String = WindowsApplication1.CryptingEngine.Encrypt(RemoteFtpPassword)
                fileExistSize = c8b568319c672c6bb7ca500c361a274f5.RemoteServiceClient.FtpFileExistSize(userEncrypt, pwdEncrypt, sourceFtpFullPath, fileName)

                ' A size of 0 counts as not found, so an empty remote file looks the same as a
                ' missing one.
                If fileExistSize > 0 Then
                    Return New Tuple(Of Boolean, Integer)(True, fileExistSize)
                Else
                    Return New Tuple(Of Boolean, Integer)(False, 0)
                End If
            Else
                ' On plain FTP, the SIZE command's answer arrives in ContentLength.
                Dim webRequest As System.Net.FtpWebRequest = System.Net.FtpWebRequest.Create(sourceFtpFullPath)

                webRequest.Credentials = New Net.NetworkCredential(RemoteFtpUser, RemoteFtpPassword)
                webRequest.Method = "SIZE" 'ระบุตองการบอกขนาดของไฟล
                webRequest.UseBinary = True

                webRequest.Proxy = Nothing

                CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Step FTPGetFileSize")
                Try
                    Dim response As System.Net.FtpWebResponse = webRequest.GetResponse()
                    Dim fileSize As Long = response.ContentLength
                    response.Close()

                    CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Step FTPGetFileSize Done")

                    ' The Long size narrows to Integer at this Return. A value beyond Integer
                    ' range throws an OverflowException, which the general Catch below handles.
                    Return New Tuple(Of Boolean, Integer)(True, fileSize)
                Catch ex As WebException
                    Dim response As FtpWebResponse = CType(ex.Response, FtpWebResponse)
                    CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Step FTPGetFileSize Not Found: " & ex.StackTrace & ex.Message)
                    ' Status 550 is the expected not-found answer and is returned quietly. Other
                    ' failures, such as login errors, are reported first. Both give (False, 0).
                    If response IsNot Nothing AndAlso response.StatusCode = 550 Then 'File not found or no permission
                        Return New Tuple(Of Boolean, Integer)(False, 0)
                    Else
                        ReportException(ex, Nothing)
                        Return New Tuple(Of Boolean, Integer)(False, 0)
                    End If
                Catch ex As Exception
                    Dim lineNo As Integer
                    ' Pulls the first source line number from the stack trace, with each regex
                    ' capped at one second. lineNo stays 0 when there is no match or the match
                    ' starts at position 0.
                    If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "\.vb:line (\d+)", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                        If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "\.vb:line (\d+)", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                            lineNo = CInt(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "\.vb:line (\d+)", RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value)
                        End If
                    End If
                    CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Step FTPGetFileSize I: " & lineNo)
                    ' No Return follows this Catch, so for a non-WebException the function returns
                    ' Nothing instead of a tuple, and callers reading Item1 must allow for that.
                    CCMService.Common.Logger.WriteLog(LogCategory.FTP, "Step FTPGetFileSize Err: " & ex.StackTrace & ex.Message)
                End Try

            End If

        End If

    End Function

End Module
End Namespace
