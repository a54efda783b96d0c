' Lets an operator pick a client whose signatures are not all scanned yet, scan that client's
' signature with an imaging control, and register it under the option named CDSL, NSDL or LD. The
' order of use is: pick the record type and account type, Refresh to load the client grid, tick
' one option cell on a row, then Scan Signature. The tick fills form fields (client number, code,
' name, chosen option) that the scan handler reads, so ticking must come first. The scan writes
' the image locally, uploads it with Ftptransfer and calls stored procedures; clicking a row shows
' any stored signature. Option Compare Text makes every string comparison here case-insensitive,
' including the caption and "99" status checks.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Form state lives in module-level fields that are set by the grid tick handler, reset by
''' Clearform, and read by the scan handler.
''' </summary>
Public Class frmScanSignature
    ''' <summary>
    ''' The wait form is shown before InitializeComponent, so it is visible while the designer
    ''' controls are built; the Load handler hides it again.
    ''' </summary>
    Public Sub New()

        ' Passing the form as the second argument ties the wait form to this window; Load passes
        ' Nothing with False to close it.
        WaitForm.Instance("Loading...", Me) = True
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Bare file name of the last scan, with no folder. The upload calls add their own subfolder
    ''' (and a "b" prefix for CDSL) in front of it.
    ''' </summary>
    Dim mcSignFileName As String = ""
    ''' <summary>
    ''' Caption of the grid column that was ticked last ("CDSL", "NSDL" or "LD"); the scan handler
    ''' runs only the block whose name matches.
    ''' </summary>
    Dim mcOptionSelectd As String = ""
    ''' <summary>
    ''' Editor for the first column of the signatory grid; Load fills it with the six holder and
    ''' authorised-signatory categories.
    ''' </summary>
    Dim repolensdlholder As New RepositoryItemComboBox
    ''' <summary>
    ''' Gate read by FormClosing. Load sets it to True and Exit sets it again before Close, so
    ''' closing is refused only until Load has run.
    ''' </summary>
    Dim IsExiting As Boolean
    ''' <summary>
    ''' Cancelling here blocks every close attempt, the window's close box included, while IsExiting
    ''' is False.
    ''' </summary>
    Private Sub frmScanSignature_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsExiting = False Then
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Handles form-wide shortcuts, which arrive here before the focused control because Load turns
    ''' on KeyPreview.
    ''' </summary>
    Private Sub frmScanSignature_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape does not clear at once: Clearform asks for confirmation first.
            If (e.KeyCode = Keys.Escape) Then
                Clearform()
            End If
            If e.Control Then
                If e.KeyCode = Keys.R Then
                    btnRefresh.PerformClick()

                ElseIf e.KeyCode = Keys.X Then
                    btnExit.PerformClick()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Common client number of the ticked row. It is 0 when nothing is ticked, and it is used in
    ''' scanned file names and as a procedure argument.
    ''' </summary>
    Private mnClnumber As Integer = 0
    Private mcClientcode As String = ""
    Private mcClientstatus As String = ""
    Private mcclientname As String = ""
    ''' <summary>
    ''' Set to "I" by Refresh and cleared by Clearform. While it is "I", the signatory grid
    ''' auto-fills references and adds rows on Enter, and the value is sent to sp_scansignature.
    ''' </summary>
    Dim mcUact As String = ""

    ''' <summary>
    ''' Puts the form in its initial state: account-type lookup filled but locked, scan buttons
    ''' disabled, and the grid checkbox values set before any rows are loaded.
    ''' </summary>
    Private Sub frmScanSignature_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim lccombo As String = ""
            Dim lcData As String = ""
            Me.Top = 0
            Me.Left = 0
            ' Setting this here means FormClosing no longer blocks closing once the form has
            ' loaded.
            IsExiting = True
            ' Without KeyPreview the Escape, Ctrl+R and Ctrl+X shortcuts would go to whichever
            ' grid or editor has focus.
            Me.KeyPreview = True
            rdgrptypeofrecord.Enabled = True
            lccombo = " "
            lccombo &= " SELECT TBLACCOUNTTYPE.CACCOUNTDESC AS ""CACCOUNTDESC"", TBLACCOUNTTYPE.NACCOUNTTYPE AS NACCOUNTTYPE "
            lccombo &= " FROM TBLACCOUNTTYPE TBLACCOUNTTYPE "
            lccombo &= " ORDER BY TBLACCOUNTTYPE.NACCOUNTTYPE "
            ' The lookup is filled from the account type table, ordered by type number. Refresh
            ' later uses the selected NACCOUNTTYPE as EditValue to filter clients and choose
            ' visible columns.
            lcData = LD_FillLookUpCombo(leActype, lccombo, gcUserId, gcUserPass, gcDataString(0), Nothing)
            leActype.Enabled = False
            ' The second lookup column holds the numeric type; hiding it leaves only the
            ' description in the dropdown.
            leActype.Properties.Columns(1).Visible = False
            ' The option cells come from SELECTs as 0 or 1, so the checkbox maps checked to 1 and
            ' both unchecked and grayed to 0. The tick handler compares cell values against these
            ' numbers.
            With repCheckSelection
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
            End With

            grViewClient.HideFindPanel()
            ' All action buttons stay disabled until Refresh has loaded a client list;
            ' leActype_Validating enables Refresh once an account type has been left.
            btnRefresh.Enabled = False
            btnResetScanner.Enabled = False
            btnScanSignature.Enabled = False
            btnSelectScanner.Enabled = False
            ' Each item has the same display text and value, so the category column stores the
            ' text itself, e.g. "Second Holder". FocusedColumnChanged compares against these exact
            ' strings.
            repolensdlholder.Items.AddRange(New Object() {New ImageComboBoxItem("First Holder", "First Holder", 0), New ImageComboBoxItem("Second Holder", "Second Holder", 1), New ImageComboBoxItem("Third Holder", "Third Holder", 2), New ImageComboBoxItem("1st Hldr Auth.Sign", "1st Hldr Auth.Sign", 3), New ImageComboBoxItem("2nd Hldr Auth.Sign", "2nd Hldr Auth.Sign", 4), New ImageComboBoxItem("3rd Hldr Auth.Sign", "3rd Hldr Auth.Sign", 5)})
            grViewNSDlAuthSign.Columns(0).ColumnEdit = repolensdlholder
            ' Closes the wait form opened in the constructor once setup has finished, including
            ' when it finished early on an exception, because the Catch comes after this line only
            ' on failure.
            WaitForm.Instance("Loading...", Nothing) = False
            chkScanAuth.Enabled = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Whenever the control reports a scan has finished, the device is stopped and closed.
    ''' </summary>
    Private Sub AxImgScan_ScanDone(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxImgScan.ScanDone
        ' Stopping and then closing releases the device, so the next StartScan has to open it
        ' again.
        Try
            AxImgScan.StopScan()
            AxImgScan.CloseScanner()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Scans the CDSL signature for the ticked client into the local CDSL BO folder. It returns
    ''' True only when a new file was produced and is within the size limit. It returns False when
    ''' the user declines to overwrite, when the file is too large, or when an exception is caught,
    ''' because a function that falls out of a Catch returns its default of False.
    ''' </summary>
    Private Function scanCDSLBOSignature(ByVal inSignatureNumber As Integer) As Boolean
        Try
            ' Example: client number 1234 with signature number 1 gives
            ' ...\Sign\CDSL\BO\b12341.tif. LTrim removes the leading space that Str puts before
            ' positive numbers.
            Dim lcSignFileName As String = gcLocalOutPutFolder + "\Sign\CDSL\BO\b" + CStr(mnClnumber) + LTrim(Str(inSignatureNumber)) + ".tif"
            mcSignFileName = CStr(mnClnumber) + LTrim(Str(inSignatureNumber)) + ".tif"
            AxImgMain.ClearDisplay()
            ImgCl.ClearDisplay()
            ' An existing file is deleted only after the user confirms, because CreateNewFile
            ' scanning needs the target to be absent.
            If System.IO.File.Exists(lcSignFileName) = True Then
                If (XtraMessageBox.Show("Signature already scanned, Overwrite ? ", "ZENSATRO - " + Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
                    Return False
                End If
                Kill(lcSignFileName)
            End If
            ' Scans straight to lcSignFileName with the device setup dialog shown first. The
            ' returned image path is then loaded into the main viewer.
            With AxImgScan
                .ScanTo = ScanLibCtl.ScanToConstants.FileOnly
                .Image = lcSignFileName
                .PageOption = ScanLibCtl.PageOptionConstants.CreateNewFile
                .FileType = ScanLibCtl.FileTypeConstants.BMP_Bitmap
                .StopScanBox = False
                .ShowSetupBeforeScan = True
                .StartScan()
            End With
            ' The viewer is pointed at the scanned file, fitted, and set to page 1 so the operator
            ' sees the result before the size check.
            With AxImgMain
                .Image = AxImgScan.Image
                .Image = lcSignFileName
                .FitTo(1)
                .Page = 1
            End With
            Dim lcfileSize As String = FileSize(lcSignFileName)
            ' Files larger than 14000 bytes are rejected. The file is left on disk, but the
            ' function returns False, so the caller stops before any upload.
            If FileLen(lcSignFileName) > 14000 Then
                XtraMessageBox.Show("File Size cannot Exceed 12KB.File cannot Saved", "ZENSATRO - " + Text)
                ImgCl.ClearDisplay()
                scanCDSLBOSignature = False
                lcSignFileName = ""
                Exit Function
            End If

            Return True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Runs the scan and registration for the ticked client. At most one of the three blocks runs,
    ''' because each needs both its connection flag set to "Y" and mcOptionSelectd equal to its
    ''' name. Every failure shows a message and exits, leaving any steps already done (local file,
    ''' earlier procedure calls, uploads) in place.
    ''' </summary>
    Private Sub btnScanSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScanSignature.Click
        Try
            Dim lcSignFileName As String = ""
            Dim lcdp As String = ""
            Dim lndpid As Int64 = 0
            Dim lctable As String = ""
            Dim lckey As String = ""
            Dim lcnow As String = ""
            Dim lcptitle As String = ""
            Dim lcBOID As String = ""
            Dim newFile As String = ""
            Dim mypath As String = ""
            Dim dtMb As New DataTable
            Dim opt As New TextExportOptions("~")
            ' NSDL path, in this order: build the file name, confirm overwrite, scan as TIFF,
            ' validate the compression, write the signatory CSV, check the size, sp_createclsign,
            ' upload the CSV and the image, then sp_scansignature.
            If gcNsdlconnection = "Y" Then
                If mcOptionSelectd = "NSDL" Then
                    lctable = "Select tblnsdlcldetails.CDPID from tblnsdlcldetails where "
                    lctable += "ncommonclientnumber='" & mnClnumber & "' "
                    dtMb = LD_DataTable(lctable, gcUserId, gcUserPass, gcDataString(0), lckey)
                    ' LD_DataTable reports status through lckey; a value starting with "99" means
                    ' success, and anything else is shown as the error text.
                    If Not lckey.Substring(0, 2) = "99" Then
                        XtraMessageBox.Show(Me, "Error Description : " & lckey.Trim, "ZENSATRO - " + Text)
                        Exit Sub
                    End If
                    If (dtMb.Rows.Count > 0) Then
                        lcBOID = dtMb.Rows(0)("CDPID")
                    End If

                    ' The reference stays 0 unless the authorised-sign box is ticked and a
                    ' signatory row has CSCAN = 1. When several rows are ticked, the loop keeps
                    ' the last one.
                    Dim lnRefrence As Integer = 0
                    If chkScanAuth.Checked Then
                        If grViewNSDlAuthSign.RowCount > 0 Then
                            ' Loops over every row without stopping, so with rows 0 and 2 both
                            ' ticked, the reference comes from row 2.
                            For LNROW As Integer = 0 To grViewNSDlAuthSign.RowCount - 1
                                If grViewNSDlAuthSign.GetRowCellValue(LNROW, "CSCAN") = 1D Then
                                    lnRefrence = Val(grViewNSDlAuthSign.GetRowCellValue(LNROW, "NREFERENCENO"))
                                End If

                            Next
                        End If
                        ' Example: client code "AB12" with reference 2 gives AB12_2.tif. Without
                        ' the authorised-sign option the file is just AB12.tif, so each reference
                        ' gets its own file.
                        lcSignFileName = gcLocalOutPutFolder + "\Sign\NSDL\bo\" & mcClientcode.Trim & "_" & lnRefrence & ".tif"
                        mcSignFileName = mcClientcode.Trim & "_" & lnRefrence & ".tif"
                    Else
                        lcSignFileName = gcLocalOutPutFolder + "\Sign\NSDL\bo\" & mcClientcode.Trim & ".tif"
                        mcSignFileName = mcClientcode.Trim & ".tif"
                    End If
                    AxImgMain.ClearDisplay()
                    ImgCl.ClearDisplay()
                    ' As in the CDSL path, answering No stops the click; Yes deletes the old
                    ' file first.
                    If System.IO.File.Exists(lcSignFileName) = True Then
                        If (XtraMessageBox.Show("Signature already scanned, Overwrite ? ", "ZENSATRO - " + Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
                            Exit Sub
                        End If
                        Kill(lcSignFileName)
                    End If

                    ' Unlike the CDSL and LD paths, this path asks the control for TIFF output.
                    ' The compression checks below depend on that format.
                    With AxImgScan
                        .ScanTo = ScanLibCtl.ScanToConstants.FileOnly
                        .Image = lcSignFileName
                        .PageOption = ScanLibCtl.PageOptionConstants.CreateNewFile
                        .FileType = ScanLibCtl.FileTypeConstants.TIFF
                        .StopScanBox = False
                        .ShowSetupBeforeScan = True
                        .StartScan()
                    End With
                    With AxImgMain
                        .Image = AxImgScan.Image
                        .Image = lcSignFileName
                        .FitTo(1)
                        .Page = 1
                        ' A scan whose compression values differ from the expected ones is cleared
                        ' from the viewer and the scanner is reset through btnResetScanner_Click.
                        ' The handler then stops before anything is written or sent.
                        If .CompressionInfo <> 26 Then
                            XtraMessageBox.Show(Me, "Error Description : Invalid option select for scanning.Select Black and white picture or textimgmain.CompressionInfo ", "ZENSATRO Error")

                            .Image = ""
                            btnResetScanner_Click(sender, e)
                            Exit Sub
                        End If
                        If .CompressionType <> 5 Then
                            XtraMessageBox.Show(Me, "Error Description : Invalid option select for scanning.Select Black and white picture or textimgmain.CompressionInfo", "ZENSATRO Error")

                            .Image = ""
                            btnResetScanner_Click(sender, e)
                            Exit Sub
                        End If

                    End With

                    lcnow = Format(Now, "HHMMSS")


                    ' The CSV is named from the client number, e.g. nsdlauth1234.csv in the local
                    ' output folder. Any old copy is deleted and then rewritten from the signatory
                    ' grid.
                    Dim lcFrom As String = gcLocalOutPutFolder + "\nsdlauth" + CStr(mnClnumber) + ".csv"
                    Dim filenamensdlauth As String = "nsdlauth" + CStr(mnClnumber) + ".csv"
                    Dim lcdetails As String = ""
                    If System.IO.File.Exists(lcFrom) Then
                        Kill(lcFrom)
                    End If
                    Using sw As New StreamWriter(gcLocalOutPutFolder + "\" + filenamensdlauth, False, System.Text.Encoding.Default)
                    ' Rows are written until the first row with a blank category, so a trailing
                    ' blank row (such as the placeholder from Refresh) ends the list. Each line is
                    ' category, reference number, name, reference and signatory ID, separated by
                    ' commas.
                    For lnnsdl As Integer = 0 To grViewNSDlAuthSign.RowCount - 1
                        If grViewNSDlAuthSign.GetRowCellValue(lnnsdl, "CSIGNCATEGORY").ToString.Trim = "" Then
                            Exit For
                        End If
                        lcdetails = ""

                        lcdetails &= grViewNSDlAuthSign.GetRowCellValue(lnnsdl, "CSIGNCATEGORY") + ","
                        lcdetails += grViewNSDlAuthSign.GetRowCellValue(lnnsdl, "NREFERENCENO").ToString + ","
                        lcdetails &= grViewNSDlAuthSign.GetRowCellValue(lnnsdl, "CSIGNATORYNAME") + "," ''name
                        lcdetails &= grViewNSDlAuthSign.GetRowCellValue(lnnsdl, "CREFERENCE") + ","  ''reference
                        lcdetails &= grViewNSDlAuthSign.GetRowCellValue(lnnsdl, "CSIGNATORYID")
                        sw.WriteLine((lcdetails))
                    Next
                    ' A line of four commas is always appended after the rows, even when no row
                    ' was written.
                    sw.WriteLine(",,,,")
                    sw.Close()
                    End Using

                    ' The NSDL limit is 41000 bytes. The CSV has already been written, but nothing
                    ' has been sent to the database or uploaded yet.
                    If FileLen(lcSignFileName) > 41000 Then
                        XtraMessageBox.Show("File Size cannot Execeed 40KB.File cannot Saved", "ZENSATRO - " + Text)
                        ImgCl.ClearDisplay()
                        lcSignFileName = ""
                        Exit Sub
                    End If


                    ' Procedure arguments are passed as ¥-separated strings, and LD_ExecProcedure
                    ' interprets them. The client number is the only value that changes between
                    ' calls.
                    Dim larrdp As New ArrayList
                    With larrdp
                        .Add("oresult¥O¥C¥")
                        .Add("iuact¥I¥C¥I")
                        .Add("incommonclientnumber¥I¥N¥" & CStr(mnClnumber))
                    End With
                    Dim lcreturn As String = ""
                    lcreturn = LD_ExecProcedure("ZENSATRO.sp_createclsign", larrdp, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim lnData() As String = Split(lcreturn, "~")
                    ' Procedure results use the same "99" success prefix. On failure, only the
                    ' part before the first "~" is shown, without its two-character status.
                    If (lcreturn.Substring(0, 2) <> "99") Then
                        XtraMessageBox.Show(lnData(0).Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(lcreturn.Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                    End If
                    larrdp = Nothing
                    larrdp = New ArrayList
                    ' Both uploads must succeed before sp_scansignature is called. The image goes
                    ' under its Sign\NSDL\bo subfolder, relative to the local output folder.
                    If Not Ftptransfer(gcLocalOutPutFolder, filenamensdlauth) Then Exit Sub
                    If Not Ftptransfer(gcLocalOutPutFolder, "Sign\NSDL\bo\" & mcSignFileName) Then Exit Sub
                    With larrdp
                        .Add("oresult¥O¥C¥")
                        .Add("imuact¥I¥C¥" & mcUact)
                        .Add("incommonclientnumber¥I¥N¥" & CStr(mnClnumber))
                        .Add("icclientcode¥I¥C¥" & mcClientcode.Trim)
                        ' The call passes the folder label, the remote output folder, the CSV
                        ' name, the Y/N authorised-sign flag and the chosen reference, so the
                        ' procedure can find the uploaded files.
                        .Add("icsignfolder¥I¥C¥NSDLCLSIGN")
                        .Add("icthedirectory¥I¥C¥" & gcOutputfolder)
                        .Add("icfilename¥I¥C¥" & filenamensdlauth)
                        .Add("icauthsign¥I¥C¥" & IIf(chkScanAuth.Checked = True, "Y", "N"))
                        .Add("inreference¥I¥C¥" & lnRefrence)
                    End With

                    lcreturn = ""
                    ' Second and final NSDL procedure call; it receives the insert flag held in
                    ' mcUact.
                    lcreturn = LD_ExecProcedure("ZENSATRO.sp_scansignature", larrdp, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim lnData1() As String = Split(lcreturn, "~")
                    If (lcreturn.Substring(0, 2) <> "99") Then
                        XtraMessageBox.Show(lnData1(0).Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(lcreturn.Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                        ' On success the uploaded local file is reloaded into the viewer at 50%
                        ' zoom as confirmation.
                        AxImgMain.Image = gcLocalOutPutFolder + "\Sign\NSDL\bo\" & mcSignFileName
                        AxImgMain.Display()
                        AxImgMain.Zoom = 50
                        If (System.IO.File.Exists(mcSignFileName)) Then
                            Kill(mcSignFileName)
                        End If
                    End If
                End If
            End If
            ' CDSL path: look up the DP id, scan through scanCDSLBOSignature, upload, then call
            ' sp_clientcdslsign followed by sp_storecdslclsign.
            If gcCdslconnection = "Y" Then

                If mcOptionSelectd = "CDSL" Then
                    dtMb = Nothing
                    lctable = "Select tblcdslcldetails.NDPID from tblcdslcldetails "
                    lctable += "where ncommonclientnumber='" & mnClnumber & "' "
                    ' When the client has no CDSL detail row, lndpid stays 0 and that value is
                    ' sent to the procedure.
                    dtMb = LD_DataTable(lctable, gcUserId, gcUserPass, gcDataString(0), lckey)
                    If Not lckey.Substring(0, 2) = "99" Then
                        XtraMessageBox.Show(Me, "Error Description : " & lckey.Trim, "ZENSATRO Error")
                        Exit Sub
                    End If

                    If (dtMb.Rows.Count > 0) Then
                        lndpid = dtMb.Rows(0)("nDPID")
                    End If
                    ' The helper sets mcSignFileName without the "b" prefix, which is why the
                    ' upload path below adds "b" back.
                    If Not scanCDSLBOSignature(1) Then Exit Sub
                    ' For client 1234 the upload path becomes Sign\CDSL\BO\b12341.tif, which
                    ' matches the file the helper scanned.
                    If Not Ftptransfer(gcLocalOutPutFolder, "Sign\CDSL\BO\b" & mcSignFileName) Then Exit Sub
                    Dim larrdp As New ArrayList
                    With larrdp
                        .Add("oresult¥O¥C¥")
                        .Add("indpid¥I¥N¥" & CStr(lndpid))
                        .Add("incommonclientnumber¥I¥C¥" & CStr(mnClnumber))
                    End With
                    Dim lcReturn As String = ""
                    ' The CDSL DP id goes to sp_clientcdslsign here, and the LD path calls the
                    ' same procedure with a DP id of 0.
                    lcReturn = LD_ExecProcedure("ZENSATRO.sp_clientcdslsign", larrdp, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim lnData As String() = Split(lcReturn, "~")
                    If (lcReturn.Substring(0, 2) <> "99") Then
                        XtraMessageBox.Show(lnData(0).Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(lcReturn.Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                    End If


                    larrdp = Nothing
                    larrdp = New ArrayList
                    ' The store call names the file prefix "b", the CDSL folder label and one
                    ' signature. These match the b<client><1> naming used by the helper.
                    With larrdp
                        .Add("oresult¥O¥C¥")
                        .Add("incommonclientnumber¥I¥C¥" & CStr(mnClnumber))
                        .Add("icinitchar¥I¥C¥b")
                        .Add("icsignfolder¥I¥C¥CDSLCLSIGN")
                        .Add("innoofsigns¥I¥N¥" & CStr(1))
                    End With
                    lcReturn = ""
                    lcReturn = LD_ExecProcedure("ZENSATRO.sp_storecdslclsign", larrdp, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim lnDsign() As String = Split(lcReturn, "~")
                    If (lcReturn.Substring(0, 2) <> "99") Then
                        XtraMessageBox.Show(lnDsign(0).Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(lcReturn.Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                        AxImgMain.Image = gcLocalOutPutFolder + "\Sign\CDSL\BO\b" & mcSignFileName
                        AxImgMain.Display()
                        If (System.IO.File.Exists(mcSignFileName)) Then
                            Kill(mcSignFileName)
                        End If
                    End If
                End If
            End If

            ' LD path: a BMP file named after the client number is scanned with no size or
            ' compression check, then sp_clientcdslsign, upload, and sp_storeldclsign run in that
            ' order.
            If gcLdconnection = "Y" Then
                If mcOptionSelectd = "LD" Then


                    ' Example: client 1234 gives ...\Sign\LD\1234.bmp, and mcSignFileName is
                    ' 1234.bmp.
                    lcSignFileName = gcLocalOutPutFolder & "\Sign\LD\" & Trim(mnClnumber) & ".bmp"
                    mcSignFileName = Trim(mnClnumber) & ".bmp"
                    AxImgMain.ClearDisplay()
                    ImgCl.ClearDisplay()
                    If System.IO.File.Exists(lcSignFileName) = True Then
                        If (XtraMessageBox.Show("Signature already scanned, Overwrite ? ", "ZENSATRO - " + Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
                            Exit Sub
                        End If
                        Kill(lcSignFileName)
                    End If

                    ' Uses the same scan setup as the CDSL helper: file only, new file, BMP, setup
                    ' dialog first.
                    With AxImgScan
                        .ScanTo = ScanLibCtl.ScanToConstants.FileOnly
                        .Image = lcSignFileName
                        .PageOption = ScanLibCtl.PageOptionConstants.CreateNewFile
                        .FileType = ScanLibCtl.FileTypeConstants.BMP_Bitmap
                        .StopScanBox = False
                        .ShowSetupBeforeScan = True
                        .StartScan()
                    End With

                    With AxImgMain
                        .Image = AxImgScan.Image
                        .Image = lcSignFileName
                        .FitTo(1)
                        .Page = 1

                    End With


                    Dim larrdp As New ArrayList

                    With larrdp
                        .Add("oresult¥O¥C¥")
                        .Add("indpid¥I¥N¥" & CStr(0))
                        .Add("incommonclientnumber¥I¥C¥" & CStr(mnClnumber))
                    End With
                    Dim lcReturn As String = ""

                    ' Here the procedure runs before the upload, so if it fails, the image stays
                    ' only on the local disk.
                    lcReturn = LD_ExecProcedure("ZENSATRO.sp_clientcdslsign", larrdp, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim lnData As String() = Split(lcReturn, "~")
                    If (lcReturn.Substring(0, 2) <> "99") Then
                        XtraMessageBox.Show(lnData(0).Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(lcReturn.Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                    End If
                    ' A failed upload stops the handler after sp_clientcdslsign has already
                    ' succeeded, and sp_storeldclsign is not called.
                    If Not Ftptransfer(gcLocalOutPutFolder, "Sign\LD\" & mcSignFileName) Then Exit Sub
                    larrdp = Nothing
                    larrdp = New ArrayList

                    With larrdp
                        .Add("oresult¥O¥C¥")
                        .Add("incommonclientnumber¥I¥N¥" & CStr(mnClnumber))
                        .Add("icsignfolder¥I¥C¥LDCLSIGN")
                        .Add("innoofsigns¥I¥N¥" & CStr(1))
                    End With
                    lcReturn = ""
                    ' Stores one LD signature under the LD folder label. On success the local file
                    ' is shown in the viewer.
                    lcReturn = LD_ExecProcedure("ZENSATRO.sp_storeldclsign", larrdp, gcUserId, gcUserPass, gcDataString(0), 1)
                    Dim lnDsign() As String = Split(lcReturn, "~")
                    If (lcReturn.Substring(0, 2) <> "99") Then
                        XtraMessageBox.Show(lnDsign(0).Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(lcReturn.Substring(2), "ZENSATRO - " + Text, MessageBoxButtons.OK)
                        AxImgMain.Image = gcLocalOutPutFolder + "\Sign\LD\" & mcSignFileName
                        AxImgMain.Display()
                        If (System.IO.File.Exists(mcSignFileName)) Then
                            Kill(mcSignFileName)
                        End If
                    End If
                End If
            End If
            ' Reached only when the chosen block ran to the end, or when no block matched. Every
            ' failure above exits before this point.
            grViewClient.HideFindPanel()
            btnScanSignature.Enabled = True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Also called directly by the scan handler after a rejected NSDL scan. It resets and closes
    ''' the device and clears both image displays.
    ''' </summary>
    Private Sub btnResetScanner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetScanner.Click
        Try
            AxImgScan.ResetScanner()
            AxImgScan.CloseScanner()
            AxImgMain.ClearDisplay()
            ImgCl.ClearDisplay()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The menu items and the quick-launch button are re-enabled only when the user confirms exit;
    ''' answering No leaves the form open with no other change.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Try
            If (XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                ' Must be set before Close, or FormClosing would cancel the close.
                IsExiting = True

                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuScan.Enabled = True

                End With
                ' Re-enables the launcher button on the quick-launch form before this form closes.
                frmQuickLaunch.btnscansign.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' This button displays clients to be scanned here the client code has to be passed through dataset
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Loads the clients for the chosen account type and record type into the client grid. The
        ' option columns are shown according to the account type, and the scan buttons are enabled
        ' afterwards.
        Try
            Dim lcSQLString As String = ""
            Dim lcHeader As String = ""
            Dim ldataset As DataTable

            ' Without an account type, the lookup is unlocked and focused so the user can choose
            ' one. The scan buttons stay disabled.
            If leActype.EditValue Is Nothing Then

                XtraMessageBox.Show("Accounttype is not selected", "ZENSATRO - " + Text)
                leActype.Enabled = True
                leActype.Focus()
                Exit Sub
            End If
            lcSQLString = ""
            lcSQLString &= " SELECT TBLCLMAST.CCLIENTCODE, "
            lcSQLString &= " TBLCLMAST.CCLIENTNAME ,0 AS CBOTH ,0 AS CCDSL,0 AS CNSDL,TBLCLMAST.NCOMMONCLIENTNUMBER,TBLCLMAST.CCDSLSIGNSCANNED, "
            lcSQLString &= " TBLCLMAST.CNSDLSIGNSCANNED,TBLCLMAST.NACCOUNTTYPE, 0 AS CLD, TBLCLMAST.CLDSIGNSCANNED FROM TBLCLMAST "
            ' A client is listed when any one of its three scanned flags is 'N'. The CBOTH, CCDSL,
            ' CNSDL and CLD columns always start at 0 and act as tick boxes.
            lcSQLString &= " WHERE (CNSDLSIGNSCANNED ='N' OR CCDSLSIGNSCANNED ='N' OR CLDSIGNSCANNED='N' ) "
            lcSQLString &= " AND TBLCLMAST.NACCOUNTTYPE = " & leActype.EditValue & " "
            ' Record-type index 0 selects status 'T'; any other index selects statuses 'A' and
            ' 'V'.
            If rdgrptypeofrecord.SelectedIndex = 0 Then
                lcSQLString &= " AND TBLCLMAST.cclientstatus='T' "
            Else
                lcSQLString &= " AND TBLCLMAST.cclientstatus in ('A','V') "
            End If
            lcSQLString &= "ORDER BY TBLCLMAST.CCLIENTNAME,TBLCLMAST.CCLIENTCODE "
            ldataset = LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcHeader)
            If Not lcHeader.Trim.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcHeader.Substring(2).Trim, "ZENSATRO - " + Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            grConClient.DataSource = ldataset

            SetGridFeatures(grViewClient)
            grViewClient.OptionsBehavior.Editable = True
            ' In SELECT order, columns 2, 3, 4 and 9 are CBOTH, CCDSL, CNSDL and CLD. Examples:
            ' type 1 shows only CLD, type 2 only CCDSL, type 4 only CNSDL, type 3 shows CBOTH,
            ' CCDSL and CLD, and any type not listed shows all four.
            If leActype.EditValue = 1 Then
                grViewClient.Columns(2).Visible = False
                grViewClient.Columns(3).Visible = False
                grViewClient.Columns(4).Visible = False
                grViewClient.Columns(9).Visible = True
            ElseIf leActype.EditValue = 2 Then
                grViewClient.Columns(2).Visible = False
                grViewClient.Columns(3).Visible = True
                grViewClient.Columns(4).Visible = False
                grViewClient.Columns(9).Visible = False
            ElseIf leActype.EditValue = 3 Then
                grViewClient.Columns(2).Visible = True
                grViewClient.Columns(3).Visible = True
                grViewClient.Columns(4).Visible = False
                grViewClient.Columns(9).Visible = True
            ElseIf leActype.EditValue = 4 Then
                grViewClient.Columns(2).Visible = False
                grViewClient.Columns(3).Visible = False
                grViewClient.Columns(4).Visible = True
                grViewClient.Columns(9).Visible = False
            ElseIf leActype.EditValue = 5 Then
                grViewClient.Columns(2).Visible = True
                grViewClient.Columns(3).Visible = False
                grViewClient.Columns(4).Visible = True
                grViewClient.Columns(9).Visible = True
            ElseIf leActype.EditValue = 6 Then
                grViewClient.Columns(2).Visible = True
                grViewClient.Columns(3).Visible = True
                grViewClient.Columns(4).Visible = True
                grViewClient.Columns(9).Visible = False
            Else
                grViewClient.Columns(2).Visible = True
                grViewClient.Columns(3).Visible = True
                grViewClient.Columns(4).Visible = True
                grViewClient.Columns(9).Visible = True
            End If
            ' Entering insert mode here turns on the signatory-grid helpers (reference auto-fill
            ' and Enter adds a row) for every account type.
            mcUact = "I"
            ' For account type 2 the signatory grid is reset to one blank placeholder row selected
            ' from dual. A blank category ends the CSV loop, so this row is never written to the
            ' file.
            If leActype.EditValue = 2 And leActype.EditValue <> 3 Then
                ldataset = Nothing
                lcSQLString = ""
                lcSQLString &= " SELECT ' ' CSIGNCATEGORY, 0 as NREFERENCENO,' ' as CSIGNATORYNAME,"
                lcSQLString &= " ' ' as CREFERENCE, ' ' as CSIGNATORYID,0 as CSCAN from dual "
                ldataset = LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcHeader)
                If Not lcHeader.Trim.Substring(0, 2) = "99" Then
                    XtraMessageBox.Show(lcHeader.Substring(2).Trim, "ZENSATRO - " + Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                grConNSDlAuthSign.DataSource = ldataset.DefaultView
                grViewNSDlAuthSign.OptionsBehavior.Editable = True
            End If
            ' The find panel is shown only once a list is loaded; Load and the scan handler hide
            ' it.
            grViewClient.ShowFindPanel()
            ldataset = Nothing
            btnRefresh.Enabled = True
            btnResetScanner.Enabled = True
            btnScanSignature.Enabled = True
            btnSelectScanner.Enabled = True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' This button selects scanner
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>

    Private Sub btnSelectScanner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectScanner.Click
        ' The current main image path is copied to the scan control before the scanner-selection
        ' dialog opens.
        Try
            AxImgScan.Image = AxImgMain.Image
            AxImgScan.ShowSelectScanner()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Toggles the ticked option cell on the focused row and records which client and option the
    ''' next scan will use. The client fields are cleared first, so only the latest tick counts, and
    ''' unticking leaves nothing selected.
    ''' </summary>
    Private Sub repCheckSelection_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles repCheckSelection.CheckStateChanged
        Try
            mcClientcode = ""
            mnClnumber = 0
            mcclientname = ""
            mcOptionSelectd = ""
            Dim dts As New DataTable
            Dim lcsql As String = ""
            ' ValueChecked is set to 1 in Load, so this test holds on every state change. The
            ' branch taken depends on the focused column's caption.
            If repCheckSelection.ValueChecked = 1 Then
                ' The caption is compared with "CDSL", "NSDL" or "LD". A tick in any other column,
                ' such as CBOTH, leaves the client fields empty.
                mcOptionSelectd = grViewClient.FocusedColumn.Caption
                If mcOptionSelectd = "CDSL" Then
                    ' A cell at 0 becomes 1 and its client is loaded; a cell at 1 becomes 0 and
                    ' the selection is cleared. The authorised-sign option is turned off for CDSL.
                    If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCDSL") = 0 Then
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "CCDSL", 1)
                        mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTCODE").ToString.Trim
                        mnClnumber = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString.Trim)
                        chkScanAuth.Checked = False
                        chkScanAuth.Enabled = False
                    Else
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "CCDSL", 0)
                        mcClientcode = ""
                        mnClnumber = 0
                        mcclientname = ""
                    End If
                ElseIf mcOptionSelectd = "NSDL" Then
                    ' Ticking NSDL also enables the authorised-sign box and loads the client's
                    ' saved signatories into the lower grid.
                    If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CNSDL") = 0 Then
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "CNSDL", 1)
                        mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTCODE").ToString.Trim
                        mnClnumber = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString.Trim)
                        mcclientname = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTNAME").ToString.Trim
                        chkScanAuth.Enabled = True
                        dts = Nothing
                        lcsql = ""
                        lcsql &= " SELECT CSIGNCATEGORY, NREFERENCENO,CSIGNATORYNAME,"
                        lcsql &= " CREFERENCE,CSIGNATORYID,0 as CSCAN FROM TBLNSDLAUTHSIGNDET"
                        ' The client number is appended to the SQL as it is, with no quoting,
                        ' because it is compared as a number.
                        lcsql &= " WHERE TBLNSDLAUTHSIGNDET.NCOMMONCLIENTNUMBER=" & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER")
                        dts = GetDataTable(lcsql)
                        ' When the client has no saved signatories, one default First Holder row
                        ' with reference 1 and the client's name is built instead.
                        If dts.Rows.Count > 0 Then
                            grConNSDlAuthSign.DataSource = dts
                        Else
                            lcsql = ""
                            ' Single quotes in the client name are doubled so the name stays one
                            ' SQL literal; for example, O'Neil becomes O''Neil.
                            lcsql &= " SELECT 'First Holder' as CSIGNCATEGORY, 1 as NREFERENCENO,'" & Convert.ToString(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTNAME")).Replace("'", "''") & "' as CSIGNATORYNAME,"
                            lcsql &= " ' ' as CREFERENCE,' ' as CSIGNATORYID,0 as CSCAN FROM DUAL"
                            dts = GetDataTable(lcsql)
                            grConNSDlAuthSign.DataSource = dts
                        End If
                        grViewNSDlAuthSign.OptionsBehavior.Editable = True
                    Else
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "CNSDL", 0)
                        mcClientcode = ""
                        mnClnumber = 0
                        mcclientname = ""
                        chkScanAuth.Checked = False
                        chkScanAuth.Enabled = False
                    End If
                ElseIf mcOptionSelectd = "LD" Then
                    ' LD ticking follows the CDSL pattern: toggle the CLD cell, load or clear the
                    ' client, and disable the authorised-sign box.
                    If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CLD") = 0 Then
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "CLD", 1)
                        mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTCODE").ToString.Trim
                        mnClnumber = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString.Trim)
                        chkScanAuth.Checked = False
                        chkScanAuth.Enabled = False
                    Else
                        grViewClient.SetRowCellValue(grViewClient.FocusedRowHandle, "CLD", 0)
                        mcClientcode = ""
                        mnClnumber = 0
                    End If
                End If
            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the click itself and sets the chosen option from the focused column's caption, as
    ''' CheckStateChanged does.
    ''' </summary>
    Private Sub repCheckSelection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles repCheckSelection.Click
        Try
            mcOptionSelectd = ""
            If repCheckSelection.ValueChecked = 1 Then
                mcOptionSelectd = grViewClient.FocusedColumn.Caption
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the account-type lookup locks it and enables Refresh. Clearform or
    ''' rdgrptypeofrecord_Validated unlocks it again.
    ''' </summary>
    Private Sub leActype_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leActype.Validating
        btnRefresh.Enabled = True
        leActype.Enabled = False
    End Sub
    ''' <summary>
    ''' Confirms first, then empties the client grid, unlocks the account type, disables the action
    ''' buttons and leaves insert mode. The ticked-client fields and the signatory grid are not
    ''' reset here.
    ''' </summary>
    Private Sub Clearform()
        If (XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then

            grConClient.DataSource = Nothing
            leActype.Enabled = True
            leActype.Focus()
            btnRefresh.Enabled = False
            btnExit.Enabled = True
            btnResetScanner.Enabled = False
            btnScanSignature.Enabled = False
            btnSelectScanner.Enabled = False
            mcUact = ""
        End If
    End Sub
    ''' <summary>
    ''' After the signatory name cell loses focus in insert mode, the reference cell is filled from
    ''' the matching holder name.
    ''' </summary>
    Private Sub grViewNSDlAuthSign_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grViewNSDlAuthSign.FocusedColumnChanged
        Dim lcSql As String = "" : Dim lcHeader As String = "" : Dim ldata1set As DataTable
        Try
            ' These lookups run only after Refresh has set insert mode.
            If mcUact = "I" Then
                If e.PrevFocusedColumn.FieldName = "CSIGNATORYNAME" Then
                    ' Compares with the category text used by the holder editor. First Holder
                    ' takes the client name stored when NSDL was ticked; second and third holders
                    ' are looked up by client number.
                    If grViewNSDlAuthSign.GetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CSIGNATORYNAME") = "First Holder" Then
                        grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CREFERENCE", mcclientname)
                    ElseIf grViewNSDlAuthSign.GetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CSIGNATORYNAME") = "Second Holder" Then
                        ' Only the first row is used. If no row comes back, the reference is left
                        ' unchanged and no message is shown.
                        lcSql = "SELECT TBLNSDLCLSTHOLDER.CSHFIRSTNAME as CSHFIRSTNAME FROM TBLNSDLCLSTHOLDER WHERE NCOMMONCLIENTNUMBER=" & mnClnumber & ""
                        ldata1set = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcHeader)
                        If Not ldata1set Is Nothing Then
                            If ldata1set.Rows.Count > 0 Then
                                ' A blank holder name means that holder does not exist, so the
                                ' signatory name is cleared to stop an invalid entry.
                                If Trim(ldata1set.Rows(0)("CSHFIRSTNAME")) <> "" Then
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CREFERENCE", ldata1set.Rows(0)("CSHFIRSTNAME"))
                                Else
                                    XtraMessageBox.Show("This Client does not have Second  Holder", "ZENSATRO - " + Text)
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CSIGNATORYNAME", "")
                                    Exit Sub
                                End If
                            End If
                        End If
                    ElseIf grViewNSDlAuthSign.GetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CSIGNATORYNAME") = "Third Holder" Then
                        lcSql = "SELECT TBLNSDLCLSTHOLDER.CTHFIRSTNAME as CTHFIRSTNAME FROM TBLNSDLCLSTHOLDER WHERE NCOMMONCLIENTNUMBER=" & mnClnumber & ""
                        ldata1set = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcHeader)
                        If Not ldata1set Is Nothing Then
                            If ldata1set.Rows.Count > 0 Then
                                If Trim(ldata1set.Rows(0)("CTHFIRSTNAME")) <> "" Then
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CREFERENCE", ldata1set.Rows(0)("CTHFIRSTNAME"))
                                Else
                                    XtraMessageBox.Show("This Client does not have Third  Holder", "ZENSATRO - " + Text)
                                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "CSIGNATORYNAME", "")
                                    Exit Sub
                                End If
                            End If

                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' When the form is maximized, the main menu's logo and motto controls are sent behind it. The
    ''' other window states cause no change.
    ''' </summary>
    Private Sub frmScanSignature_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If

    End Sub
    ''' <summary>
    ''' Index 0 records status "T" and any other index "A". Leaving the record-type group also
    ''' unlocks the account type lookup.
    ''' </summary>
    Private Sub rdgrptypeofrecord_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdgrptypeofrecord.Validated
        If rdgrptypeofrecord.SelectedIndex = 0 Then
            mcClientstatus = "T"
        Else
            mcClientstatus = "A"
        End If
        leActype.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the stored signature for the clicked client. The client's scanned flags are read
    ''' first, then the image from one signature table chosen by account type, and any error here is
    ''' not caught.
    ''' </summary>
    Private Sub grViewClient_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grViewClient.RowCellClick
        Dim lcsql As String = "" : Dim lcHeader As String = ""
        ' Every click writes the fetched image to this same file, replacing the previous one
        ' before it is displayed.
        Dim lcFileName As String = gcLocalOutPutFolder & "\image.bmp"
        Dim bytes() As Byte
        If Not AxImgMain Is Nothing Then
            AxImgMain.ClearDisplay()
        End If
        lcsql = ""
        lcsql &= " SELECT TBLCLMAST.CLDSIGNSCANNED, TBLCLMAST.CCDSLSIGNSCANNED,TBLCLMAST.CNSDLSIGNSCANNED "
        lcsql &= " FROM TBLCLMAST"
        lcsql &= " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER=" & grViewClient.GetRowCellValue(e.RowHandle, "NCOMMONCLIENTNUMBER")
        Dim dtquick As DataTable = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcHeader)
        If Not dtquick Is Nothing Then
            If dtquick.Rows.Count > 0 Then
                Dim lnact As Object = leActype.EditValue
                ' The ElseIf order decides the table: types 1, 3, 5 and 7 always try the LD table,
                ' so the CDSL branch is reached only for 2 and 6, and the NSDL branch only for 4.
                ' Example: type 3 with CLDSIGNSCANNED "N" shows nothing.
                If lnact = 1 OrElse lnact = 3 OrElse lnact = 5 OrElse lnact = 7 Then
                    If dtquick.Rows(0)("CLDSIGNSCANNED").ToString.Trim = "Y" Then
                        dtquick = Nothing
                        lcsql = ""
                        lcsql &= " SELECT TBLLDCLSIGNATURE.PSCANNEDIMAGE "
                        lcsql &= " FROM TBLLDCLSIGNATURE"
                        lcsql &= " WHERE TBLLDCLSIGNATURE.NCOMMONCLIENTNUMBER=" & grViewClient.GetRowCellValue(e.RowHandle, "NCOMMONCLIENTNUMBER")
                        dtquick = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcHeader)
                        If dtquick.Rows.Count > 0 Then
                            bytes = CType(dtquick.Rows(0)("PSCANNEDIMAGE"), Byte())
                            ' The blob is written as raw bytes with FileMode.Create, which
                            ' truncates any earlier image before the viewer loads it.
                            Dim outExcelfile As New IO.FileStream(lcFileName, FileMode.Create, FileAccess.Write)
                            outExcelfile.Write(bytes, 0, bytes.Length)
                            outExcelfile.Close()
                            AxImgMain.Image = lcFileName
                            AxImgMain.Display()
                            AxImgMain.Zoom = 50
                        End If
                    End If
                ElseIf lnact = 2 OrElse lnact = 3 OrElse lnact = 6 OrElse lnact = 7 Then
                    If dtquick.Rows(0)("CCDSLSIGNSCANNED").ToString.Trim = "Y" Then
                        dtquick = Nothing
                        lcsql = ""
                        lcsql &= " SELECT TBLCDSLCLSIGNATURE.PSCANNEDIMAGE "
                        lcsql &= " FROM TBLCDSLCLSIGNATURE"
                        lcsql &= " WHERE TBLCDSLCLSIGNATURE.NCOMMONCLIENTNUMBER=" & grViewClient.GetRowCellValue(e.RowHandle, "NCOMMONCLIENTNUMBER")
                        dtquick = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcHeader)
                        If dtquick.Rows.Count > 0 Then
                            bytes = CType(dtquick.Rows(0)("PSCANNEDIMAGE"), Byte())
                            Dim outExcelfile As New IO.FileStream(lcFileName, FileMode.Create, FileAccess.Write)
                            outExcelfile.Write(bytes, 0, bytes.Length)
                            outExcelfile.Close()
                            AxImgMain.Image = lcFileName
                            AxImgMain.Display()
                            AxImgMain.Zoom = 50
                        End If
                    End If
                ElseIf lnact = 4 OrElse lnact = 5 OrElse lnact = 6 OrElse lnact = 7 Then
                    If dtquick.Rows(0)("CNSDLSIGNSCANNED").ToString.Trim = "Y" Then
                        dtquick = Nothing
                        lcsql = ""
                        lcsql &= " SELECT TBLNSDLCLSIGNATURE.PSCANNEDIMAGE "
                        lcsql &= " FROM TBLNSDLCLSIGNATURE"
                        lcsql &= " WHERE TBLNSDLCLSIGNATURE.NCOMMONCLIENTNUMBER=" & grViewClient.GetRowCellValue(e.RowHandle, "NCOMMONCLIENTNUMBER")
                        dtquick = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcHeader)
                        If dtquick.Rows.Count > 0 Then
                            bytes = CType(dtquick.Rows(0)("PSCANNEDIMAGE"), Byte())
                            Dim outExcelfile As New IO.FileStream(lcFileName, FileMode.Create, FileAccess.Write)
                            outExcelfile.Write(bytes, 0, bytes.Length)
                            outExcelfile.Close()
                            AxImgMain.Image = lcFileName
                            AxImgMain.Display()
                            AxImgMain.Zoom = 50
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' In insert mode, Enter in the signatory grid appends a row and numbers its reference from the
    ''' grid's row count after the add.
    ''' </summary>
    Private Sub grViewNSDlAuthSign_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grViewNSDlAuthSign.KeyDown
        Try
            ' A negative focused handle means no data row is focused, so no row is appended.
            If grViewNSDlAuthSign.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            If mcUact = "I" Then
                ' UpdateCurrentRow commits the new row before its reference number is set. The
                ' number follows the row count, so deleted rows can lead to a repeated number.
                If e.KeyData = Keys.Enter Then
                    grViewNSDlAuthSign.AddNewRow()
                    grViewNSDlAuthSign.UpdateCurrentRow()
                    grViewNSDlAuthSign.SetRowCellValue(grViewNSDlAuthSign.FocusedRowHandle, "NREFERENCENO", grViewNSDlAuthSign.RowCount)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
