Option Compare Text
Imports WindowsApplication1
Imports System.IO
Imports CCMService.Common
Imports DevExpress.XtraEditors
Namespace Global.A
Partial Module FunctionGlobal
    ''' <summary>
    ''' Shared connection settings read by FtpDownLoadFile_Wrapper. CCM_FTP_PORT is a string: it is
    ''' compared with port numbers on the SFTP route but used as a folder segment on the plain FTP
    ''' route.
    ''' </summary>
    Public CCM_FTP_TYPE As FTP_SERVER_METHOD
    Public CCM_FTP_IP As String
    Public CCM_FTP_USER As String
    Public CCM_FTP_PASSWD As String
    Public CCM_FTP_PORT As String
    ''' <summary>
    ''' Item 16 of this collection picks the SFTP route; an absent item throws, which the wrapper's
    ''' Catch turns into False.
    ''' </summary>
    Public CCM_FTP_ARR As Collection
    Public CCM_FTP_METHOD As String
    Public isUsePassive As Boolean
    Public isUseSSL As Boolean
    Public Function FtpDownLoadFile_Wrapper(ByVal strLocalPath As String, ByVal remoteFile As String) As Boolean
        Dim blnRes As Boolean = False
        Try
            ' Because of Option Compare Text, a method of "sftp" also selects the proxy route.
            If CCM_FTP_TYPE = FTP_SERVER_METHOD.SFTP Then
                If CCM_FTP_METHOD = "SFTP" Then
                    blnRes = True
                End If
            End If

            Logger.WriteLog(CCMService.Common.LogCategory.Debug, "CCM_FTP_ADDRESS: ")
            Logger.WriteLog(CCMService.Common.LogCategory.Debug, "CCM_FTP_ADDRESS: " & CCM_FTP_IP)
            Logger.WriteLog(CCMService.Common.LogCategory.Debug, "CCM_FTP_ADDRESS: " & CCM_FTP_PORT)
            Logger.WriteLog(CCMService.Common.LogCategory.Debug, "CCM_FTP_ADDRESS: " & CCM_FTP_USER)
            Logger.WriteLog(CCMService.Common.LogCategory.Debug, "CCM_FTP_ADDRESS: " & "******")
            If blnRes = True Then

                Dim wb As New System.Net.WebClient
                Dim result As String = ""
                ' Each connection value is encrypted before it is handed to the proxy.
                Dim objEncrpt As String = CryptingEngine.Encrypt(CCM_FTP_IP)
                Dim portEncrpt As String = CryptingEngine.Encrypt(CCM_FTP_PORT)
                Dim userEncrpt As String = CryptingEngine.Encrypt(CCM_FTP_USER)
                Dim pwdEncrpt As String = CryptingEngine.Encrypt(CCM_FTP_PASSWD)
                Logger.WriteLog(CCMService.Common.LogCategory.Debug, "objEncrpt: " & objEncrpt)
                Logger.WriteLog(CCMService.Common.LogCategory.Debug, "portEncrpt: " & portEncrpt)
                Logger.WriteLog(CCMService.Common.LogCategory.Debug, "userEncrpt: " & userEncrpt)
                Logger.WriteLog(CCMService.Common.LogCategory.Debug, "CCM_FTP_ADDRESS: " & "******")
                ' IIf yields 1 or 0 for the passive and SSL flags.
                blnRes = SSOServiceProxy.CCMService_Proxy.FtpDownloadFile(strLocalPath, objEncrpt, remoteFile, portEncrpt, userEncrpt, pwdEncrpt, IIf(isUsePassive, 1, 0), IIf(isUseSSL, 1, 0), result, False)
                If blnRes Then
                    wb.DownloadFile(SSOServiceProxy.ccm_client.ToUpper.Replace("SGG", "") + "/FILE_OUT/" + remoteFile, strLocalPath + "\" + remoteFile)
                    blnRes = True
                End If

            Else
                Dim strHostKey As String = String.Empty
                Dim chSFtp As Chilkat.SFtp
                Dim success As Boolean = False
                Dim str_strMsgDisplay As String = String.Empty

                ' Both checks show a message box and stop before any network call.
                If Not Directory.Exists(strLocalPath) Then
                    Dim msgbox As DialogResult = XtraMessageBox.Show("Thư mục " & strLocalPath & " chưa tồn tại !")
                    Return False
                End If
                If CCM_FTP_IP = "" Then
                    XtraMessageBox.Show("Server Address không được rỗng !", "Thông báo")
                    Return False
                End If
                ' ToUpper makes the scheme test case-insensitive.
                If CCM_FTP_IP.ToUpper.Contains("SFTP://") Then
                    Dim result As Object
                    ' The string port is converted to a number for these comparisons, so a
                    ' non-numeric port throws and ends in the Catch. Or does not short-circuit, so
                    ' all eight comparisons run.
                    If (CCM_FTP_ARR(16) = "CLIENT_01" Or CCM_FTP_ARR(16) = "CLIENT_02" Or CCM_FTP_ARR(16) = "CLIENT_03" Or CCM_FTP_ARR(16) = "CLIENT_04") And (CCM_FTP_PORT = 23 Or CCM_FTP_PORT = 998 Or CCM_FTP_PORT = 22) Then
                        result = SFtpDownloadFile(CCM_FTP_IP, CCM_FTP_PORT, CCM_FTP_USER, CCM_FTP_PASSWD, "", strLocalPath + "\" + remoteFile)
                    Else
                        ' The result is read late-bound, so it must expose Success and SFtpClient.
                        result = ConnectFTPServer(CCM_FTP_IP, CCM_FTP_PORT, CCM_FTP_USER, CCM_FTP_PASSWD)
                        If Not result.Success Then
                            Return False
                        End If
                        chSFtp = result.SFtpClient
                        Dim remoteFilename As String = remoteFile
                        Dim localFilename As String = System.IO.Path.Combine(strLocalPath, remoteFile)

                        ' Download the file.
                        Logger.WriteLog(CCMService.Common.LogCategory.Debug, "remoteFilename: " + remoteFilename)
                        Logger.WriteLog(CCMService.Common.LogCategory.Debug, "localFilename: " + localFilename)

                        success = chSFtp.DownloadFileByName(remoteFilename, localFilename)

                        If (success <> True) Then
                            Dim msgbox As DialogResult = XtraMessageBox.Show("Không download được file nào !" + chSFtp.LastErrorText, "Lỗi")
                            Return False
                        End If
                    End If
                    ' Reached by both SFTP routes unless an earlier Return or an exception leaves
                    ' first.
                    blnRes = True
                Else
                    Logger.WriteLog(CCMService.Common.LogCategory.Debug, "GDS_3:" & CCM_FTP_IP)
                    Logger.WriteLog(CCMService.Common.LogCategory.Debug, "GDS_3:" & CCM_FTP_PORT)
                    Logger.WriteLog(CCMService.Common.LogCategory.Debug, "GDS_3:" & CCM_FTP_USER)
                    Logger.WriteLog(CCMService.Common.LogCategory.Debug, "GDS_3:" & "******")
                    Dim strRemoteFile As String = ""
                    If CCM_FTP_PORT.Trim = "" Or CCM_FTP_PORT = "\" Then
                        strRemoteFile = Trim(CCM_FTP_IP)
                    Else
                        strRemoteFile = Trim(CCM_FTP_IP).TrimEnd("/"c) & "/" & CCM_FTP_PORT.Trim & "\"
                        Logger.WriteLog(CCMService.Common.LogCategory.Debug, "CCM_FTP_IP:" & strRemoteFile)
                    End If
                    Logger.WriteLog(CCMService.Common.LogCategory.Debug, "GDS_3: " + strRemoteFile)
                    Logger.WriteLog(CCMService.Common.LogCategory.Debug, "GDS_3: " + strRemoteFile)
                    Dim request As System.Net.FtpWebRequest = DirectCast(System.Net.WebRequest.Create(strRemoteFile + remoteFile), System.Net.FtpWebRequest)
                    Logger.WriteLog(CCMService.Common.LogCategory.Debug, "CCM_FTP_IP:" + strRemoteFile + remoteFile)
                    ' Credentials are set only when both user and password are non-blank.
                    If (CCM_FTP_USER.Trim <> "" And CCM_FTP_PASSWD.Trim <> "") Then
                        request.Credentials = New System.Net.NetworkCredential(CCM_FTP_USER, CCM_FTP_PASSWD)
                        Logger.WriteLog(CCMService.Common.LogCategory.Debug, "CCM_FTP_IP:" + CCM_FTP_USER + "******")
                    End If
                    request.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
                    ' Clearing the proxy sends the request straight to the server.
                    request.Proxy = Nothing
                    request.EnableSsl = isUseSSL
                    request.UsePassive = isUsePassive
                    ' FTP errors surface here as exceptions and return False through the outer
                    ' Catch.
                    Dim response As System.Net.FtpWebResponse = DirectCast(request.GetResponse, System.Net.FtpWebResponse)
                    Dim responseStream As System.IO.Stream = Nothing
                    Dim fileStream As System.IO.FileStream = Nothing
                    Try
                        responseStream = response.GetResponseStream
                        ' FileMode.Create overwrites any existing local file with the same name.
                        fileStream = New System.IO.FileStream(strLocalPath + "\" + remoteFile, System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite)
                        Dim buffer(2047) As Byte
                        Dim read As Integer = 0

                        ' The loop copies 2048-byte chunks until Read returns 0 at end of stream;
                        ' that last pass writes nothing.
                        Do
                            read = responseStream.Read(buffer, 0, buffer.Length)
                            fileStream.Write(buffer, 0, read)

                        Loop While (Not (read = 0))
                        fileStream.Flush()
                    Finally
                        If responseStream IsNot Nothing Then responseStream.Close()
                        If fileStream IsNot Nothing Then fileStream.Close()
                        response.Close()
                    End Try

                    ' Returns directly, so blnRes is not used on this route.
                    Return True
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
            Return False
        End Try
        ' On the proxy route this is True only after both the proxy call and the HTTP download
        ' succeed.
        Return blnRes
    End Function

    ''' <summary>
    ''' Splits the path into folder and name, so "C:\out\a.txt" becomes ("C:\out", "a.txt"), and
    ''' passes them to FtpDownLoadFile_Wrapper, returning its result.
    ''' </summary>
    Public Function FtpUploadFile(ByVal strRemotePath As String, ByVal LocalFullPath As String) As Boolean
        Dim mFileInfo As New FileInfo(LocalFullPath)
        Dim blnResult As Boolean = FtpDownLoadFile_Wrapper(mFileInfo.Directory.FullName, mFileInfo.Name)
        Return blnResult
    End Function

End Module
End Namespace
