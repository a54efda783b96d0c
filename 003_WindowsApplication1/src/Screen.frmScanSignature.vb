' Runs the scan step of the signature form: it drives a scanner control, saves the image locally,
' copies files out and registers them on the server through XmlApi calls. ScanDataType chooses one
' of three flows, and each flow also needs its own access flag set to "A". ECC scans a client
' signature TIFF and writes a comma-separated control file from the signer grid. EDC reserves a
' scan number and marks the EDC scan. FRM scans a bitmap form. Every server reply starts with a
' two-character status, where "00" means success and any other code shows the message and ends the
' handler. Option Compare Text makes comparisons such as ScanDataType = "ECC" case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting

Partial Public Class frmScanSignature
    Inherits XtraForm

    ''' <summary>
    ''' Because ScanDataType is compared with three distinct values, at most one of the ECC, EDC and
    ''' FRM blocks runs per click. Path values are passed from step to step through form-level state
    ''' such as Trans_No, ClientNo, Outsrcpath and ldAppPath.
    ''' </summary>
    Private Sub btnScanSignature_Click(sender As Object, e As EventArgs) Handles btnScanSignature.Click

        Try
            Dim Realpath As String = ""
            Dim ScanWth As String = ""
            Dim OutsrcNo As Long = 0
            Dim ScanSvr As String = ""
            Dim ErrMsg As String = ""
            Dim ScanDate As String = ""
            Dim Orifile As String = ""
            Dim dtScantable As New DataTable
            Dim rtf As New TextExportOptions(vbTab)
            ' The ECC flow needs both AccessType "A" and ScanDataType "ECC".
            If AccessType = "A" Then
                If ScanDataType = "ECC" Then
                    ScanWth = "INSERT INTO ScanMainTable (TrxNo,Trxdate,ClientNo,Doccode,Outsrcno)"
                    ScanWth = ScanWth & " VALUES (" & Trans_No & ")"
                    ' For the "AP" data source, a random subcode is appended and the statement is
                    ' encrypted before it is sent. It is logged both before and after encryption.
                    If ccddsn = "AP" Then
                        TrxSubcode = Rnd()
                        ScanWth = ScanWth & ",'" & TrxSubcode
                        Logger.WriteLog(CType(5, LogCategory), "   AsyncversionApp-" & ScanWth)
                        ScanWth = CommonCryptoEngine.EncryptSql(ScanWth, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(CType(5, LogCategory), "   AsyncversionApp-" & ScanWth)
                    End If
                    ' ExecTrans_ScanNo returns the reserved row and fills ErrMsg, whose first two
                    ' characters are the status code. ErrMsg must hold at least two characters for
                    ' the check below.
                    dtScantable = ExecTrans_ScanNo(ScanWth, username, password, Sqldatabase(0), ErrMsg, ccddsn)
                    If ErrMsg.Substring(0, 2) <> "00" Then
                        Dim result As DialogResult = XtraMessageBox.Show(Me, "儲存時發生錯誤1....." & ErrMsg.Trim, "提示" & Me.Text)
                        Exit Sub
                    End If
                    ' ScanSvr takes Oriseqno from the first returned row and stays empty if no row
                    ' comes back.
                    If dtScantable.Rows.Count > 0 Then ScanSvr = dtScantable.Rows(0)("Oriseqno")
                    ' y ends as the Seq of the last grid row whose NSData1 is 1, or 0 when none is
                    ' flagged. For example, flagged rows with Seq 2 and 3 give y = 3, and the file
                    ' becomes "C1_3.tif" for client "C1".
                    Dim y As Integer = 0
                    If chkScanAuth.Checked = True Then
                        If grViewNSDlAuthSign.RowCount > 0 Then
                            For X As Integer = 0 To grViewNSDlAuthSign.RowCount - 1
                                If grViewNSDlAuthSign.GetRowCellValue(X, "NSData1") = 1D Then
                                    y = CInt(Val(grViewNSDlAuthSign.GetRowCellValue(X, "Seq")))
                                End If
                            Next
                        End If
                        ' Realpath is the full local path the scanner writes to. Outsrcpath is
                        ' only the file name, which is later joined to Out\ for upload and to
                        ' Scan\ for display.
                        Realpath = ldAppPath & "Scan\" & ClientNo.Trim & "_" & y & ".tif"
                        Outsrcpath = ClientNo.Trim & "_" & y & ".tif"
                    Else
                        Realpath = ldAppPath & "Scan\" & ClientNo.Trim & ".tif"
                        Outsrcpath = ClientNo.Trim & ".tif"
                    End If
                    ' Both viewers are cleared before the old file may be deleted, so neither one
                    ' still shows it.
                    AxImgMain.ClearDisplay()
                    ImgCl.ClearDisplay()
                    ' When an image already exists for this number, the user must confirm deletion
                    ' before a rescan. Answering No ends the handler.
                    If System.IO.File.Exists(Realpath) Then
                        Dim result As DialogResult = XtraMessageBox.Show("此編號已掃瞄資料,是否刪除後改掃!", "提示" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If result = DialogResult.Yes Then
                            Kill(Realpath)
                        Else
                            Exit Sub
                        End If
                    End If
                    ' The scan goes straight to a new TIFF file at Realpath, and the scanner setup
                    ' dialog is shown first.
                    With AxImgScan
                        .ScanTo = ScanLibCtl.ScanToConstants.FileOnly
                        .Image = Realpath
                        .PageOption = ScanLibCtl.PageOptionConstants.CreateNewFile
                        .FileType = ScanLibCtl.FileTypeConstants.TIFF
                        .StopScanBox = False
                        .ShowSetupBeforeScan = True
                        .StartScan()
                    End With
                    ' The saved file is reloaded into the main viewer so its compression
                    ' properties can be checked.
                    With AxImgMain
                        .Image = AxImgScan.Image
                        .Image = Realpath
                        .FitTo(1)
                        .Page = 1
                        ' Any value other than 26 is rejected as a double-page scan, as the
                        ' message says. The image is cleared, ScanSignatureRetry is called with
                        ' the same sender and arguments, and this run exits.
                        If .CompressionInfo <> 26 Then
                            XtraMessageBox.Show(Me, "請勿選擇雙頁掃" & vbCr & "Please don't choose double pages scan.", "提示")
                            .Image = ""
                            ScanSignatureRetry(sender, e)
                            Exit Sub
                        Else
                            If .CompressionType <> 5 Then 'TIFF Group 4 Compression
                                Dim result As DialogResult = XtraMessageBox.Show(Me, "您所選的掃描機不支援TIFF Group 4，請立刻修改掃描器設定。" & vbCr & "Your scanner isn't support TIFF Group 4,please modify the scanner setting!.", "提示")
                                .Image = ""
                                ScanSignatureRetry(sender, e)
                                Exit Sub
                            End If
                        End If
                    End With
                    ScanDate = Format(Now, "YYYY-MM-DD HH:MM:SS")
                    ' Orifile sits in the application root, while the control file Decfile is
                    ' written under Ctl\. Both names are built from the ClientNo of the focused
                    ' client row.
                    Orifile = ldAppPath & "SIG" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "ClientNo").ToString.Trim & ".mdv"
                    Dim Decfile As String = "SIG" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "ClientNo").ToString.Trim & ".mdv"
                    ' Append is False, so an existing control file is overwritten. The text is
                    ' written in the system default encoding.
                    Using sw As New System.IO.StreamWriter(ldAppPath & "Ctl\" & Decfile, False, System.Text.Encoding.Default)
                    Dim scon As String = ""
                    If System.IO.File.Exists(Orifile) Then
                        Kill(Orifile)
                    End If
                    ' Each signer row becomes one line of the form
                    ' CusNo,Seq,IDCardNo,CusBirthday,CusPhone. The loop stops at the first row
                    ' whose CusNo is blank.
                    For x As Integer = 0 To grViewNSDlAuthSign.RowCount - 1
                        If grViewNSDlAuthSign.GetRowCellValue(x, "CusNo").ToString.Trim = "" Then
                            Exit For
                        End If
                        scon = ""
                        scon = scon & grViewNSDlAuthSign.GetRowCellValue(x, "CusNo") + ","
                        scon = scon & grViewNSDlAuthSign.GetRowCellValue(x, "Seq").ToString & ","
                        scon = scon & grViewNSDlAuthSign.GetRowCellValue(x, "IDCardNo") + ","
                        scon = scon & grViewNSDlAuthSign.GetRowCellValue(x, "CusBirthday") + ","
                        scon = scon & grViewNSDlAuthSign.GetRowCellValue(x, "CusPhone")
                        sw.WriteLine(scon)
                    Next
                    ' A fixed line of nines marks the end of the signer list.
                    sw.WriteLine("9999999999")
                    End Using

                    ' Unless LdPre(16) is "Y", a scan larger than 41000 bytes is rejected and the
                    ' user must scan again.
                    If LdPre(16) <> "Y" Then
                        If FileLen(Realpath) > 41000 Then
                            Dim result As DialogResult = XtraMessageBox.Show("客戶掃描資料不應大於1回，請重新掃描。", "提示" & Me.Text)
                            ImgCl.ClearDisplay()
                            Realpath = ""
                            Exit Sub
                        End If
                    End If
                    ' The first server call registers the scan for the focused client.
                    Dim ArrayConn As New ArrayList
                    With ArrayConn
                        .Add("uid=")
                        .Add("logid=")
                        .Add("Clientid=" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "ClientNo").ToString.Trim)
                    End With
                    Dim Strsql As String = ""
                    Strsql = XmlApi("ScanMainTable", ArrayConn, username, password, Sqldatabase(0), 1)
                    ' Replies are split on tabs. On failure, the first field without its status
                    ' code is shown, so "01Bad\tmore" displays "Bad". On success, everything after
                    ' the code is shown.
                    Dim errtrx() As String = Split(Strsql, vbTab)
                    If Strsql.Substring(0, 2) <> "00" Then
                        Dim result As DialogResult = XtraMessageBox.Show(errtrx(0).Substring(2), "提示" & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim result As DialogResult = XtraMessageBox.Show(Strsql.Substring(2), "提示" & Me.Text, MessageBoxButtons.OK)
                    End If
                    ArrayConn = Nothing
                    ArrayConn = New ArrayList
                    ' The control file is copied out first, then the image under Out\. If either
                    ' copy fails, the handler stops before scanno_query runs.
                    If Not copyout_file(ldAppPath, Decfile) Then Exit Sub
                    If Not copyout_file(ldAppPath, "Out\" & Outsrcpath) Then
                        Exit Sub
                    End If
                    ' docflag is "A" when authorised-signer mode is checked and "M" otherwise.
                    ' CSignum passes the Seq chosen above, or 0.
                    With ArrayConn
                        .Add("uid=")
                        .Add("logid=" & LoginId)
                        .Add("Clientid=" & Trans_No)
                        .Add("pwd=" & ClientNo.Trim)
                        .Add("Remark=")
                        .Add("tmpdate=" & TmpDate)
                        .Add("ctlfile=" & Decfile)
                        .Add("docflag=" & IIf(chkScanAuth.Checked = True, "A", "M"))
                        .Add("CSignum=" & y)
                    End With
                    Strsql = ""
                    Strsql = XmlApi("scanno_query", ArrayConn, username, password, Sqldatabase(0), 1)
                    Dim errT() As String = Split(Strsql, vbTab)
                    If Strsql.Substring(0, 2) <> "00" Then
                        Dim result As DialogResult = XtraMessageBox.Show(errT(0).Substring(2), "提示" & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim result As DialogResult = XtraMessageBox.Show(Strsql.Substring(2), "提示" & Me.Text, MessageBoxButtons.OK)
                    End If
                    ' The uploaded image is shown from the Scan\ folder at 50% zoom.
                    AxImgMain.Image = ldAppPath & "Scan\" & Outsrcpath
                    AxImgMain.Display()
                    AxImgMain.Zoom = 50
                    ' Outsrcpath is a bare file name, so this check and the delete resolve it
                    ' against the current working directory, not ldAppPath.
                    If System.IO.File.Exists(Outsrcpath) Then
                        Kill(Outsrcpath)
                    End If
                End If
            End If

            ' The EDC flow needs EdcAccessType "A" and ScanDataType "EDC". It does not scan. It
            ' reserves a number and pushes existing files.
            If EdcAccessType = "A" Then
                If ScanDataType = "EDC" Then
                    dtScantable = Nothing
                    ScanWth = "INSERT INTO ScanMainTable (TrxNo,Trxdate,ClientNo,Doccode,Outsrcno)"
                    ScanWth = ScanWth & " VALUES (" & Trans_No & ")"
                    If ccddsn = "AP" Then
                        TrxSubcode = Rnd()
                        ScanWth = ScanWth & ",'" & TrxSubcode
                        Logger.WriteLog(CType(5, LogCategory), "   AsyncversionApp-" & ScanWth)
                        ScanWth = CommonCryptoEngine.EncryptSql(ScanWth, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(CType(5, LogCategory), "   AsyncversionApp-" & ScanWth)
                    End If
                    dtScantable = ExecTrans_ScanNo(ScanWth, username, password, Sqldatabase(0), ErrMsg, ccddsn)
                    If ErrMsg.Substring(0, 2) <> "00" Then
                        Dim result As DialogResult = XtraMessageBox.Show(Me, "儲存時發生錯誤1....." & ErrMsg.Trim, "提示")
                        Exit Sub
                    End If
                    ' OutsrcNo comes from the first returned row and stays 0 when no row is
                    ' returned.
                    If dtScantable.Rows.Count > 0 Then OutsrcNo = dtScantable.Rows(0)("Outsrcno")
                    ' Outsrcpath is not set in this flow, so the file copied from Edc\ is whatever
                    ' name the form already holds.
                    If Not CopyOut10(1) Then Exit Sub
                    If Not copyout_file(ldAppPath, "Edc\" & Outsrcpath) Then Exit Sub
                    Dim ArrayConn As New ArrayList
                    With ArrayConn
                        .Add("uid=")
                        .Add("Outsrcno=" & OutsrcNo)
                        .Add("TrxNo=" & Trans_No)
                    End With
                    Dim Strsql As String = ""
                    ' The reserved OutsrcNo and the transaction number are sent to
                    ' copyedc10_query. It uses the same status handling as the other calls.
                    Strsql = XmlApi("copyedc10_query", ArrayConn, username, password, Sqldatabase(0), 1)
                    Dim errtrx() As String = Split(Strsql, vbTab)
                    If Strsql.Substring(0, 2) <> "00" Then
                        Dim result As DialogResult = XtraMessageBox.Show(errtrx(0).Substring(2), "提示" & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim result As DialogResult = XtraMessageBox.Show(Strsql.Substring(2), "提示" & Me.Text, MessageBoxButtons.OK)
                    End If
                    ArrayConn = Nothing
                    ArrayConn = New ArrayList
                    With ArrayConn
                        .Add("uid=")
                        .Add("TrxNo=" & Trans_No)
                        .Add("DocType=E")
                        .Add("Remark=")
                        .Add("Flag=" & 1)
                    End With
                    Strsql = ""
                    ' Once the copy succeeds, the transaction is marked with DocType E and Flag 1.
                    Strsql = XmlApi("edc_scan_update", ArrayConn, username, password, Sqldatabase(0), 1)
                    Dim errT() As String = Split(Strsql, vbTab)
                    If Strsql.Substring(0, 2) <> "00" Then
                        XtraMessageBox.Show(errT(0).Substring(2), "提示" & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(Strsql.Substring(2), "提示" & Me.Text, MessageBoxButtons.OK)
                    End If

                    ' The result is displayed from EdcScan\.
                    AxImgMain.Image = ldAppPath & "EdcScan\" & Outsrcpath
                    AxImgMain.Display()

                    If System.IO.File.Exists(Outsrcpath) Then
                        Kill(Outsrcpath)
                    End If
                End If
            End If
            ' The FRM flow needs FrmAccessType "A" and ScanDataType "FRM". The file is named by
            ' the transaction number, so Trans_No 123 gives Form\123.bmp.
            If FrmAccessType = "A" Then
                If ScanDataType = "FRM" Then
                    Realpath = ldAppPath & "Form\" & Trim(CStr(Trans_No)) & ".bmp"
                    Outsrcpath = Trim(CStr(Trans_No)) & ".bmp"
                    AxImgMain.ClearDisplay()
                    ImgCl.ClearDisplay()
                    ' This uses the same confirm-before-overwrite rule as the ECC flow.
                    If System.IO.File.Exists(Realpath) Then
                        Dim result As DialogResult = XtraMessageBox.Show("此編號已掃瞄資料,是否刪除後改掃!", "提示" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If result = DialogResult.Yes Then
                            Kill(Realpath)
                        Else
                            Exit Sub
                        End If
                    End If
                    ' Forms are scanned as bitmaps. No page-count or compression check follows,
                    ' unlike the TIFF path.
                    With AxImgScan
                        .ScanTo = ScanLibCtl.ScanToConstants.FileOnly
                        .Image = Realpath
                        .PageOption = ScanLibCtl.PageOptionConstants.CreateNewFile
                        .FileType = ScanLibCtl.FileTypeConstants.BMP_Bitmap
                        .StopScanBox = False
                        .ShowSetupBeforeScan = True
                        .StartScan()
                    End With
                    With AxImgMain
                        .Image = AxImgScan.Image
                        .Image = Realpath
                        .FitTo(1)
                        .Page = 1
                    End With
                    ' copyedc10_query is called here with Outsrcno fixed at 0.
                    Dim ArrayConn As New ArrayList
                    With ArrayConn
                        .Add("uid=")
                        .Add("Outsrcno=" & 0)
                        .Add("TrxNo=" & Trans_No)
                    End With
                    Dim Strsql As String = XmlApi("copyedc10_query", ArrayConn, username, password, Sqldatabase(0), 1)
                    Dim errtrx() As String = Split(Strsql, vbTab)
                    If Strsql.Substring(0, 2) <> "00" Then
                        Dim result As DialogResult = XtraMessageBox.Show(errtrx(0).Substring(2), "提示" & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim result As DialogResult = XtraMessageBox.Show(Strsql.Substring(2), "提示" & Me.Text, MessageBoxButtons.OK)
                    End If
                    ' In this flow the file is copied out only after the server reply, whereas EDC
                    ' copies before calling the server.
                    If Not copyout_file(ldAppPath, "FormOut\" & Outsrcpath) Then Exit Sub
                    ArrayConn = Nothing
                    ArrayConn = New ArrayList
                    With ArrayConn
                        .Add("uid=")
                        .Add("Clientid=" & Trans_No)
                        .Add("DocType=F")
                        .Add("Flag=" & 1)
                    End With
                    Strsql = ""
                    ' The form scan is marked with DocType F and Flag 1, keyed by Clientid set to
                    ' the transaction number.
                    Strsql = XmlApi("form_scan_update", ArrayConn, username, password, Sqldatabase(0), 1)
                    Dim errT() As String = Split(Strsql, vbTab)
                    If Strsql.Substring(0, 2) <> "00" Then
                        Dim result As DialogResult = XtraMessageBox.Show(errT(0).Substring(2), "提示" & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim result As DialogResult = XtraMessageBox.Show(Strsql.Substring(2), "提示" & Me.Text, MessageBoxButtons.OK)
                    End If
                    AxImgMain.Image = ldAppPath & "Form\" & Outsrcpath
                    AxImgMain.Display()
                    ' As in the other flows, the bare Outsrcpath name is resolved against the
                    ' working directory.
                    If System.IO.File.Exists(Outsrcpath) Then
                        Kill(Outsrcpath)
                    End If
                End If
            End If
            ' This is reached only when no Exit Sub fired, including the case where no flow
            ' matched. Early exits leave the find panel and button state unchanged.
            grViewClient.HideFindPanel()
            btnScanSignature.Enabled = True
        Catch ex As Exception
            ' Any exception thrown in the three flows, including a status string shorter than two
            ' characters, is passed to LdExceptionRun with this form.
            LdExceptionRun(ex, Me)
        End Try
    End Sub
End Class
