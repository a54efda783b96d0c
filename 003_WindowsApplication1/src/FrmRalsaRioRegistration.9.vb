' Option Compare Text makes every "=" and "<>" string test in this file ignore case, so "postdata"
' matches "PostData" and "local" matches "LOCAL". The form class posts JSON to a web API and
' returns the response body or an error text. It also moves the registration dump file between the
' server and a local folder, and records each upload through a stored procedure. It exports the
' client or rejection grid to Excel and maps Escape and Ctrl shortcuts to these actions.
' CopyDumpFileToLocal and OnImport build the same server folder path from WebSerUccFileDumpPath
' and UccDumpSubFolder.
Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports ZENSATRO
Imports CCMService.Common
Imports System.Configuration
Imports CCMService
Imports CCMService.File
Imports DevExpress.XtraEditors

Imports System.Net.Http
Imports System.Threading

Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' OnImport sets this first to the full path the user picked, then to the bare file name, which
    ''' is used for the transfer and the archive record.
    ''' </summary>
    Private lcFileName As String

    ''' <summary>
    ''' OnExit sets this to True and then passes it to Dispose.
    ''' </summary>
    Private modisposevalue As Boolean

    ''' <summary>
    ''' Sends tcUserAuth as a UTF-8 JSON POST body and returns text in every case: the response body
    ''' on success, the server's error body when it answered with an error status, or "Api Error"
    ''' plus the exception message otherwise. tcoption chooses the auth headers: "GetCriteria" adds
    ''' a bearer token if one is given, "PostData" reads them from tcHeader, and any other value
    ''' adds none.
    ''' </summary>
    Public Function CallUrl(ByVal lcUrl As String, Token As String, ByVal tcUserAuth As String, tcoption As String, tcHeader As String) As String
        Logger.WriteLog(LogCategory.Info, "----------CallURL---------")
        Logger.WriteLog(LogCategory.Info, "option. " & tcoption)
        Logger.WriteLog(LogCategory.Info, "URL. " & lcUrl)
        ' A header or body that is not empty is logged only as "[hidden]", so its content never
        ' reaches the log.
        Logger.WriteLog(LogCategory.Info, "Header. " & If(String.IsNullOrEmpty(tcHeader), "", "[hidden]"))
        Logger.WriteLog(LogCategory.Info, "Data. " & If(String.IsNullOrEmpty(tcUserAuth), "", "[hidden]"))

        Logger.WriteLog(LogCategory.Info, "Data. " & If(String.IsNullOrEmpty(tcUserAuth), "", "[hidden]"))

        Dim loProxy As WebProxy = Nothing
        Dim respContent As String
        Dim clientHandler As New HttpClientHandler()
        ' A proxy is used only when both server and port are set. This runs before the Try, so a
        ' port that Convert.ToInt32 cannot parse throws straight to the caller instead of becoming
        ' "Api Error".
        If ConfigurationManager.AppSettings("WebProxyServer") IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(ConfigurationManager.AppSettings("WebProxyServer")) AndAlso ConfigurationManager.AppSettings("WebProxyPort") IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(ConfigurationManager.AppSettings("WebProxyPort")) Then
            loProxy = New WebProxy(ConfigurationManager.AppSettings("WebProxyServer"), Convert.ToInt32(ConfigurationManager.AppSettings("WebProxyPort"))) With {
                                    .UseDefaultCredentials = True
                                    }
            ' Explicit credentials replace the default ones only when both user name and password
            ' are present.
            If ConfigurationManager.AppSettings("WebProxyUserName") IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(ConfigurationManager.AppSettings("WebProxyUserName")) AndAlso ConfigurationManager.AppSettings("WebProxyPwd") IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(ConfigurationManager.AppSettings("WebProxyPwd")) Then
                loProxy.Credentials = New NetworkCredential(ConfigurationManager.AppSettings("WebProxyUserName"), ConfigurationManager.AppSettings("WebProxyPwd"))
            End If

            clientHandler.Proxy = loProxy
        End If
        ' ServicePointManager settings apply to the whole process, so they also govern every later
        ' request made through it.
        ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateCertificate
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls13 Or SecurityProtocolType.Tls12

        Try
            Dim encoding As New UTF8Encoding()
            ' If tcUserAuth is Nothing, this throws inside the Try, and the last Catch returns
            ' "Api Error" with the message.
            Dim postData As Byte() = encoding.GetBytes(tcUserAuth.ToString())
            Dim request As HttpWebRequest = TryCast(WebRequest.Create(lcUrl), HttpWebRequest)
            If loProxy IsNot Nothing Then request.Proxy = loProxy
            request.Method = "POST"
            request.ContentType = "application/json"
            ' Under Option Compare Text, this option test ignores case.
            If tcoption = "GetCriteria" Then
                If Not String.IsNullOrWhiteSpace(Token) Then
                    request.Headers.Add("Authorization", "Bearer " & Token)
                End If

            ElseIf tcoption = "PostData" Then
                ' The header string must hold four parts separated by "~": temp token, process id,
                ' user id and authorization value, in that order. Fewer parts raise an
                ' authorization error, and the general Catch turns that into an "Api Error" result.
                Dim header() As String = tcHeader.Split("~")
                ' Parts after the fourth are ignored. If tcHeader is Nothing, Split throws, and
                ' the last Catch returns "Api Error".
                If header.Count >= 4 Then
                    request.Headers.Add("CcmsTempToken", header(0))
                    request.Headers.Add("CCMSProcessId", header(1))
                    request.Headers.Add("UserId", header(2))
                    request.Headers.Add("Authorization", header(3))
                Else
                    Throw New Exception("Authorization Error" & IIf(tcoption = "PostData", "Nl Header empty", ""))
                End If

            End If
            ' Length is counted in encoded bytes, not characters. For example, a body of "é" is 2
            ' bytes, so ContentLength is 2 while the string length is 1.
            request.ContentLength = postData.Length
            ' 100000 ms is 100 seconds for both writing the body and waiting for the reply. A
            ' timeout raises a WebException with no Response.
            request.Timeout = 100000
            ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateCertificate

            Dim requestStream As Stream = request.GetRequestStream()
            requestStream.Write(postData, 0, postData.Length)
            requestStream.Close()

            Console.WriteLine("Sending request to API...")
            ' GetResponse throws a WebException for error status codes, so only successful replies
            ' reach the reads below.
            Dim response As HttpWebResponse = TryCast(request.GetResponse(), HttpWebResponse)

            Dim dataStream As Stream = response.GetResponseStream()
            Dim reader As New System.IO.StreamReader(dataStream)
            Console.WriteLine("Received response from API...")
            respContent = reader.ReadToEnd()
            reader.Close()
            response.Close()
            Logger.WriteLog(LogCategory.Info, "Data. " & respContent)
            Logger.WriteLog(LogCategory.Info, "----------CallURL End---------")

            Return respContent
        Catch WebEX As WebException
            Logger.WriteLog(LogCategory.Err_, "Id Failed. Url: " & lcUrl & " Details follow..." & WebEX.Message & "StackTrace: " & WebEX.StackTrace)

            ' When the server answered with an error status, its body is returned unchanged. The
            ' caller gets it in the same form as a success body.
            If WebEX.Response IsNot Nothing Then
                Using errorResponse As HttpWebResponse = DirectCast(WebEX.Response, HttpWebResponse)
                    Using reader As New StreamReader(errorResponse.GetResponseStream())
                        Dim errorText As String = reader.ReadToEnd()
                        Console.WriteLine("Response error body: " & errorText)
                        Logger.WriteLog(LogCategory.Err_, "Id Failed. Url: " & lcUrl & " Details follow..." & errorText & "StackTrace: " & errorText)
                        Return errorText
                    End Using
                End Using
            Else
                Console.WriteLine(WebEX.Message)
            End If
            Dim resp = WebEX.Response
            Try
                'Get the response from API and read as string below:
                Dim httpResponse As HttpWebResponse = CType(resp, HttpWebResponse)
                Dim respStream As Stream = resp.GetResponseStream()
                Dim respReader As New StreamReader(respStream)
                respContent = respReader.ReadToEnd()
                Logger.WriteLog(LogCategory.Err_, "Id Failed. Url: " & lcUrl & " Details follow..." & respContent & "StackTrace: " & respContent)
                Return respContent
            Catch ex As Exception
                Logger.WriteLog(LogCategory.Err_, "Id Failed. Url: " & lcUrl & " Details follow..." & WebEX.Message & "StackTrace: " & ex.Message)
                ' Failures with no server reply, such as a timeout or a failed name lookup, end
                ' here. The result is "Api Error" directly followed by the message, with no
                ' separator.
                respContent = "Api Error" & WebEX.Message
                Return respContent
            End Try

        Catch ex As Exception
            Logger.WriteLog(LogCategory.Err_, "Id Failed. Url: " & lcUrl & " Details follow..." & ex.Message & "StackTrace: " & ex.StackTrace)
            ' Covers every other failure, including a short PostData header and a Nothing body,
            ' with the same "Api Error" prefix.
            respContent = "Api Error" & ex.Message
            Return respContent
        End Try
    End Function

    ''' <summary>
    ''' Fetches the named dump file from the server folder, then lets the user pick a local folder.
    ''' In single-file mode it copies only that file from UCCFileDirectory; otherwise it hands the
    ''' folder to FolderTransferToAdvantageFB.
    ''' </summary>
    Private Sub CopyDumpFileToLocal(pcUccFileName As String)
        Dim Filepath As String = ""
        ' A blank or "LOCAL" subfolder uses the root dump path. Otherwise the subfolder is
        ' appended with exactly one slash: root "dump//" and subfolder "A1" give "dump/A1/",
        ' because TrimEnd removes every trailing slash first.
        If UccDumpSubFolder.Trim = "" Or UccDumpSubFolder = "LOCAL" Then
            Filepath = Trim(WebSerUccFileDumpPath)
        Else
            Filepath = Trim(WebSerUccFileDumpPath).TrimEnd("/") & "/" & UccDumpSubFolder.Trim & "/"
        End If


        Dim GenResponse = TransferServerFile(Filepath + pcUccFileName, pcUccFileName, Nothing)
        ' The transfer result is checked only for user type 1 without the automation-services
        ' access in entry 16. Other users reach the folder dialog even if the transfer failed.
        If cLoggedUserTypeId = GlobalVariables.gc_USERTYPE_1 And UserModuleAccess(16) <> GlobalVariables.GC_AUTOMATIONSERVICES Then
            If Not GenResponse.Item1 Then
                ShowMessage(Messages.MsgFailedToCpyUccFileFromServer, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Exit Sub
            ElseIf GenResponse.Item2.Equals(0) Then
                ShowMessage(Messages.MsgUCCfileNotAvlbleInSvr, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Exit Sub
            End If

        End If

        ' This path is built whether or not the transfer succeeded. CopyTo below throws if the
        ' file is not in UCCFileDirectory, and with overwrite True it replaces a file of the same
        ' name.
        Dim lcfi As New System.IO.FileInfo(UCCFileDirectory + "\" + pcUccFileName)

        Dim lofolderbrows As New System.Windows.Forms.FolderBrowserDialog

        If lofolderbrows.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If chkSingleFile.Checked Then
                Dim selfile As System.IO.FileInfo = lcfi.CopyTo(System.IO.Path.Combine(lofolderbrows.SelectedPath, pcUccFileName), True)
            Else
                Dim chkUccDir As Boolean = FolderTransferToAdvantageFB(lofolderbrows.SelectedPath, pcUccFileName)

            End If
        End If
        lofolderbrows.Dispose()
        lofolderbrows = Nothing
    End Sub

    ''' <summary>
    ''' Returns the chosen path, or "" if the user cancels. The filter list puts .xls first, so that
    ''' is the default type.
    ''' </summary>
    Private Function ShowSaveFileDialog(title As String) As String
        ' Purpose   : This function shows a dialog to browse to a location to save file
        Dim SaveExcelFile = New SaveFileDialog

        'Display the common dialog box.
        SaveExcelFile.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
        SaveExcelFile.FileName = ""

        If SaveExcelFile.ShowDialog() = DialogResult.OK Then
            Return SaveExcelFile.FileName
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Tab 0 exports the client list, and any other tab exports the rejection grid. Any exception
    ''' goes to XHandleException, and the table copy is disposed in Finally.
    ''' </summary>
    Private Sub OnExcel()

        Dim ldtXTable As DataTable = Nothing

        Dim title As String = Constants.UCC_TEXT & DateTime.Now.ToString

        Try
            If tabCtrlGrid.SelectedTabPageIndex = 0 Then
                If grconClientList.DataSource Is Nothing Then
                    Exit Sub
                End If
                ' If the data source is not a DataTable, TryCast gives Nothing and Copy throws,
                ' which the Catch below handles.
                ldtXTable = TryCast(grconClientList.DataSource, DataTable).Copy()
                ' Above 60000 rows, the grid is written as a tab-delimited file to a path the user
                ' picks, and CreateExcel is skipped.
                If grvwClientList.RowCount > 60000 Then
                    Dim filePath As String = ShowSaveFileDialog(title)
                    Dim llExported As Boolean = ExportGridToXls(grvwClientList, filePath, vbTab)
                    Dim ldlgResult As DialogResult = XtraMessageBox.Show(Me, Messages.MsgexeceededLimt, "Information" + Text, MessageBoxButtons.OK)
                    Exit Sub
                End If

                Dim ldtPrintTable As DataTable = CheckGridCaptionExists(grvwClientList)
                CreateExcel(ldtPrintTable, Me, True, Nothing, Nothing, False, True, False)

            Else
                If grConRejection.DataSource Is Nothing Then
                    Exit Sub
                End If
                CreateExcel(grVwRejection, Me, True, Nothing, Nothing, False, False, False)

            End If
        Catch ex As Exception
            XHandleException(ex, Me)
        Finally
            If ldtXTable IsNot Nothing Then ldtXTable.Dispose()
            ldtXTable = Nothing
        End Try

    End Sub

    Private Sub OnExit()
        ' Answering No leaves the form open with nothing changed.
        If ShowMessage(Messages.MsgConfirmExit, Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me) = DialogResult.No Then
            Exit Sub
        End If

        IsExiting = True
        modisposevalue = True
        ' Re-enables the main menu entries before the form is disposed and closed.
        With frmMenu
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
            .mnulduccregistration.Enabled = True
        End With
        Dispose(modisposevalue)
        Close()
    End Sub

    ''' <summary>
    ''' Picks a file and copies its folder to the server. It then records the upload through
    ''' P_INS_INFULEARCHDTL with the login name, file name and date. Finally disposes FileDialog on
    ''' every exit path, including the early Exit Sub calls.
    ''' </summary>
    Private Sub OnImport()

        Try
            onimportflag = True

            If FileDialog.ShowDialog() = DialogResult.OK Then

                Dim lcImportLog As New StringBuilder()

                ' Exit Sub inside the Try still runs the Finally below.
                If FileDialog.FileName = "" Then
                    Exit Sub
                End If

                ' The full path is kept just long enough to take its directory, then replaced by
                ' the bare name.
                lcFileName = FileDialog.FileName
                'This is to get the directory 
                Dim lcFileTransDir As String = Path.GetDirectoryName(lcFileName)

                'This is to get the file name 
                lcFileName = FileDialog.SafeFileName

                Dim lcUccFilePath As String = ""
                If UccDumpSubFolder.Trim = "" Or UccDumpSubFolder = "LOCAL" Then
                    lcUccFilePath = Trim(WebSerUccFileDumpPath)
                Else
                    lcUccFilePath = Trim(WebSerUccFileDumpPath).TrimEnd("/") & "/" & UccDumpSubFolder.Trim & "/"
                End If

                ' The server transfer runs before the folder copy to the server, so on a first
                ' import it finds no file there. Only the folder copy is checked before the upload
                ' is recorded below.
                Dim GenResponse = TransferServerFile(lcUccFilePath + lcFileName, lcFileName, Nothing)

                Dim chkUccDir As Boolean = FolderTransferToServerFB(lcFileTransDir, lcFileName)
                ' Only this folder copy decides whether the upload is recorded. A failure shows
                ' the load-failed message and stops before the procedure call.
                If Not chkUccDir Then
                    XtraMessageBox.Show(Messages.MsgFailedToLoadUCCfile)
                    Exit Sub
                End If

            Else
                Exit Sub
            End If


            Dim lcDetailsArray As New ArrayList
            Dim lcDesArray As New ArrayList

            With lcDetailsArray
                .Add(Messages.MsgUCCLoginDetails)
                .Add("" & LoginName)
                .Add(Messages.MsgUCCFilename & lcFileName)
                .Add(Messages.MsgUCCFileSentLogin & PresentYYYYMMDD)
            End With

            ' The four details go in this order: login heading, login name, file name, and the
            ' send date as YYYYMMDD.
            LnRetval = CallProcedureNotReturningDS("P_INS_INFULEARCHDTL", lcDetailsArray, LoginName, CompanyCde, CopyCodes(0), 1)


            Dim loArray As String() = Split(LnRetval, vbTab)


            ' The return text is taken as failure when it starts with "-1". For example, "-1"
            ' followed by a tab and a message fails, while "0" followed by a tab and "OK"
            ' succeeds. A result shorter than two characters makes Substring throw, and since
            ' there is no Catch here, the exception reaches the caller.
            If LnRetval.Substring(0, 2) <> "-1" Then
                XtraMessageBox.Show(Messages.MsgSuccessUCCFileTransfer)
                Exit Sub
            End If
            XtraMessageBox.Show(Messages.MsgFailedToLoadUCCfile)
        Finally
            If FileDialog IsNot Nothing Then FileDialog.Dispose()
        End Try

    End Sub

    Private Sub FrmOnKeyDown(e As KeyEventArgs)

        If e.KeyCode.Equals(Keys.Escape) Then
            '     Code to escape to the control
            If ShowMessage(Messages.ConfirmClearScr, Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me) = DialogResult.No Then
                Exit Sub
            End If
            ClearForm()
        ElseIf e.Control Then

            Dim lcKey = e.KeyCode

            Select Case lcKey
                Case Keys.R
                    OnRefresh()
                Case Keys.P
                    OnExport(False)
                Case Keys.L
                    OnExcel()
                Case Keys.X
                    OnExit()
                Case Keys.I
                    OnImport()
            End Select

        End If


    End Sub

    ''' <summary>
    ''' Defaults are set after ClearForm so the reset cannot undo them.
    ''' </summary>
    Private Sub OnFrmUccLoad()
        leFirmname.Enabled = True
        ClearForm()
        chkEditEntireClient.Checked = True
        chkEditEntireBranch.Checked = True
        chkEditEntireDt.Checked = True
        chkselectedclient.Checked = True
        cboDtCriteriaType.SelectedIndex = 0

        ' Pushes the main menu's logo and motto panels to the back, then puts focus on the firm
        ' name field.
        frmMenu.PicApexLogo.SendToBack()
        frmMenu.PnlCntrApexlogo.SendToBack()
        frmMenu.lblapexMoto.SendToBack()
        frmMenu.PnlApexMoto.SendToBack()
        leFirmname.Focus()
    End Sub
End Class
