' Moves files to and from remote servers: a plain FTP upload and an unzip that both hand off to
' ModuleZENSATROClass.ObjZENSATRO, an SFTP session opened with Chilkat, and single-file SFTP
' download and upload done with SSH.NET. TransferSFtpDocument picks the route from the UserLogin
' role, the IsProductionRPT code and whether FTPHost starts with FTPS, then calls MySFTP_Write or
' MySFTP_Connect. The module fields FTPHost, FTPUsername, FTPPassword, IsProductionRPT and
' UserLogin must be filled before these calls. Errors come back as a False result after
' KonversiBahasaEx, and Option Compare Text makes every string = comparison here ignore case.
Option Compare Text
Imports WindowsApplication1
Imports System
Imports System.Data.OleDb
Imports System.Object
Imports System.Threading.Thread
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Imports System.IO
Imports System.Net.Mail
Imports Microsoft.VisualBasic.PowerPacks
Imports CCMService.Common
Namespace Global.A
Partial Module Deklarasi
    ''' <summary>
    ''' Set to a short reason when an SFTP helper rejects an empty host, username or password before
    ''' connecting; nothing in this module clears it, so it keeps the last such message.
    ''' </summary>
    Public ErrorMessage As String
    Public FTPHost As String
    Public FTPUsername As String
    Public FTPPassword As String
    ''' <summary>
    ''' Declared as text but compared with the numbers 22, 23 and 998 in TransferSFtpDocument, so it
    ''' must hold a numeric string there; other text throws a cast error that the method turns into
    ''' False.
    ''' </summary>
    Public IsProductionRPT As String
    ''' <summary>
    ''' TransferSFtpDocument reads item 16 as the user's role; a Visual Basic Collection is 1-based,
    ''' so it needs at least 16 items or the lookup throws.
    ''' </summary>
    Public UserLogin As Collection

    ''' <summary>
    ''' Uploads through ObjZENSATRO with the module's FTP settings, passing Currdir as the
    ''' destination name. A leading N or n is first dropped from the upload name, so Nreport.pdf is
    ''' sent as report.pdf. An empty name makes Substring throw, and the result is False; an empty
    ''' FTPHost also returns False.
    ''' </summary>
    Public Function Ftptransfer(ByVal Currdir As String, ByVal uploadfilename As String) As Boolean
        Dim Hasil As Boolean = False
        Dim VReq As String = ""
        Dim destinationfilename As String = ""

        Try
1:          If FTPHost = "" Then
2:              XtraMessageBox.Show("", "")
3:              Return Hasil
4:          End If
5:          If uploadfilename.ToString.Substring(0, 1) = "N" Then
6:              uploadfilename = uploadfilename.ToString.Substring(1)
7:          End If

            destinationfilename = Currdir
            Hasil = ModuleZENSATROClass.ObjZENSATRO.Ftptransfer(FTPHost, FTPUsername, FTPPassword, IsProductionRPT, destinationfilename, uploadfilename)
        Catch ex As Exception
            KonversiBahasaEx(ex, Nothing)
            Logger.WriteLog(LogCategory.Trace, "XtraModuleMISC->" + VReq)

            Hasil = False
        End Try

        Return Hasil
    End Function

    ''' <summary>
    ''' Extracts zipfile into pathuntar through the same ObjZENSATRO helper and returns its Boolean;
    ''' any exception is logged with the archive path and yields False.
    ''' </summary>
    Public Function unzip(ByVal zipfile As String, ByVal pathuntar As String) As Boolean
        Dim Hasil As Boolean = False
        Try

            Hasil = ModuleZENSATROClass.ObjZENSATRO.UnzipFile(zipfile, pathuntar)
        Catch ex As Exception
            KonversiBahasaEx(ex, Nothing)
            Logger.WriteLog(LogCategory.Trace, "XtraModuleMISC->" + zipfile)

            Hasil = False
        End Try

        Return Hasil
    End Function

    ''' <summary>
    ''' Opens a Chilkat SFTP session in four ordered steps: unlock, connect, password login, then
    ''' InitializeSftp. Each step must succeed before the next runs. On success the tuple carries
    ''' the live client and True, and the caller owns it and must Disconnect and Dispose it. Each
    ''' failure returns Nothing with False, after showing LastErrorText.
    ''' </summary>
    Public Function MySFTP_Connect(ByVal HostParam As String, ByVal PortParam As Integer, ByVal UsernameParam As String, ByVal PasswordParam As String) As Tuple(Of Chilkat.SFtp, Boolean)
        Dim processSendFileSFTP As Chilkat.SFtp = New Chilkat.SFtp
        Dim isOK As Boolean = False
        Try
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Connect Start")

            isOK = processSendFileSFTP.UnlockComponent(
                               "CHILKAT_UNLOCK_CODE")

            If Not isOK Then
                Dim resMessage As DialogResult = ShowMessageInformation("Error SSH " + vbCrLf + vbCrLf + processSendFileSFTP.LastErrorText, "SSH - Information", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
            Else
                ' Both timeouts are in milliseconds: 500000 allows 500 seconds to connect, and
                ' 1000000 lets the session sit idle for 1000 seconds.
                processSendFileSFTP.ConnectTimeoutMs = 500000
                processSendFileSFTP.IdleTimeoutMs = 1000000

                ' An empty host is rejected before Connect without a message box; only
                ' ErrorMessage records it.
                If String.IsNullOrEmpty(HostParam) Then
                    ErrorMessage = "FTP Host is Empty !!"
                    Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
                Else
                    isOK = processSendFileSFTP.Connect(HostParam, PortParam)
                    If Not isOK Then
                        Dim resMessage As DialogResult = ShowMessageInformation("Error SSH " + vbCrLf + vbCrLf + processSendFileSFTP.LastErrorText, "SSH - Information", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                        Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
                    End If
                End If

                isOK = processSendFileSFTP.AuthenticatePw(UsernameParam, PasswordParam)
                If Not isOK Then
                    Dim resMessage As DialogResult = ShowMessageInformation("Error SSH " + vbCrLf + vbCrLf + processSendFileSFTP.LastErrorText, "SSH - Information", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    ' A connection is open from here on, so each later failure disconnects before
                    ' returning rather than leaving the session connected.
                    processSendFileSFTP.Disconnect()
                    Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
                End If

                isOK = processSendFileSFTP.InitializeSftp()
                If Not isOK Then
                    ShowMessageInformation("Error SFTP Initialize " + vbCrLf + vbCrLf + processSendFileSFTP.LastErrorText, "SSH - Information", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    processSendFileSFTP.Disconnect()
                    Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
                End If

                Return New Tuple(Of Chilkat.SFtp, Boolean)(processSendFileSFTP, True)
            End If
        Catch ex As Exception
            KonversiBahasaEx(ex, Nothing)
            Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
        End Try
    End Function

    ''' <summary>
    ''' Despite its name, this overload downloads one file with SSH.NET and leaves no session open.
    ''' The remote file whose name is the last part of FilePathParam, read from the server's login
    ''' directory, is written locally to FilePathParam. Item1 is always Nothing; only Item2 reports
    ''' success.
    ''' </summary>
    Public Function MySFTP_Connect(ByVal HostParam As String, ByVal PortParam As Integer, ByVal UsernameParam As String, ByVal PasswordParam As String, ByVal FolderParam As String, ByVal FilePathParam As String) As Tuple(Of Chilkat.SFtp, Boolean)
        Dim isOK = False


        Try
            If String.IsNullOrEmpty(HostParam) Then
                ErrorMessage = "FTP Host is Empty !!"
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
            End If

            Logger.WriteLog(LogCategory.Trace, "MySFTP_Connect Host: " + HostParam)
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Connect Port: " + CStr(PortParam))
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Connect Username:" + UsernameParam)
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Connect Password:" + "********")
            ' Substring(7) drops the first seven characters of HostParam, so the host must carry a
            ' seven-character prefix; a shorter value throws and the method returns False.
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Connect FilePath:" + HostParam.Substring(7))


            Using sftp As New Renci.SshNet.SftpClient(HostParam.Substring(7), Convert.ToInt32(PortParam), UsernameParam.Trim, PasswordParam.Trim)
            sftp.Connect()
            If sftp.IsConnected Then
                Logger.WriteLog(LogCategory.Trace, "MySFTP_Read FilePathDestination:" + FilePathParam)
                ' File.Create makes or truncates the local file before the download starts, so a
                ' download that throws leaves that file behind, empty or partial.
                Using fs = File.Create(FilePathParam)
                    sftp.DownloadFile(Path.GetFileName(FilePathParam), fs)
                End Using
                ' Returning inside the Using block still disposes the client, which closes the
                ' connection.
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, True)
            End If
            End Using
            Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
        Catch ex As Exception
            KonversiBahasaEx(ex, Nothing)
            Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
        End Try
    End Function

    ''' <summary>
    ''' Uploads the local file FilePathParam over SSH.NET into the server's login directory under
    ''' the same file name, so C:\out\a.pdf arrives as a.pdf. Item1 is always Nothing; only Item2
    ''' reports success.
    ''' </summary>
    Public Function MySFTP_Write(ByVal HostParam As String, ByVal PortParam As Integer, ByVal UsernameParam As String, ByVal PasswordParam As String, ByVal FolderParam As String, ByVal FilePathParam As String) As Tuple(Of Chilkat.SFtp, Boolean)
        Dim isOK = False


        Try
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Write Host: " + HostParam)
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Write Port: " + CStr(PortParam))
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Write Username:" + UsernameParam)
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Write Password:" + "********")

            PasswordParam = PasswordParam.Replace("tutup tutup", "...")

            ' Host, username and password are checked before any connection; an empty value sets
            ' ErrorMessage and returns False.
            If String.IsNullOrEmpty(HostParam) Then
                ErrorMessage = "FTP Host is Empty !!"
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
            End If

            If String.IsNullOrEmpty(PortParam) Then
                ErrorMessage = "Empty SFTP Port"
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
            End If

            If String.IsNullOrEmpty(UsernameParam) Then
                ErrorMessage = "Empty SFTP Username"
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
            End If

            If String.IsNullOrEmpty(PasswordParam) Then
                ErrorMessage = "Empty SFTP Password"
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
            End If

            ' As in the download overload, the first seven characters of HostParam are cut off to
            ' give the server name.
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Write Host: " + HostParam.Substring(7))
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Write Port: " + CStr(PortParam))
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Write Username:" + UsernameParam)
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Write Password:" + "********")

            Using sftp As New Renci.SshNet.SftpClient(HostParam.Substring(7), Convert.ToInt32(PortParam), UsernameParam.Trim, PasswordParam.Trim)
            sftp.Connect()
            If sftp.IsConnected Then

                ' OpenRead throws when the local file is missing, which lands in the Catch below
                ' and returns False.
                Using fs = File.OpenRead(FilePathParam)
                    sftp.UploadFile(fs, Path.GetFileName(FilePathParam))
                End Using
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, True)
            End If
            End Using
            Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
        Catch ex As Exception
            ' The message, stack trace and any inner exception go to the trace log before the
            ' shared handler runs, so the full failure stays on record.
            Logger.WriteLog(LogCategory.Trace, "MySFTP_Write Password:" + ex.Message + ex.StackTrace)
            If ex.InnerException IsNot Nothing Then
                Logger.WriteLog(LogCategory.Trace, "MySFTP_Write Password:" + ex.InnerException.ToString())
            End If
            KonversiBahasaEx(ex, Nothing)
            Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
        End Try
    End Function


    ''' <summary>
    ''' Uploads one local file and returns True only when the chosen route reports success;
    ''' exceptions are handled and turned into False.
    ''' </summary>
    Public Function TransferSFtpDocument(localFileDirectory As String,
                                          destinationFileName As String,
                                          sftpPort As Integer,
                                          sftpHost As String,
                                          sftpUserName As String,
                                          sftpPassword As String,
                                          Optional SubDworkingFolder As String = "N",
                                          Optional DestinationDir As String = Nothing) As Boolean
        Dim ftpClient As Chilkat.SFtp = Nothing
        Dim success As Boolean = False
        Dim ftpDirectoryDestination As String = ""

        Try
            ' The conditions are joined with And, which does not short-circuit, so UserLogin(16)
            ' and Trim(FTPHost).Substring(0, 4) run on every call. A missing item or an FTPHost
            ' shorter than four characters throws, and the method returns False. Because case is
            ' ignored, a host beginning ftps also takes this route.
            If (UserLogin(16) = "TI_ADMIN" Or
               UserLogin(16) = "TI_USER" Or
               UserLogin(16) = "VIEW_ONLY_TI" Or
               UserLogin(16) = "") And
               (IsProductionRPT = 23 Or IsProductionRPT = 998 Or IsProductionRPT = 22) And Trim(FTPHost).Substring(0, 4) = "FTPS" Then

                Logger.WriteLog(LogCategory.Trace, "TransferFileByFTP Start {TI_ADMIN/TI_USER/VIEW_ONLY_TI}")
                ' This route does not use destinationFileName or DestinationDir for naming; the
                ' remote file takes the local file's name.
                Dim ftpConn As Tuple(Of Chilkat.SFtp, Boolean) = MySFTP_Write(sftpHost, sftpPort, sftpUserName, sftpPassword, destinationFileName, localFileDirectory)
                If ftpConn Is Nothing OrElse ftpConn.Item2 = False Then Return False

            Else
                Logger.WriteLog(LogCategory.Trace, "TransferSFtpDocument Start")
                ' MySFTP_Connect returns a tuple on every path, so only Item2 needs checking here.
                Dim ftpConn As Tuple(Of Chilkat.SFtp, Boolean) = MySFTP_Connect(sftpHost, sftpPort, sftpUserName, sftpPassword)
                If ftpConn.Item2 = False Then Return False

                ftpClient = ftpConn.Item1

                ' With DestinationDir out and destinationFileName a.pdf the remote path is
                ' out/a.pdf. With DestinationDir Nothing it is just a.pdf, while an empty string
                ' gives /a.pdf.
                Dim uploadTarget As String = String.Empty
                If DestinationDir Is Nothing Then
                    uploadTarget = String.Format("{0}", destinationFileName)
                Else
                    uploadTarget = String.Format("{0}/{1}", DestinationDir, destinationFileName)
                End If

                Dim isSuccess As String = localFileDirectory
                ' UploadFileByName takes the remote path first and the local file path second.
                success = ftpClient.UploadFileByName(uploadTarget, isSuccess)

                ftpClient.Disconnect()
                ftpClient.Dispose()

                If success = False Then
                    ftpClient.Disconnect()
                    ftpClient.Dispose()
                    Return False
                End If

            End If

            Return True
        Catch ex As Exception
            KonversiBahasaEx(ex, Nothing)
            Return False
        Finally
            If ftpClient IsNot Nothing Then
                ftpClient.Disconnect()
                ftpClient.Dispose()
            End If
        End Try
    End Function

End Module
End Namespace
