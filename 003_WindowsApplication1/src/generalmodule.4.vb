' Moves files from this client to a remote server over FTP, SFTP or a web service, and checks
' whether a remote file exists and how large it is. Ftptransfer picks a route from shared module
' settings: a service upload for branch logins with web upload on, Chilkat SFTP when the host
' starts with "sftp", and otherwise an FtpWebRequest upload. CreateSFTP opens and authenticates a
' session; CopyFileusingSFTP and FtpFileExistSize use it and then disconnect and dispose it
' themselves. Host, port, user, password, passive and keep-alive settings all come from module
' globals, and errors go to CatchOperations and end as False or (False, 0) instead of a thrown
' exception. Option Compare Text makes every = and <> string test here case-insensitive.
Option Compare Text
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraEditors
Imports System.Xml.Serialization
Imports CCMService.Entity
Imports CCMService.Common
Imports LogWriter = CCMService.Common.Logger
Imports System.IO.Compression
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting
Partial Module generalmodule
    ''' <summary>
    ''' Uploads filepath\filename to the configured host and returns True when the chosen route
    ''' reports success. If gcHostname is empty it shows a message and leaves through Exit Function,
    ''' which returns the default False. echeck only records how far the steps got and is not read
    ''' afterwards.
    ''' </summary>
    Public Function Ftptransfer(ByVal filepath As String, ByVal filename As String) As Boolean
        Dim echeck As Integer
        Dim lcFtpAddress As String = ""
        Dim lcerrmessage As String
        Dim llreturn As Boolean = False
        Dim lcextrapath As String
        lcerrmessage = ""
        lcextrapath = ""

        Try
            echeck = 1

            If gcHostname = "" Then
                echeck = 2
                DevExpress.XtraEditors.XtraMessageBox.Show("FTP Port Number is not set. Enter it from Parameter option", "ZENSATRO: FTPTransfer")
                echeck = 3
                Exit Function
            End If

            echeck = 5
            ' A leading backslash is dropped so the name can follow a URL or be joined to
            ' filepath; for example "\a.zip" becomes "a.zip". An empty filename makes Substring
            ' throw, which the outer Catch turns into False.
            If filename.ToString.Substring(0, 1) = "\" Then
                echeck = 6
                filename = filename.ToString.Substring(1)
                echeck = 7
            End If


            Dim Request As System.Net.FtpWebRequest
            Dim lcextrapathU2, LcuposturlU2 As String
            lcextrapathU2 = " "


            ' Branch logins with web upload enabled send the file to the service upload endpoint,
            ' with the FTP settings in the query string. Only the password is URL-escaped, the two
            ' flags go as 1 or 0, and the extra path is a single space. Success is taken to mean
            ' UploadFile returned without throwing.
            If gLoginType = LoginType.Branch And gcwebfileupload = "Y" Then
                Dim webclient1 As New System.Net.WebClient
                LcuposturlU2 = String.Format("?gcHostname={0}&gcFTPportnumber={1}&gcFTPUserID={2}&gcFTPUserpassword={3}&gbUsePassive={4}&gbkeepalive={5}&gcextrapath={6}", gcHostname, gcFTPportnumber, gcFTPUserID, Uri.EscapeDataString(gcFTPUserpassword), IIf(gbUsePassive, 1, 0), IIf(gbkeepalive, 1, 0), lcextrapathU2)
                webclient1.UploadFile(ServiceEndpoint.CCMServiceFileUploadUri & LcuposturlU2, Path.Combine(filepath, filename))

                llreturn = True
            ElseIf Trim(gcHostname).Substring(0, 4) = "sftp" Then
                llreturn = CopyFileusingSFTP(Trim(filepath) & "\" & Trim(filename), Trim(filename), Val(gcFTPportnumber.Trim), gcHostname, gcFTPUserID, gcFTPUserpassword)
                lcFtpAddress = Trim(filepath) & "\" & Trim(filename)
            Else

                If gcFTPportnumber.Trim = "" Or gcFTPportnumber = "0" Then
                    echeck = 8

                    Request = System.Net.WebRequest.Create(Trim(gcHostname) & Trim(filename))
                    lcFtpAddress = Trim(gcHostname) & Trim(filename)
                Else
                    Request = System.Net.WebRequest.Create(Trim(gcHostname).TrimEnd("/") & ":" & gcFTPportnumber.Trim & "/" & Trim(filename))
                    lcFtpAddress = Trim(gcHostname).TrimEnd("/") & ":" & gcFTPportnumber.Trim & "/" & Trim(filename)
                End If

                echeck = 10
                Request.Credentials = New System.Net.NetworkCredential(gcFTPUserID, gcFTPUserpassword)
                echeck = 11


                Request.Method = System.Net.WebRequestMethods.Ftp.UploadFile

                Request.UsePassive = gbUsePassive
                Request.KeepAlive = gbkeepalive

                echeck = 12
                echeck = 13
                ' Setting Proxy to Nothing sends the request directly instead of through any
                ' configured proxy.
                Request.Proxy = Nothing
                echeck = 14
                Dim lcFtpFile, buffer() As Byte
                ' The whole file is read into memory and written in one call.
                buffer = File.ReadAllBytes(Trim(filepath) & "\" & Trim(filename))
                echeck = 15
                Dim lcstream As IO.Stream = Nothing
                Try
                    lcstream = Request.GetRequestStream
                    echeck = 16
                    lcstream.Write(buffer, 0, buffer.Length)
                    echeck = 17
                    lcstream.Close()
                    echeck = 18
                    lcstream.Dispose()
                    echeck = 19
                Catch
                    Request.Abort()
                    If lcstream IsNot Nothing Then lcstream.Dispose()
                    Throw
                End Try

                ' No server response is read; the request is released with Abort, so True here
                ' means the bytes were written to the request stream without an exception.
                Request.Abort()
                llreturn = True
            End If

            ' For branch logins when gCompanyinfo(16) is "0035", and a second host is set that
            ' differs from gcHostname ignoring case, the service also sends the file there and its
            ' result replaces the first route's result. lcextrapath is still empty at this point.
            If gLoginType = LoginType.Branch = True And gCompanyinfo(16) = "0035" Then

                If Trim(gcSerHostname) <> Trim(gcHostname) = True Then
                    llreturn = ServiceEndpoint.CCMServiceClient.Ftptransfer(gcSerHostname, gcSerFTPUserID, gcSerFTPUserpassword, gcSerFTPportnumber, lcextrapath, filename)
                    Return llreturn
                End If
            Else
                llreturn = llreturn
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            LogWriter.WriteLog(LogCategory.SevereError, "Ftp_Transfer FtpAddress :- " & lcFtpAddress)
            llreturn = False
        End Try
        Return llreturn
    End Function

    ''' <summary>
    ''' Returns (exists, size). For an SFTP URI, fileUri only picks the route: the session uses the
    ''' global host settings, and lcTargetFile is the remote path whose size is read. A failure, a
    ''' missing file or a size of zero gives (False, 0).
    ''' </summary>
    Public Function FtpFileExistSize(fileUri As String, Optional lcTargetFile As String = Nothing) As Tuple(Of Boolean, Integer)
        If fileUri.ToUpper.Contains("SFTP://") Then
            Dim llreturn As Boolean = False
            Dim lcFileSize As String = String.Empty
            Dim objSFtpCurrent As Chilkat.SFtp = Nothing
            Try
                Dim result As Tuple(Of Chilkat.SFtp, Boolean) = CreateSFTP(gcHostname, gcFTPportnumber, gcFTPUserID, gcFTPUserpassword)
                If result.Item2 = False Then
                    Return New Tuple(Of Boolean, Integer)(False, 0)
                End If
                objSFtpCurrent = result.Item1
                LogWriter.WriteLog(LogCategory.SevereError, "Target File :- " & lcTargetFile)
                ' The size comes back as text; Val turns blank or non-numeric text into 0, which
                ' is then reported as not found.
                lcFileSize = objSFtpCurrent.GetFileSizeStr(lcTargetFile, True, False)
                LogWriter.WriteLog(LogCategory.SevereError, "File Size :- " & lcFileSize)
                If Val(lcFileSize) <= 0 Then
                    Return New Tuple(Of Boolean, Integer)(False, 0)
                End If
            Catch ex As Exception
                CatchOperations(ex, Nothing)
                Return New Tuple(Of Boolean, Integer)(False, 0)
            Finally
                If objSFtpCurrent Is Nothing = False Then
                    objSFtpCurrent.Disconnect()
                    objSFtpCurrent.Dispose()
                End If
            End Try
            Return New Tuple(Of Boolean, Integer)(True, CInt(lcFileSize))
        Else
            ' Branch logins with web upload ask the service for the size; a result not above zero
            ' counts as missing.
            If gLoginType = LoginType.Branch And gcwebfileupload = "Y" Then
                Dim webclient1 As New System.Net.WebClient
                Dim LcuposturlU2 As String = ""
                Dim lcFilesize As Integer = ServiceEndpoint.CCMServiceClient.FtpFileExistSize(gcFTPUserID, gcFTPUserpassword, fileUri, lcTargetFile)
                If lcFilesize > 0 Then
                    Return New Tuple(Of Boolean, Integer)(True, lcFilesize)
                Else
                    Return New Tuple(Of Boolean, Integer)(False, 0)
                End If
            Else
                ' For plain FTP the server is asked for the file size, which arrives as
                ' ContentLength. That Long is narrowed into the Integer tuple, so a size beyond
                ' Integer range throws and ends in the general Catch as (False, 0).
                Dim request As Net.FtpWebRequest = Net.WebRequest.Create(fileUri)
                request.Credentials = New System.Net.NetworkCredential(gcFTPUserID, gcFTPUserpassword)
                request.Method = Net.WebRequestMethods.Ftp.GetFileSize
                request.UseBinary = True
                request.Proxy = Nothing
                Try
                    Dim response As Net.FtpWebResponse = request.GetResponse
                    Dim filesize As Long = response.ContentLength
                    response.Close()
                    Return New Tuple(Of Boolean, Integer)(True, filesize)
                Catch ex As Net.WebException
                    Dim errResponse As Net.FtpWebResponse = ex.Response
                    ' FTP status 550 (file unavailable) is the normal "does not exist" answer and
                    ' is not passed to CatchOperations, unlike other web errors.
                    If errResponse IsNot Nothing AndAlso Net.FtpStatusCode.ActionNotTakenFileUnavailable = errResponse.StatusCode Then
                        'Does Not Exists! 
                        Return New Tuple(Of Boolean, Integer)(False, 0)
                    Else
                        CatchOperations(ex, Nothing)
                        Return New Tuple(Of Boolean, Integer)(False, 0)
                    End If
                Catch ex As Exception
                    CatchOperations(ex, Nothing)
                    Return New Tuple(Of Boolean, Integer)(False, 0)
                End Try
            End If

        End If
    End Function
    ''' <summary>
    ''' Makes the same host and leading-backslash checks as Ftptransfer, but the service does the
    ''' upload, receiving filepath as its extra path together with the global FTP settings. When no
    ''' host is set, Exit Function again returns False.
    ''' </summary>
    Public Function FtptransferBranch(ByVal filepath As String, ByVal filename As String) As Boolean
        Dim echeck As Integer
        Dim lcFtpAddress As String = ""
        Dim lcerrmessage As String
        Dim llreturn As Boolean = False
        Dim lcextrapath As String
        lcerrmessage = ""
        lcextrapath = ""
        Try
            echeck = 1
            If gcHostname = "" Then
                echeck = 2
                DevExpress.XtraEditors.XtraMessageBox.Show("FTP Port Number is not set. Enter it from Parameter option", "ZENSATRO: FTPTransfer")
                echeck = 3
                Exit Function
            End If

            echeck = 5
            If filename.ToString.Substring(0, 1) = "\" Then
                echeck = 6
                filename = filename.ToString.Substring(1)
                echeck = 7
            End If

            lcextrapath = filepath
            llreturn = ServiceEndpoint.CCMServiceClient.Ftptransfer(gcHostname, gcFTPUserID, gcFTPUserpassword, gcFTPportnumber, lcextrapath, filename)

        Catch ex As Exception
            CatchOperations(ex, Nothing)
            LogWriter.WriteLog(LogCategory.SevereError, "Ftp_Transfer FtpAddress :- " & lcFtpAddress)
            llreturn = False
        End Try
        Return llreturn
    End Function
    ''' <summary>
    ''' Asks the service to unzip filename under filepath and returns its answer; an exception logs
    ''' filepath and gives False.
    ''' </summary>
    Public Function FtpZiptoUnzip(ByVal filepath As String, ByVal filename As String) As Boolean
        Dim llreturn As Boolean = False

        Try
            llreturn = ServiceEndpoint.CCMServiceClient.UnzipFile(filepath, filename)

        Catch ex As Exception
            CatchOperations(ex, Nothing)
            LogWriter.WriteLog(LogCategory.SevereError, "Ftp_Transfer FtpAddress :- " & filepath)
            llreturn = False
        End Try
        Return llreturn
    End Function
    ''' <summary>
    ''' Opens an SFTP session in a fixed order (unlock, connect, authenticate, initialize), and each
    ''' step must succeed before the next. On success the caller receives the live object with True
    ''' and owns it, so it must call Disconnect and Dispose. Each failure returns (Nothing, False).
    ''' </summary>
    Public Function CreateSFTP(IpAddress As String, portNumber As Integer, userName As String, passWord As String) As Tuple(Of Chilkat.SFtp, Boolean)
        Dim objSFtp As New Chilkat.SFtp()
        Dim Success As Boolean = False
        Try
            Success = objSFtp.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")

            If Success <> True Then
                ZensatroShowMessage("CreateSFTP " & objSFtp.LastErrorText, "ZENSATRO-SFTP Transfer", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
            End If
            ' These values are milliseconds: 500 seconds to connect and 1000 seconds idle.
            objSFtp.ConnectTimeoutMs = 500000
            objSFtp.IdleTimeoutMs = 1000000
            ' An empty address is reported through gcErrorMessage in code~text form instead of a
            ' message box.
            If String.IsNullOrEmpty(IpAddress) Then
                gcErrorMessage = "01" & "~" & "Server IP Address cannot be Left Empty."
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
            End If
            Success = objSFtp.Connect(IpAddress, portNumber)
            If Success <> True Then
                ZensatroShowMessage("CreateSFTP " & objSFtp.LastErrorText, "ZENSATRO-SFTP Transfer", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
            End If
            Success = objSFtp.AuthenticatePw(userName, passWord)
            If Success <> True Then

                ZensatroShowMessage("CreateSFTP " & objSFtp.LastErrorText, "ZENSATRO-SFTP Transfer", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                ' Once a connection exists, failures disconnect and dispose the object before
                ' returning.
                objSFtp.Disconnect()
                objSFtp.Dispose()
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
            End If
            Success = objSFtp.InitializeSftp()
            If (Success <> True) Then
                ZensatroShowMessage("CopyFileusingSFTP " & objSFtp.LastErrorText, "ZENSATRO-SFTP Transfer", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                objSFtp.Disconnect()
                objSFtp.Dispose()
                Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
            End If
            Return New Tuple(Of Chilkat.SFtp, Boolean)(objSFtp, True)
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return New Tuple(Of Chilkat.SFtp, Boolean)(Nothing, False)
        End Try
    End Function
    ''' <summary>
    ''' Uploads the local file lcSourceFile through a new session from CreateSFTP and returns True
    ''' only when UploadFileByName succeeds; a failed upload shows LastErrorText first.
    ''' </summary>
    Public Function CopyFileusingSFTP(lcSourceFile As String, lcTargetFileName As String, tnPortnumber As Integer, tcServeripaddress As String, tcUsername As String, tcPassword As String, Optional lbdownload As String = "N", Optional lcExtraPath As String = Nothing) As Boolean
        Dim Cresult As Boolean = False
        Dim llreturn As Boolean = False
        Dim objSFtp As Chilkat.SFtp = Nothing
        Dim lcDestinationFileName, lcSourceFilePath, lcoutputmsg As String
        lcDestinationFileName = "" : lcSourceFilePath = "" : lcoutputmsg = ""
        Dim result As Tuple(Of Chilkat.SFtp, Boolean) = Nothing
        Try
            result = CreateSFTP(tcServeripaddress, tnPortnumber, tcUsername, tcPassword)
            If result.Item2 = False Then
                Return False
            End If
            objSFtp = result.Item1
            lcDestinationFileName = String.Empty
            ' Without lcExtraPath the target name is passed unchanged; with it the remote path is
            ' made absolute, so "in" and "a.zip" give "/in/a.zip".
            If lcExtraPath Is Nothing Then
                lcDestinationFileName = $"{lcTargetFileName}"
            Else
                lcDestinationFileName = $"/{lcExtraPath}/{lcTargetFileName}"
            End If
            lcSourceFilePath = lcSourceFile
            LogWriter.WriteLog(LogCategory.SevereError, "CopyFileusingSFTP RemoteFilePath = " & lcDestinationFileName)
            LogWriter.WriteLog(LogCategory.SevereError, "CopyFileusingSFTP LocalFilePath = " & lcSourceFilePath)
            Cresult = objSFtp.UploadFileByName(lcDestinationFileName, lcSourceFilePath)
            If Cresult <> True Then
                XtraMessageBox.Show("CopyFileusingSFTP " & objSFtp.LastErrorText, "ZENSATRO-SFTP Transfer")
                Return False
            End If
            Return True
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return False
        Finally
            If Not objSFtp Is Nothing Then
                objSFtp.Disconnect()
                objSFtp.Dispose()
            End If
        End Try
    End Function

End Module
