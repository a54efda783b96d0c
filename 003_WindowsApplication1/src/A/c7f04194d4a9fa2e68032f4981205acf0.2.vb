' Keeps shared session and file-transfer settings and the helpers that use them: sending version
' updates to the server, deleting preview files, trimming the process working set, making random
' codes and uploading documents. The version routines pass an ArrayList of parameters and the
' login fields to DatabaseCalls and read back a reply shaped like "OK...|path". They then store
' that path under LocalWorkFolder and pass it on. UploadDocumentFile looks up the target folder
' and credentials, then chooses a web upload, SFTP or plain FTP from the module fields. Option
' Compare Text makes every string comparison here case-insensitive, including the "OK", "SFTP",
' "LDY" and "BNNTHICong" checks.
Option Compare Text
Imports WindowsApplication1
Imports System.IO
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraRichEdit
Imports DevExpress.Docs
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Net
Imports System.ServiceModel
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity
Imports System.Data.SqlClient
Imports TORVEDOR
Imports System.Web
Imports System.Security.Cryptography
Imports System.Text.Json
Imports DevExpress.XtraLayout.Utils
Imports CCMService.Common
Imports CCMService.Common.DBEnum
Namespace Global.A
Partial Module c7f04194d4a9fa2e68032f4981205acf0
    ''' <summary>
    ''' Checked together with c287b4ebc67f05457df9ce217e7c713aa in UploadDocumentFile to choose the
    ''' web upload route.
    ''' </summary>
    Public c7457ad9fea160df7dfdb04bba8169b89 As ce518afb645be3b4b7a64c691bcc35cb6
    ''' <summary>
    ''' Sent, together with mcLoginPassword, to each DatabaseCalls request.
    ''' </summary>
    Public mcLoginUserName As String
    Public mcLoginPassword As String
    ''' <summary>
    ''' Only element 0 is read, so it must hold at least one element before a version update runs.
    ''' </summary>
    Public mcDataStrings() As String
    ''' <summary>
    ''' Sent to the server as the vUpdateFolder parameter.
    ''' </summary>
    Public UpdateFolder As String

    ''' <summary>
    ''' Folder handed to c74af6611198567685d809452b05fd79f along with the path the server returns.
    ''' </summary>
    Public LocalWorkFolder As String
    ''' <summary>
    ''' Its first four characters decide SFTP versus FTP, so it must be at least four characters
    ''' long; a shorter value throws, and the Catch returns False.
    ''' </summary>
    Public RemoteFtpServer As String 'thông tin đường dẫn lưu trữ trên sftp
    Public RemoteFtpUser As String
    Public RemoteFtpPassword As String
    ''' <summary>
    ''' In the FTP route this is a folder segment of the URL, not a port; empty or "nte" leaves the
    ''' segment out. The SFTP route converts it with Val.
    ''' </summary>
    Public RemoteFtpPort As String
    Public c287b4ebc67f05457df9ce217e7c713aa As String
    ''' <summary>
    ''' Also fills placeholder {4} of the web upload path as 1 or 0.
    ''' </summary>
    Public RemoteFtpPassive As Boolean
    Public RemoteFtpKeepAlive As Boolean 'tồn tại kết nối
    ''' <summary>
    ''' Equal to "BNNTHICong" adds a contract filter to the folder lookup; it is always passed to
    ''' that lookup.
    ''' </summary>
    Public ce4dc038864d223403afc3866e268177f As String
    Public c9e1d9eb1ef70a0b2b9ab74a7f540f22d As String

    ''' <summary>
    ''' Sends the version and update folder, stores the returned file and passes it on with mode 4
    ''' and detailId. Any error is logged with the source line taken from the stack trace.
    ''' </summary>
    Public Sub UpdateVersionForDetail(ByRef version As String, ByRef requestTarget As String, ByRef detailId As String)
        Try
            Dim versionText As String = version
            'cập nhật version
            Dim savedPath As String = ""
            Dim parameters As New ArrayList
            parameters.Add("vApplication")
            parameters.Add("CC Manager")
            parameters.Add("vVersion=" + versionText)
            parameters.Add("vUpdateFolder=" + UpdateFolder)
            ' mcDataStrings must hold at least one element, or this index
            ' throws.
            Dim result As String = DatabaseCalls.c82dbd871a380ed9d576989a0d036527b(requestTarget, parameters, mcLoginUserName, mcLoginPassword, mcDataStrings(0), 1)
            ' A reply of "OK|/upd/a.zip" splits into "OK" and "/upd/a.zip".
            Dim parts As String() = Split(result, "|")
            'nếu thực hiện update thất bại
            If Not result.Substring(0, 2) = "OK" Then
                ' The first two characters of the reply are a status code, so a reply of
                ' "ERtimeout" shows "timeout".
                DevExpress.XtraEditors.XtraMessageBox.Show(parts(0).Substring(2), "Error Code: " & 0)
                Exit Sub
            Else
                ' A reply starting with OK must contain "|", or parts(1) throws.
                savedPath = parts(1).ToString().Trim()
                ' If storing the file fails, nothing more is done.
                Dim stored As Boolean = c74af6611198567685d809452b05fd79f(LocalWorkFolder, savedPath)
                If stored = False Then
                    Exit Sub
                End If
                c2c6a828b6cba5bf36cbd0c95ed06d6a2(savedPath, versionText, 4, detailId)
            End If
        Catch ex As Exception
            Dim lineNumber As Integer
            ' Stack traces carry " line N" only when line information is available; otherwise
            ' lineNumber stays 0.
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "line\s(\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line\s(\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    lineNumber = CInt(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line\s(\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value)
                End If
            End If
            Dim logged = ReportErrorDetails(lineNumber, ex.Message, "7f04194d4a9fa2e68032f4981205acf0", "c7f04194d4a9fa2e68032f4981205acf0.vb", mcLoginUserName, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Works like UpdateVersionForDetail but also sends vDescriptions and calls on with "Cus" and
    ''' mode 2. It has no Try, so errors reach the caller.
    ''' </summary>
    Public Sub UpdateVersionWithDescription(ByRef version As String, ByRef description As String, ByRef requestTarget As String)

        Dim versionText As String = version
        'cập nhật version
        Dim savedPath As String = ""
        Dim parameters As New ArrayList
        parameters.Add("vApplication")
        parameters.Add("CC Manager")
        parameters.Add("vVersion=" + versionText)
        parameters.Add("vDescriptions=" + description)
        parameters.Add("vUpdateFolder=" + UpdateFolder)
        Dim result As String = DatabaseCalls.c82dbd871a380ed9d576989a0d036527b(requestTarget, parameters, mcLoginUserName, mcLoginPassword, mcDataStrings(0), 1)
        Dim parts As String() = Split(result, "|")
        'nếu thực hiện update thất bại
        If Not result.Substring(0, 2) = "OK" Then
            Dim answer As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(parts(0).Substring(2), "Error Code: " & 0)
            Exit Sub
        Else
            savedPath = parts(1).ToString().Trim()
            Dim stored As Boolean = c74af6611198567685d809452b05fd79f(LocalWorkFolder, savedPath)
            If stored = False Then
                Exit Sub
            End If
            ' The argument order differs from UpdateVersionForDetail; versionText goes last here.
            c2c6a828b6cba5bf36cbd0c95ed06d6a2(savedPath, "Cus", 2, versionText)
        End If
    End Sub
    'xóa tất cả temp khi xóa tài liệu
    Public Sub DeletePreviewFiles(documentId As String)
        Try
            ' The folder is Preview under the startup directory, with its name passed through
            ' cff87ee605a5203cfe910008a73b98e4e.
            Dim pathPreview = Application.StartupPath & "\" & cff87ee605a5203cfe910008a73b98e4e("\Preview") & ""
            If Not Directory.Exists(pathPreview) Then Exit Sub
            Dim files As String() = Directory.GetFiles(pathPreview)
            Dim index As Integer = 0
            While index <= files.Length - 1
                ' IndexOf > 0 needs "id_" after the first character. For id "12", "p_12_a.png" is
                ' deleted, but "12_a.png" (index 0) is not.
                If Path.GetFileName(files(index)).ToString().IndexOf(documentId.Trim() & "_") > 0 Then
                    File.Delete(pathPreview & "\" & Path.GetFileName(files(index)))
                End If
                index = index + 1
            End While
        Catch ex As Exception
            Dim lineNumber As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "line\s(\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line\s(\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    lineNumber = CInt(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line\s(\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value)
                End If
            End If
            Dim logged = ReportErrorDetails(lineNumber, ex.Message, "7f04194d4a9fa2e68032f4981205acf0", "c7f04194d4a9fa2e68032f4981205acf0.vb", mcLoginUserName, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Lowers both working-set limits by one byte. Lowering Max first keeps Min below Max at each
    ''' step when Min started below it. Any exception is swallowed.
    ''' </summary>
    Public Sub ReleaseProcessMemory()
        Try
            Dim currentProcess = Diagnostics.Process.GetCurrentProcess()
            currentProcess.MaxWorkingSet = currentProcess.MaxWorkingSet - 1 'release memory used by process
            currentProcess.MinWorkingSet = currentProcess.MinWorkingSet - 1 'release memory used by process
        Catch e As Exception
        End Try
    End Sub

    Public Function MakeRandomCode() As String
        Try
            Dim generator As New Random()
            Dim code As String = ""
            Dim counter As Integer

            counter = 0
            Do
                ' NextDouble lies in [0,1), so the character code runs from 65 to 90, an uppercase
                ' letter.
                code = code & Chr(Int(26 * generator.NextDouble() + 65))
                counter = counter + 1
            Loop While counter <= 8
            Return code
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns True when one of the three upload routes finishes. It returns False on an error, or
    ''' when the lookup yields no folder, after showing a message.
    ''' </summary>
    Public Function UploadDocumentFile(ByVal localFolder As String, ByVal fileName As String) As Boolean
        Dim targetPath As String = ""
        Dim vtruyen As String = ""
        Dim userName As String = ""
        Dim vmk As String = ""
        Dim subFolder As String = ""
        Try
            ' Preset so that the early Exit Function after the message returns False.
            UploadDocumentFile = False
5:          If fileName.ToString().Substring(0, 1) = "\" Then
6:              fileName = fileName.ToString().Substring(1)
7:          End If
            Dim groupCode As String = "Cus"
            ' "1=1" lets the optional filter be appended with " and ...".
            Dim sqlWhere As String = "WHERE 1=1"
            If ce4dc038864d223403afc3866e268177f = "BNNTHICong" Then
                c9e1d9eb1ef70a0b2b9ab74a7f540f22d = Rnd()
                sqlWhere = sqlWhere + " and vID_Contract=" + c9e1d9eb1ef70a0b2b9ab74a7f540f22d
                Logger.WriteLog(LogCategory.Information, "Khai thác tài liệu giao nhận: ccc1cc78a28e598bef3bf7f983150c7ea " & sqlWhere)
                'gọi hàm mã hóa sql
                sqlWhere = CommonCryptoEngine.EncryptSql(sqlWhere, "Tab_CNQLTaiLieu")
                Logger.WriteLog(LogCategory.Information, "Khai thác tài liệu giao nhận: ccc1cc78a28e598bef3bf7f983150c7ea " & sqlWhere)
            End If
            ' Only the first row is used; no rows leaves the folder empty, which triggers the
            ' message and the False result.
            Dim table As DataTable = cb3efc40e45ffad5f666e90c52d97d08e(sqlWhere, ce4dc038864d223403afc3866e268177f)
            If table.Rows.Count > 0 Then
                vtruyen = table.Rows(0)("vfolder").ToString.Trim
                userName = table.Rows(0)("vUsername").ToString.Trim
                vmk = table.Rows(0)("vPassword").ToString.Trim
            End If
1:          If vtruyen = "" Then
2:              DevExpress.XtraEditors.XtraMessageBox.Show("Kết nối FTP không thành công! Đường dẫn đến thư mục lưu trữ trống.", "Thông báo")
3:              Exit Function
4:          End If
            ' And evaluates both sides; the web route is taken only when both match.
            If c7457ad9fea160df7dfdb04bba8169b89 = ce518afb645be3b4b7a64c691bcc35cb6.ca5cd435a7e6ca175249e45aa842b20b2 And c287b4ebc67f05457df9ce217e7c713aa = "LDY" Then
                Dim client As New WebClient()
                ' Placeholder {4} is filled with 1 or 0 from RemoteFtpPassive.
                Dim uploadPath = String.Format("/update/version_3004.0.7.3/NEW/VELTELIX_Module/{4}/VELTELIX_files/VELTELIX_downloads/CCM4/tailieu/{0}/{1}_{2}_{3}", vtruyen, subFolder, userName, vmk, IIf(RemoteFtpPassive, 1, 0), IIf(RemoteFtpKeepAlive, 1, 0), groupCode)
                Dim response = client.UploadFile(c8b568319c672c6bb7ca500c361a274f5.ServiceBaseUrl.ToUpper.Replace("WWW.", "") & uploadPath, Path.Combine(localFolder, fileName))
                Return True
            End If
            If Trim(RemoteFtpServer).Substring(0, 4) = "SFTP" Then
                ' The SFTP copy's result becomes the return value; Val("22") gives 22 and Val("")
                ' gives 0.
                UploadDocumentFile = CopyFileOverSftp(Trim(localFolder) & "\" & Trim(fileName), Trim(fileName), Val(RemoteFtpPort.Trim()), RemoteFtpServer, RemoteFtpUser, RemoteFtpPassword, "Upload", Nothing)
                targetPath = Trim(localFolder) & "\" & Trim(fileName)
            Else
                Dim request As FtpWebRequest
                If RemoteFtpPort.Trim() = "" Or RemoteFtpPort = "nte" Then
                    request = FtpWebRequest.Create(Trim(vtruyen) & Trim(fileName))
                    targetPath = Trim(RemoteFtpServer) & Trim(fileName)
                Else
                    request = FtpWebRequest.Create(Trim(vtruyen).TrimEnd("/") & "/" & RemoteFtpPort.Trim() & "/" & Trim(fileName))
                    targetPath = Trim(RemoteFtpServer).TrimEnd("/") & "/" & RemoteFtpPort.Trim() & "/" & Trim(fileName)
                End If
                Dim credentialText = String.Format("{0}\{1}", userName, vmk)
                request.Credentials = New NetworkCredential(userName, vmk)
                request.Method = WebRequestMethods.Ftp.UploadFile
                request.UsePassive = RemoteFtpPassive
                request.KeepAlive = RemoteFtpKeepAlive
                ' No proxy is used, so the request goes straight to the server.
                request.Proxy = Nothing
                ' The whole file is read into memory before sending.
                Dim buffer() As Byte = File.ReadAllBytes(Trim(localFolder) & "\" & Trim(fileName))
                Dim ReqStream As IO.Stream = request.GetRequestStream()
                ' The bytes go out as they are written to the request stream. True is returned
                ' after the stream closes, without reading the server's reply.
                ReqStream.Write(buffer, 0, buffer.Length)
                ReqStream.Close()
                ReqStream.Dispose()
                request.Abort()
                Return True
            End If
            ' Reached only after the SFTP branch.
            Return UploadDocumentFile
        Catch ex As Exception
            ReportException(ex, Nothing)
            ' targetPath is still empty if the failure happened before a route set it.
            Logger.WriteLog(LogCategory.Information, "Lỗi: " & targetPath)
            Return False
        End Try
    End Function
End Module
End Namespace
