' Imports a client's signature image, sends it to a remote server and records it in the database,
' all from one button click. Three independent blocks run in turn, gated by glbScanserver, glbScan
' and glbNewScan. If more than one flag is "Y", one click can run more than one block. Each block
' gets the image (from a file dialog or from StartScan), uploads it by SFTP or MoveFile, and runs
' ArrayList batches through ExecuteSQLTransactionNew. It then shows the image and deletes the
' local copy named by sig. State passes through form and global fields such as CltId, sBoNo, sig,
' Pan_File and Sign_File. Option Compare Text makes every "=" string test here case-insensitive,
' so "maker" matches "Maker".
Option Compare Text

Imports System.IO
Imports CCMService.Common
Imports Renci.SshNet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting

Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Failures stop the handler early with Exit Sub after showing a message. Every exception
    ''' inside the Try goes to AppErrorHandler instead of reaching WinForms.
    ''' </summary>
    Private Sub btnImportSign_Click(sender As Object, e As EventArgs) Handles btnImportSign.Click

        Dim waitdlg As New DevExpress.Utils.WaitDialogForm("Saving Profile", "Loading...")
        Try
            Dim PAN_Pic As String = ""
            Dim cmdtext As String = ""
            Dim clientid As Long = 0
            Dim sclientdpid As String = ""
            Dim err As String = ""
            Dim currTime As String = ""
            Dim ScanSign As String = ""
            Dim ddt As New DataTable
            Dim db As New TextExportOptions("|")

            ' Server-scan path, run only for the "Color" signature type. The order is: client
            ' lookup, file choice, size check, first transaction, upload, second transaction,
            ' display.
            If glbScanserver = "Y" Then
                If strSignType = "Color" Then

                    ' A missing folder only triggers a message and does not stop the handler. File
                    ' operations under ServerSig later fail and go to the Catch.
                    If Not Directory.Exists(GBLAppPath & "ServerSig") Then
                        Dim result As DialogResult = XtraMessageBox.Show("Myna Server Sig folder not exists - " & GBLAppPath & "ServerSig")
                    End If
                    cmdtext = "SELECT DPID||'/'||cltid||':'||trim(name)||':NEW HOLDER' FROM MYNACLIENTS "
                    ' Single quotes are doubled so CltId fits inside the quoted SQL literal; for
                    ' example, O'Neil becomes O''Neil.
                    cmdtext = cmdtext & " WHERE CLTID='" & Replace(CStr(CltId), "'", "''") & "'"

                    If clientmode = "Maker" Then
                        ' In Maker mode a random Single from Rnd (0 to under 1) is stored globally
                        ' as text and appended to the query. The whole query text is then passed
                        ' through EncryptSql before ReadData receives it with clientmode.
                        glbClientIDMaker = CStr(Rnd())
                        cmdtext = cmdtext & "" & glbClientIDMaker
                        Logger.WriteLog(LogCategory.Info, "" & cmdtext)
                        cmdtext = CommonCryptoEngine.EncryptSql(cmdtext, "YOUR_SQL_KEY")
                        Logger.WriteLog(LogCategory.Info, "" & cmdtext)
                    End If

                    ddt = ReadData(cmdtext, GBLCon, glbCmdTimeOut, glbDBType(0), err, clientmode)
                    ' ReadData reports its status through err. The first two characters must be
                    ' "OK" to continue. An err shorter than two characters makes Substring throw,
                    ' and the Catch handles it.
                    If err.Substring(0, 2) <> "OK" Then
                        Dim result1 As DialogResult = XtraMessageBox.Show(Me, "Could not move the Scanned Image to the App folder." & err.Trim(), "" & Text)
                        Exit Sub
                    End If
                    ' Only the first row is read. With no rows, sclientdpid keeps its initial
                    ' value.
                    If ddt.Rows.Count > 0 Then sclientdpid = CStr(ddt.Rows(0)(""))

                    Dim ds As Integer = 0

                    ' frmMain.Cmdlg is shared with other code, so its title, filter and default
                    ' name are reset before each use.
                    frmMain.Cmdlg.Title = "Open Pan Photo File"
                    frmMain.Cmdlg.Filter = "Pan Photo Files (*.jpg)|*.jpg|All Files(*.*)|*.*"
                    frmMain.Cmdlg.FileName = "*.jpg"
                    ' The destination path comes from sBoNo alone, not from the file the user
                    ' picks. The same board number always maps to the same ServerSig file.
                    PAN_Pic = GBLAppPath & "ServerSig\" & Trim(sBoNo) & "_sig.jpg"
                    sig = Trim(sBoNo) & "_sig.jpg"
                    If frmMain.Cmdlg.ShowDialog() = DialogResult.OK Then
                        If frmMain.Cmdlg.FileName = "" Then Exit Sub
                        Pan_File = frmMain.Cmdlg.FileName
                        Sign_File = PAN_Pic
                        If sig = "" Then Exit Sub
                        ' The wait dialog is closed before the Yes/No prompt. The existing file is
                        ' deleted only on Yes. On No it stays, but the copy below still overwrites
                        ' its destination.
                        If File.Exists(CStr(Sign_File)) Then
                            waitdlg.Dispose()
                            If XtraMessageBox.Show("Overwrite Scanned File:-", "" & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then Kill(CStr(Sign_File))
                        End If
                        waitdlg.Dispose()
                        ' The third argument True lets File.Copy replace an existing destination
                        ' file instead of throwing IOException.
                        File.Copy(CopySource, ScanFile, True)
                    Else
                        waitdlg.Dispose()
                        Exit Sub
                    End If

                    AxImgMain.Image = Nothing
                    ImgCl.Image = Nothing
                    ' The format yields 12 digits in the order day, month, two-digit year, hour,
                    ' minute, second.
                    currTime = Format(Now, "ddMMyyHHmmss")

                    ' ScanSign and signName both take the focused grid row's cell value, trimmed,
                    ' with ".jpg" appended. They differ only by the GBLAppPath prefix.
                    ScanSign = GBLAppPath & "ServerSig\" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "").ToString().Trim() & ".jpg"
                    Dim signName As String = "ServerSig\" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "").ToString().Trim() & ".jpg"

                    ' False opens the writer in overwrite mode, and Encoding.Default is the system
                    ' ANSI code page. Close flushes and releases the file before the steps that
                    ' follow.
                    Dim sw As New System.IO.StreamWriter(GBLAppPath & "ServerSig\" & signName, False, System.Text.Encoding.Default)
                    Dim errr As String = ""

                    If File.Exists(ScanSign) Then Kill(ScanSign)

                    sw.WriteLine("Client Number")
                    sw.Close()

                    ' FileLen gives bytes. A 41,000-byte file passes, while 41,001 bytes clears
                    ' the image, blanks PAN_Pic and stops.
                    If FileLen(PAN_Pic) > 41000 Then
                        Dim result2 As DialogResult = XtraMessageBox.Show("Invalid File Size", "" & Text)
                        ImgCl.Image = Nothing
                        PAN_Pic = ""
                        Exit Sub
                    End If

                    ' Each batch list starts with "OK", followed by the items for
                    ' ExecuteSQLTransactionNew. The result string starts with a two-character
                    ' status.
                    Dim ar As New ArrayList
                    Dim sResult As String
                    Dim da As String()
                    Dim remotePath, remoteFolder As String
                    Dim da1 As String()
                    With ar
                        .Add("OK")
                        .Add("BEGIN TRANSACTION")
                        .Add("" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "").ToString().Trim())
                    End With
                    sResult = ""
                    sResult = CStr(ExecuteSQLTransactionNew("", ar, GBLCon, glbCmdTimeOut, glbDBType(0), 1))
                    ' On failure, the first "|" segment minus its two-character prefix is shown.
                    ' For example, "XXtimeout|more" displays "timeout".
                    da = Split(sResult, "|", , CompareMethod.Text)
                    If sResult.Substring(0, 2) <> "OK" Then
                        Dim result3 As DialogResult = XtraMessageBox.Show(da(0).Substring(2), "" & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    ' On success, everything after the two-character status is shown, including
                    ' any later "|" segments.
                    Dim result4 As DialogResult = XtraMessageBox.Show(sResult.Substring(2), "" & Text, MessageBoxButtons.OK)

                    ' A fresh list is created so the second batch does not resend the items of the
                    ' first.
                    ar = Nothing
                    ar = New ArrayList

                    Dim sftp As SftpClient
                    ' The host passed to SftpClient is ssrvaddress with its first seven characters
                    ' removed. An address shorter than seven characters makes Substring throw, and
                    ' the Catch handles it.
                    If glbSettings(16) = "" And CDbl(iServerPort) = 22 And ssrvaddress.ToUpper().Contains("") Then
                        Logger.WriteLog(LogCategory.Info, "")
                        sftp = New SftpClient(ssrvaddress.Substring(7), Convert.ToInt32(iServerPort), sftpUser.Trim(), sftpPassword.Trim())
                        sftp.Connect()
                        Logger.WriteLog(LogCategory.Info, "")
                        Logger.WriteLog(LogCategory.Info, "")
                        remotePath = ""
                        remoteFolder = "Color"
                        ' Paths are resolved against the SFTP session's working directory. A
                        ' missing remotePath creates it plus two sub-paths. Otherwise a missing
                        ' "Color" folder creates it plus one sub-path.
                        If Not sftp.Exists(remotePath) Then
                            sftp.CreateDirectory(remotePath)
                            Logger.WriteLog(LogCategory.Info, "")
                            sftp.CreateDirectory(remotePath & "")
                            Logger.WriteLog(LogCategory.Info, "")
                            sftp.CreateDirectory(remotePath & "")
                            Logger.WriteLog(LogCategory.Info, "" & remotePath)
                        ElseIf Not sftp.Exists(remoteFolder) Then
                            sftp.CreateDirectory(remoteFolder)
                            Logger.WriteLog(LogCategory.Info, "" & remoteFolder)
                            sftp.CreateDirectory(remoteFolder & "")
                            Logger.WriteLog(LogCategory.Info, "" & remoteFolder)
                            Logger.WriteLog(LogCategory.Info, "" & remoteFolder)
                        End If
                        Logger.WriteLog(LogCategory.Info, "" & PAN_Pic)
                        Logger.WriteLog(LogCategory.Info, "" & System.IO.Path.GetFileName(PAN_Pic))
                        remotePath = "" & System.IO.Path.GetFileName(PAN_Pic)
                        Logger.WriteLog(LogCategory.Info, "" & remotePath)
                        ' The upload runs only while the session reports connected. The null
                        ' Action(Of ULong) means no progress callback is invoked.
                        If sftp.IsConnected Then
                            Using fs As Stream = File.OpenRead(PAN_Pic)
                                sftp.UploadFile(fs, remotePath, CType(Nothing, Action(Of ULong)))
                            End Using
                        End If
                        ' Dispose closes the SFTP session once the upload finishes.
                        sftp.Dispose()
                    End If

                    ' FileReady is checked against signName under GBLAppPath before MoveFile sends
                    ' PAN_Pic to ssrvaddress on iServerPort. A False from either stops the handler
                    ' before the second transaction is written.
                    If Not FileReady(GBLAppPath, signName) Then Exit Sub
                    If Not MoveFile(PAN_Pic, ssrvaddress, Nothing, Nothing, CInt(iServerPort), "MynaAttachments") Then
                        Dim result5 As DialogResult = MessageBox.Show("")
                        Exit Sub
                    End If

                    ' ds is still 0 here, since nothing in this block changes it after its
                    ' declaration.
                    With ar
                        .Add("OK")
                        .Add("" & sToUser)
                        .Add("" & CltId)
                        .Add("" & sBoNo.Trim())
                        .Add("")
                        .Add("" & sipcategory)
                        .Add("" & signName)
                        .Add("")
                        .Add("" & ds)
                    End With
                    sResult = ""
                    sResult = CStr(ExecuteSQLTransactionNew("", ar, GBLCon, glbCmdTimeOut, glbDBType(0), 1))
                    da1 = Split(sResult, "|", , CompareMethod.Text)
                    If sResult.Substring(0, 2) <> "OK" Then
                        Dim result6 As DialogResult = XtraMessageBox.Show(da1(0).Substring(2), "" & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Dim result7 As DialogResult = XtraMessageBox.Show(sResult.Substring(2), "" & Text, MessageBoxButtons.OK)
                    ' Image.FromFile keeps PAN_Pic open for as long as the Image is displayed, so
                    ' later deletes or overwrites of that path can fail.
                    AxImgMain.Image = Image.FromFile(PAN_Pic)
                    ' sig is a bare file name, so File.Exists and Kill resolve it against the
                    ' process's current directory, not GBLAppPath.
                    If File.Exists(sig) Then Kill(sig)
                End If
            End If

            ' Scanner path: the image comes from StartScan(1) instead of a file dialog. Here the
            ' client lookup yields a numeric clientid.
            If glbScan = "Y" Then
                If strSignType = "" Then
                    If Not Directory.Exists(GBLAppPath & "") Then
                        Dim result As DialogResult = XtraMessageBox.Show("Myna Server Sig folder not exists - " & GBLAppPath & "")
                    End If
                    ddt = Nothing
                    cmdtext = ""
                    cmdtext = cmdtext & "" & Replace(CStr(CltId), "'", "''") & ""

                    If clientmode = "Maker" Then
                        glbClientIDMaker = CStr(Rnd())
                        cmdtext = cmdtext & "" & glbClientIDMaker
                        Logger.WriteLog(LogCategory.Info, "" & cmdtext)
                        cmdtext = CommonCryptoEngine.EncryptSql(cmdtext, "YOUR_SQL_KEY")
                        Logger.WriteLog(LogCategory.Info, "" & cmdtext)
                    End If

                    ddt = ReadData(cmdtext, GBLCon, glbCmdTimeOut, glbDBType(0), err, clientmode)
                    If err.Substring(0, 2) <> "OK" Then
                        Dim result1 As DialogResult = XtraMessageBox.Show(Me, "Could not move the Scanned Image to the App folder." & err.Trim(), "")
                        Exit Sub
                    End If
                    ' CLng throws on a value that cannot convert to Long, and the Catch handles
                    ' it. With no rows, clientid stays 0.
                    If ddt.Rows.Count > 0 Then clientid = CLng(ddt.Rows(0)(""))

                    waitdlg.Dispose()
                    ' The wait dialog is closed before scanning starts. A False from StartScan
                    ' ends the handler quietly.
                    If Not StartScan(1) Then Exit Sub

                    PAN_Pic = GBLAppPath & "" & sig

                    Dim remotePath As String
                    Dim ar As ArrayList
                    Dim sResult As String
                    Dim da, da1 As String()
                    Dim sftp As SftpClient
                    ' The And group only applies when the port is 22. When none of the three tests
                    ' matches, the Else branch uses MoveFile with trimmed paths instead of SFTP.
                    If glbSettings(16) = "" Or glbSettings(16) = "" Or (glbSettings(16) = "" And CDbl(iServerPort) = 22 And ssrvaddress.ToUpper().Contains("")) Then
                        Logger.WriteLog(LogCategory.Info, "")
                        sftp = New SftpClient(ssrvaddress.Substring(7), Convert.ToInt32(iServerPort), sftpUser.Trim(), sftpPassword.Trim())
                        sftp.Connect()
                        Logger.WriteLog(LogCategory.Info, "")
                        Logger.WriteLog(LogCategory.Info, "")
                        remotePath = ""
                        ' Only a missing remotePath triggers directory creation here. Unlike the
                        ' Color block, there is no second-level folder check.
                        If Not sftp.Exists(remotePath) Then
                            sftp.CreateDirectory(remotePath)
                            sftp.CreateDirectory(remotePath & "")
                            sftp.CreateDirectory(remotePath & "")
                        End If
                        Logger.WriteLog(LogCategory.Info, "" & remotePath)
                        Logger.WriteLog(LogCategory.Info, "" & PAN_Pic)
                        Logger.WriteLog(LogCategory.Info, "" & System.IO.Path.GetFileName(PAN_Pic))
                        remotePath = "" & System.IO.Path.GetFileName(PAN_Pic)
                        Logger.WriteLog(LogCategory.Info, "" & remotePath)
                        If sftp.IsConnected Then
                            Using fs As Stream = File.OpenRead(PAN_Pic)
                                sftp.UploadFile(fs, remotePath, CType(Nothing, Action(Of ULong)))
                            End Using
                        End If
                        sftp.Dispose()
                    Else
                        If Not MoveFile(PAN_Pic.Trim(), ssrvaddress.Trim(), Nothing, Nothing, CInt(iServerPort), "") Then
                            Dim result2 As DialogResult = MessageBox.Show("")
                            Exit Sub
                        End If
                    End If

                    ar = New ArrayList
                    With ar
                        .Add("OK")
                        .Add("" & clientid)
                        .Add("" & CltId)
                        ' When the holder-change box is ticked, NewHolderId and one more item are
                        ' appended to both batches. Unticked, the batches carry only the base
                        ' items.
                        If chkboholderchange.Checked Then
                            .Add("" & NewHolderId)
                            .Add("")
                        End If
                    End With
                    Logger.WriteLog(LogCategory.Info, "")
                    Logger.WriteLog(LogCategory.Info, "" & clientid)
                    Logger.WriteLog(LogCategory.Info, "" & CltId)
                    Logger.WriteLog(LogCategory.Info, "" & chkboholderchange.Checked)
                    Logger.WriteLog(LogCategory.Info, "" & NewHolderId)
                    Logger.WriteLog(LogCategory.Info, "")
                    sResult = ""
                    ' The first batch must succeed before the second is built. A failure stops the
                    ' handler, and the second batch is not sent.
                    sResult = CStr(ExecuteSQLTransactionNew("", ar, GBLCon, glbCmdTimeOut, glbDBType(0), 1))
                    da = Split(sResult, "|", , CompareMethod.Text)
                    If sResult.Substring(0, 2) <> "OK" Then
                        XtraMessageBox.Show(da(0).Substring(2), "" & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Logger.WriteLog(LogCategory.Info, "" & sResult)

                    ar = Nothing
                    ar = New ArrayList
                    With ar
                        .Add("OK")
                        .Add("" & CltId)
                        .Add("")
                        .Add("")
                        ' "" & 1 turns the number into the text "1", because ArrayList items here
                        ' are passed as strings.
                        .Add("" & 1)
                        If chkboholderchange.Checked Then
                            .Add("" & NewHolderId)
                            .Add("")
                        End If
                    End With
                    Logger.WriteLog(LogCategory.Info, "")
                    Logger.WriteLog(LogCategory.Info, "" & CltId)
                    Logger.WriteLog(LogCategory.Info, "")
                    Logger.WriteLog(LogCategory.Info, "")
                    Logger.WriteLog(LogCategory.Info, "")
                    Logger.WriteLog(LogCategory.Info, "" & NewHolderId)
                    Logger.WriteLog(LogCategory.Info, "")
                    sResult = ""
                    sResult = CStr(ExecuteSQLTransactionNew("", ar, GBLCon, glbCmdTimeOut, glbDBType(0), 1))
                    Logger.WriteLog(LogCategory.Info, "" & sResult)
                    da1 = Split(sResult, "|", , CompareMethod.Text)
                    If sResult.Substring(0, 2) <> "OK" Then
                        Dim result3 As DialogResult = XtraMessageBox.Show(da1(0).Substring(2), "" & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Dim result4 As DialogResult = XtraMessageBox.Show(sResult.Substring(2), "" & Text, MessageBoxButtons.OK)
                    AxImgMain.Image = Image.FromFile(PAN_Pic)
                    If File.Exists(sig) Then Kill(sig)
                End If
            End If

            ' Dialog path without a scanner or SFTP. The first transaction runs before MoveFile,
            ' so a failed move leaves that batch already written.
            If glbNewScan = "Y" Then
                If strSignType = "" Then
                    If Not Directory.Exists(GBLAppPath & "") Then XtraMessageBox.Show("Myna Server Sig folder not exists - " & GBLAppPath & "")

                    frmMain.Cmdlg.Title = "Open Pan Photo File"
                    frmMain.Cmdlg.Filter = "Pan Photo Files (*.jpg)|*.jpg|All Files(*.*)|*.*"
                    frmMain.Cmdlg.FileName = "*.jpg"
                    ' The target name comes from CltId rather than sBoNo, so the same client
                    ' always maps to the same local path.
                    PAN_Pic = GBLAppPath & "" & Trim(CStr(CltId)) & ""
                    sig = Trim(CStr(CltId)) & ""
                    If frmMain.Cmdlg.ShowDialog() = DialogResult.OK Then
                        If frmMain.Cmdlg.FileName = "" Then Exit Sub
                        Pan_File = frmMain.Cmdlg.FileName
                        Sign_File = PAN_Pic
                        If sig = "" Then Exit Sub
                        If File.Exists(CStr(Sign_File)) Then
                            waitdlg.Dispose()
                            ' On Yes the existing file is truncated to zero length, not deleted.
                            ' File.CreateText opens it for writing and Dispose closes it at once.
                            If XtraMessageBox.Show("Overwrite Scanned File:-", "" & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then File.CreateText(PAN_Pic).Dispose()
                        End If
                        waitdlg.Dispose()
                        ' As in the Color block, the copy runs whether the prompt was answered Yes
                        ' or No.
                        File.Copy(CopySource, ScanFile, True)
                    Else
                        waitdlg.Dispose()
                        Exit Sub
                    End If

                    AxImgMain.Image = Nothing
                    ImgCl.Image = Nothing

                    Dim ar As New ArrayList
                    Dim sResult As String
                    Dim da, da1 As String()
                    With ar
                        .Add("OK")
                        ' "" & 0 sends the text "0" as the first item after the "OK" marker.
                        .Add("" & 0)
                        .Add("" & CltId)
                    End With
                    Logger.WriteLog(LogCategory.Info, "")
                    Logger.WriteLog(LogCategory.Info, "")
                    Logger.WriteLog(LogCategory.Info, "" & CltId)
                    sResult = CStr(ExecuteSQLTransactionNew("", ar, GBLCon, glbCmdTimeOut, glbDBType(0), 1))
                    Logger.WriteLog(LogCategory.Info, "" & sResult)
                    da = Split(sResult, "|", , CompareMethod.Text)
                    If sResult.Substring(0, 2) <> "OK" Then
                        Dim result As DialogResult = XtraMessageBox.Show(da(0).Substring(2), "" & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Dim result1 As DialogResult = XtraMessageBox.Show(sResult.Substring(2), "" & Text, MessageBoxButtons.OK)
                    ' MoveFile receives PAN_Pic untrimmed here, while the scanner block passes
                    ' trimmed paths.
                    If Not MoveFile(PAN_Pic, ssrvaddress, Nothing, Nothing, CInt(iServerPort), "") Then
                        Dim result2 As DialogResult = MessageBox.Show("")
                        Exit Sub
                    End If

                    ar = Nothing
                    ar = New ArrayList
                    With ar
                        .Add("OK")
                        .Add("" & CltId)
                        .Add("")
                        .Add("" & 1)
                    End With
                    Logger.WriteLog(LogCategory.Info, "")
                    Logger.WriteLog(LogCategory.Info, "" & CltId)
                    Logger.WriteLog(LogCategory.Info, "")
                    Logger.WriteLog(LogCategory.Info, "")
                    sResult = ""
                    sResult = CStr(ExecuteSQLTransactionNew("", ar, GBLCon, glbCmdTimeOut, glbDBType(0), 1))
                    Logger.WriteLog(LogCategory.Info, "" & sResult)
                    da1 = Split(sResult, "|", , CompareMethod.Text)
                    If sResult.Substring(0, 2) <> "OK" Then
                        XtraMessageBox.Show(da1(0).Substring(2), "" & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    ' After the second batch succeeds, its message is shown and the image is
                    ' loaded from PAN_Pic, which stays locked while displayed.
                    Dim result3 As DialogResult = XtraMessageBox.Show(sResult.Substring(2), "" & Text, MessageBoxButtons.OK)
                    AxImgMain.Image = Image.FromFile(PAN_Pic)
                    If File.Exists(sig) Then Kill(sig)
                End If
            End If

            ' These steps run only when no block exited early. An early Exit Sub leaves the find
            ' panel and btnScanSignature as they were.
            grViewClient.HideFindPanel()
            btnScanSignature.Enabled = True

            ' A final Dispose covers the case where none of the flagged blocks ran and the wait
            ' dialog is still open.
            waitdlg.Dispose()

        Catch ex As Exception
            ' AppErrorHandler receives the exception together with this form. The wait dialog is
            ' not disposed on this path.
            AppErrorHandler(ex, Me)
        End Try

    End Sub

End Class
