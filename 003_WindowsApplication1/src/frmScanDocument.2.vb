' Runs a document-scanning screen with case-insensitive string comparisons, as set by Option
' Compare Text. An account type chosen in leActype loads its clients into grViewClient, and the
' SCAN column is ticked for clients that already have a row in TBLCMCLDOCIMAGES. Start Scan,
' Continue and Reset drive AxImgScan, which writes a multipage TIFF named after the client code
' under gcLocalOutPutFolder\DOCUMENT; AxImgMain and AxImgThumbnail1 then display it. Save zips
' that TIFF, sends it by FTP and calls ZENSATRO.SP_SCANDOCUMENT with the mode held in mcuact;
' Delete and Reset call the same procedure with mode D. The fields mcClientcode, mnComClnumber,
' mcuact, mbcont and mSourceFile carry the chosen client and the scan state from one handler to
' the next.
Option Compare Text
Imports CCMService.Entity
Imports System.IO
Imports System.IO.Compression
Imports DevExpress.XtraEditors
''' <summary>
''' Lists the clients of an account type and scans each ticked client's pages into &lt;code&gt;.tif
''' under the local DOCUMENT folder. On save, the file is zipped, sent by FTP and registered through
''' ZENSATRO.SP_SCANDOCUMENT. mcuact carries the mode passed to that procedure.
''' </summary>
Public Class frmScanDocument

    ''' <summary>
    ''' Path shown again after a save in mode I. scanDocument copies it from mTargetFile or
    ''' mSourceFile, and when it is empty Save builds a path from the client code and mndocid.
    ''' </summary>
    Private mcSignFileName As String = ""
    ''' <summary>
    ''' Full path of the client's TIFF under DOCUMENT, set by Start Scan.
    ''' </summary>
    Private mcFilename As String = ""
    Private mcOptionSelectd As String = ""
    Public mcClientcode As String = ""
    Public mnComClnumber As Integer = 0
    ''' <summary>
    ''' Set to True by either rotate button once an image is loaded.
    ''' </summary>
    Public mRotate As Boolean = False
    ''' <summary>
    ''' FormClosing cancels every close request until btnExit sets this after the user confirms.
    ''' </summary>
    Private IsExiting As Boolean
    ''' <summary>
    ''' False means the next scan creates a new file. True, set only by btnCont, makes the scanner
    ''' append pages to mSourceFile.
    ''' </summary>
    Private mbcont As Boolean
    ''' <summary>
    ''' Incremented by Start Scan and then set back to 1 by scanDocument for a fresh scan. Save
    ''' appends it to the client code when it needs a fallback file name.
    ''' </summary>
    Private mndocid As Integer
    ''' <summary>
    ''' Counts the matching TIFF files found when a client is clicked. btnCont reloads it from the
    ''' thumbnail count in mode U and then adds one.
    ''' </summary>
    Private mnPagecount As Integer
    ''' <summary>
    ''' TIFF path the scanner writes to. In mode U, btnCont replaces it with the file loaded in the
    ''' thumbnail control.
    ''' </summary>
    Private mSourceFile As String
    ''' <summary>
    ''' Assigned only in mode U, where it equals mSourceFile.
    ''' </summary>
    Private mTargetFile As String
    ''' <summary>
    ''' Mode sent as iuact: "I" after Start Scan, "U" after Edit, "R" after a save or delete.
    ''' </summary>
    Private mcuact As String = ""
    ''' <summary>
    ''' Page number of the thumbnail last clicked.
    ''' </summary>
    Private mnthumbnumber As Integer
    ''' <summary>
    ''' While True, the grid's CellValueChanging and ShowingEditor handlers return at once.
    ''' </summary>
    Private mbattach As Boolean
    ''' <summary>
    ''' Check editor for the SCAN column. Load maps checked to 1 and unchecked or null to 0, so
    ''' cells compare directly with 1 and 0.
    ''' </summary>
    Private Repchkedit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Public Sub New()

        ' Shows the wait form before the designer builds the controls. Load hides it again once
        ' setup finishes.
        WaitForm.Instance("Loading...", Me) = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Cancels every close, including the window's close box, unless btnExit has set IsExiting.
    ''' This routes closing through btnExit, which re-enables the menu entries.
    ''' </summary>
    Private Sub frmScanDocument_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Not IsExiting Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmScanDocument_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Ctrl+R, Ctrl+X and Ctrl+S act through the buttons, so a disabled button ignores its
            ' shortcut.
            If e.Control Then
                If e.KeyCode() = Keys.R Then
                    btnRefresh.PerformClick()
                ElseIf e.KeyCode() = Keys.X Then
                    btnExit.PerformClick()
                ElseIf e.KeyCode() = Keys.S Then
                    btnSave.PerformClick()
                End If

            ElseIf e.KeyCode() = Keys.Escape Then
                ' Escape clears both image views and reloads the grid after confirmation.
                If XtraMessageBox.Show("Clear Form Details", Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    AxImgMain.ClearDisplay()
                    AxImgThumbnail1.Image = Nothing
                    ' Refresh starts disabled, and PerformClick does nothing on a disabled button,
                    ' so it is enabled first.
                    btnRefresh.Enabled = True
                    btnRefresh.PerformClick()

                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmScanDocument_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = 0
            Me.Left = 0
            Dim lcselquery As String = ""
            Dim lcstring As String = ""
            lcselquery = " "
            ' Query for the account-type lookup: description and number, ordered by number.
            lcselquery += " SELECT TBLACCOUNTTYPE.CACCOUNTDESC AS ""CACCOUNTDESC"", TBLACCOUNTTYPE.NACCOUNTTYPE AS NACCOUNTTYPE "
            lcselquery += " FROM TBLACCOUNTTYPE TBLACCOUNTTYPE "
            lcselquery += " ORDER BY TBLACCOUNTTYPE.NACCOUNTTYPE "
            lcstring = LD_FillLookUpCombo(leActype, lcselquery, gcUserId, gcUserPass, gcDataString(0), Nothing)
            ' Hides the lookup's second column.
            leActype.Properties.Columns(1).Visible = False
            With repCheckSelection
                ' Decimal values, so ticked cells hold 1 and unticked cells 0, and a null cell
                ' shows as unticked.
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = 0D
                .ValueGrayed = 0D
            End With
            Dim rcheckedit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
            ' Holds the same object as Repchkedit, so these settings reach the editor that Refresh
            ' attaches to SCAN. Setting the variable to Nothing drops only this alias.
            rcheckedit = Repchkedit
            rcheckedit.ValueChecked = 1D
            rcheckedit.ValueUnchecked = 0D
            rcheckedit.ValueGrayed = 0D
            rcheckedit.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            rcheckedit.NullText = 0D
            rcheckedit.ValueGrayed = 0D
            rcheckedit = Nothing
            IsExiting = False
            grViewClient.OptionsFind.AllowFindPanel = True
            ' Refresh stays off until leActype is validated. Edit and Delete stay off until a
            ' scanned client's code or name is clicked.
            btnRefresh.Enabled = False
            btnEdit.Enabled = False
            btndelete.Enabled = False
            WaitForm.Instance("Loading...", Nothing) = False
            leActype.Focus()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub btnRotateleft_Click(sender As Object, e As EventArgs) Handles btnRotateleft.Click
        ' Rotation is ignored while AxImgMain has no image file.
        If AxImgMain.Image <> "" Then
            mRotate = True
            AxImgMain.RotateLeft()
        End If
    End Sub
    Private Sub btnRotateRight_Click(sender As Object, e As EventArgs) Handles btnRotateRight.Click
        If AxImgMain.Image <> "" Then
            mRotate = True
            AxImgMain.RotateRight()
        End If
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Try
            If XtraMessageBox.Show("Do You Want To Exit", Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                ' Turns the menu and quick-launch entries back on before closing.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuScandoc.Enabled = True
                End With
                frmQuickLaunch.Btnscandoc.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click

        Dim lcselQuery As String = ""
        Dim lcErrStr As String = ""
        Dim ldaLocal As DataTable
        Dim lnRow As Long = 0
        Dim lnFindResult As Integer = 0
        ' No account type chosen: the grid is left as it is.
        If leActype.EditValue Is Nothing Then
            XtraMessageBox.Show("Accounttype is not selected", "ZENSATRO - " & Text)
            leActype.Focus()
            Return
        End If

        Try


            ' SCAN and ATTACH start as constant 0 columns. The account-type value is joined
            ' straight into the WHERE text.
            lcselQuery += " SELECT TBLCLMAST.CCLIENTCODE, "
            lcselQuery += " TBLCLMAST.CCLIENTNAME ,0 AS SCAN,TBLCLMAST.NCOMMONCLIENTNUMBER,0 as ATTACH "
            lcselQuery += " FROM TBLCLMAST "
            lcselQuery += " WHERE TBLCLMAST.NACCOUNTTYPE = " & leActype.EditValue & " "
            lcselQuery += " ORDER BY TBLCLMAST.CCLIENTNAME,TBLCLMAST.CCLIENTCODE "

            ldaLocal = LD_DataTable(lcselQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If ldaLocal IsNot Nothing Then
                ' On an empty or failed result the message is shown and the earlier grid contents
                ' stay bound.
                If ldaLocal.Rows.Count > 0 Then
                    grConClient.DataSource = ldaLocal
                    grViewClient.Columns("SCAN").Visible = True
                    grViewClient.Columns("SCAN").ColumnEdit = Repchkedit
                    grViewClient.Columns("ATTACH").Visible = False
                    SetGridFeatures(grViewClient)
                Else
                    XtraMessageBox.Show("No Data Found", "ZENSATRO - Scan Document", MessageBoxButtons.OK)
                    Exit Sub
                End If
            Else
                XtraMessageBox.Show("No Data Found", "ZENSATRO - Scan Document", MessageBoxButtons.OK)
                Exit Sub

            End If
            ldaLocal = Nothing
            ' Ticks SCAN for each client that has any image row. LocateByValue gives the first row
            ' handle whose value matches, or a negative value when no row matches. Column 3 is
            ' NCOMMONCLIENTNUMBER in the query's column order. Repeated rows for one client only
            ' tick the same cell again.
            ldaLocal = LD_DataTable("SELECT TBLCMCLDOCIMAGES.NCOMMONCLIENTNUMBER FROM TBLCMCLDOCIMAGES ", gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If ldaLocal IsNot Nothing Then
                If ldaLocal.Rows.Count > 0 Then
                    For lnRow = 0 To ldaLocal.Rows.Count - 1
                        lnFindResult = grViewClient.LocateByValue(grViewClient.Columns(3).FieldName, ldaLocal.Rows(lnRow)("NCOMMONCLIENTNUMBER"))
                        If lnFindResult >= 0 Then
                            grViewClient.SetRowCellValue(lnFindResult, "SCAN", 1)
                        End If
                    Next
                End If

            End If
            ' Lets SCAN be ticked. Clicking the code or name column turns editing off again.
            grViewClient.OptionsBehavior.Editable = True
            ldaLocal = Nothing
            btnRefresh.Enabled = True
            grViewClient.ShowFindPanel()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            Dim obar As Archive
            Dim lcRetVal As String
            Dim larrResult As ArrayList
            Dim SearchFolder As List(Of String)

            Dim lcSearchstring As String
            Dim lcTargetZipfile As String = ""

            obar = New Archive
            Dim lnarchiveCount As Long = 0
            ' Acts only on a focused row whose SCAN is 1. A cell that cannot convert to a number
            ' raises an exception, which CatchOperations handles.
            If CDbl(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "SCAN").ToString.Trim) <> 1 Then Exit Sub
            If AxImgMain.Image = Nothing And AxImgThumbnail1.Image = "" Then
                XtraMessageBox.Show("Nothing to save", "ZENSATRO - Scan Document")
                Exit Sub
            End If

            ' For client code " C001 " this gives ...\DOCUMENT\C001.tif and ...\DOCUMENT\C001.zip.
            ' The procedure receives only the bare name C001.zip.
            lcSearchstring = gcLocalOutPutFolder & "\DOCUMENT\" & Trim(mcClientcode) & ".tif"
            Dim lczipfile As String = String.Format("{0}\DOCUMENT\{1}.zip", gcLocalOutPutFolder, Trim(mcClientcode))
            lcTargetZipfile = Trim(mcClientcode) & ".zip"
            ' Writes AxImgMain's current image to the client's TIFF path, the file archived next.
            AxImgMain.SaveAs(gcLocalOutPutFolder & "\DOCUMENT\" & Trim(mcClientcode) & ".tif")
            SearchFolder = New List(Of String)
            SearchFolder.Add(lcSearchstring)
            obar.AddToArchive(lczipfile, SearchFolder, Archive.ArchiveAction.Add, Archive.OverWrite.IfNewer, CompressionLevel.Optimal)
            ' The port comes from Val, so a non-numeric setting gives 0. On failure the procedure
            ' is never called, so no record is written for an unsent zip.
            If Not Ftp_Transfer(lczipfile, gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "DOCUMENT") Then
                MessageBox.Show("Unable to transfer file through ftp.")
                Exit Sub
            End If
            ' Each entry packs four ¥-separated fields: a name, O or I, C or N, and the value. The
            ' output entry oresult has an empty value.
            larrResult = New ArrayList
            With larrResult
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mcuact)
                .Add("incommonclientnumber¥I¥N¥" & mnComClnumber)
                .Add("icclientcode¥I¥C¥" & Trim(mcClientcode))
                .Add("icdocfolder¥I¥C¥DOCUMENT")
                .Add("indocumentid¥I¥C¥" & 0) 'First Time it is zero
                .Add("icfilename¥I¥C¥" & lcTargetZipfile)
                .Add("icthedirectory¥I¥C¥" & gcOutputfolder)
            End With
            lcRetVal = LD_ExecProcedure("ZENSATRO.SP_SCANDOCUMENT", larrResult, gcUserId, gcUserPass, gcDataString(0), 1)
            ' Success is a result starting with "99". Otherwise everything after the first two
            ' characters is shown, and the display is left unchanged.
            If lcRetVal.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show((lcRetVal.Substring(2)), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If mcuact = "I" Then
                ' An unset mcSignFileName (Nothing) also compares equal to "" in VB. The fallback
                ' then joins code and id, so C001 with id 1 gives DOCUMENT\C0011.tif.
                If mcSignFileName = "" Then
                    mcSignFileName = gcLocalOutPutFolder & "\DOCUMENT\" & Trim(mcClientcode) & mndocid.ToString & ".tif"
                End If
                If File.Exists(mcSignFileName) Then
                    AxImgMain.Image = mcSignFileName
                    AxImgThumbnail1.Image = mcSignFileName
                End If
                AxImgMain.Display()
                AxImgThumbnail1.DisplayThumbs()
            Else
                ' Loads each matching TIFF in DOCUMENT and its subfolders into the thumbnail
                ' control in turn, so the last one listed stays shown.
                Dim di As New System.IO.DirectoryInfo(gcLocalOutPutFolder & "\DOCUMENT\")
                Dim diar1 As System.IO.FileInfo() = di.GetFiles(Trim(mcClientcode) & ".TIF", System.IO.SearchOption.AllDirectories)
                Dim dra As System.IO.FileInfo

                For Each dra In diar1
                    AxImgThumbnail1.Image = dra.FullName
                Next
            End If
            ' Mode R, with Start Scan and Reset disabled after a save.
            mcuact = "R"
            btnStartScan.Enabled = False
            btnReset.Enabled = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub btnStartScan_Click(sender As Object, e As EventArgs) Handles btnStartScan.Click
        Try


            If CDbl(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "SCAN").ToString.Trim) <> 1 Then Exit Sub

            ' Option Strict is off, so the client number text converts implicitly to Integer.
            mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTCODE").ToString
            mnComClnumber = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString
            ' A new scan: mbcont False makes scanDocument create a fresh file rather than append.
            mcuact = "I"
            mbcont = False
            mndocid += 1
            ' Any local TIFF for this client is deleted without asking, and mcFilename points at
            ' that path either way.
            If Not File.Exists(gcLocalOutPutFolder & "\DOCUMENT\" & Trim(mcClientcode) & ".tif") Then
                mcFilename = gcLocalOutPutFolder & "\DOCUMENT\" & Trim(mcClientcode) & ".tif"
            Else
                Kill(gcLocalOutPutFolder & "\DOCUMENT\" & Trim(mcClientcode) & ".tif")
                mcFilename = gcLocalOutPutFolder & "\DOCUMENT\" & Trim(mcClientcode) & ".tif"
            End If

            If Not mbcont Then
                AxImgMain.ClearDisplay()
            End If

            If File.Exists(mcFilename) Then
                If MsgBox("Document already scan do you want to Overwrite ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                Else
                    Kill(mcFilename)
                End If
            End If
            ' Start Scan and Reset are disabled while scanning, before control passes to
            ' scanDocument.
            grViewClient.HideFindPanel()
            btnStartScan.Enabled = False
            btnReset.Enabled = False
            scanDocument()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub scanDocument()
        Try

            Dim i As Integer

            ' mcClientcode is emptied when a grid column other than SCAN changes, so this stops a
            ' scan with no client chosen.
            If mcClientcode.Trim = "" Then
                XtraMessageBox.Show("Select Client", "Scan Document")
                Exit Sub
            End If

            ' A fresh scan restarts the id at 1 and unloads the main image. A continued scan keeps
            ' both.
            If Not mbcont Then
                mndocid = 1
                AxImgMain.Image = ""
            End If

            i = 100
            If Not mbcont Then
                If Not File.Exists(gcLocalOutPutFolder & "\DOCUMENT\" & Trim(mcClientcode) & ".tif") Then
                    File.Delete(gcLocalOutPutFolder & "\DOCUMENT\" & Trim(mcClientcode) & ".tif")
                End If
                ' Fresh scans always target DOCUMENT\<code>.tif.
                mSourceFile = gcLocalOutPutFolder & "\DOCUMENT\" & Trim(mcClientcode) & ".tif"
            Else
                ' Continue before any scan has set a source file does nothing.
                If mSourceFile Is Nothing Then
                    Exit Sub
                End If
            End If
            With AxImgScan
                'Set the scan settings
                .StopScanBox = False
                ' Up to 100 pages per run, written straight to the TIFF. CreateNewFile starts
                ' over, while AppendPages adds to mSourceFile for Continue. The setup dialog
                ' appears before every run.
                .PageCount = 100
                .ScanTo = ScanLibCtl.ScanToConstants.FileOnly
                .Image = mSourceFile
                If Not mbcont Then
                    .PageOption = ScanLibCtl.PageOptionConstants.CreateNewFile
                Else
                    .PageOption = ScanLibCtl.PageOptionConstants.AppendPages
                End If
                .FileType = ScanLibCtl.FileTypeConstants.TIFF
                .MultiPage = True
                .StopScanBox = False
                .ShowSetupBeforeScan = True
                .StartScan()
            End With

            AxImgMain.FitTo(1)

            ' The scan is dropped without a message when the scanner wrote no file.
            If Not File.Exists(mSourceFile) Then
                Exit Sub
            End If
            AxImgMain.Image = mSourceFile
            AxImgThumbnail1.Image = AxImgMain.Image
            ' Shows the last page, so pages just appended by Continue are visible.
            AxImgMain.Page = AxImgMain.PageCount          '''' - last page rather first page
            AxImgMain.Display()
            AxImgScan.StopScan()
            ' In mode U the scanned file itself becomes the save target. Otherwise the display
            ' path after saving follows mTargetFile.
            If mcuact = "U" Then
                mTargetFile = mSourceFile
                mcSignFileName = mSourceFile
            Else
                mcSignFileName = mTargetFile
            End If
            If Dir(mSourceFile) = "" Then
                XtraMessageBox.Show("Could not scan the file, Please check", "ZENSATRO -  Scan Document ")
                Exit Sub
            End If
            Dim lcDocDir As String = gcLocalOutPutFolder & "\DOCUMENT"
            ' Creates the DOCUMENT folder when Dir reports it missing.
            If Dir(lcDocDir, FileAttribute.Directory) = "" Then
                MkDir(lcDocDir)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub



    Private Sub AxImgThumbnail1_ClickEvent(sender As Object, e As AxThumbnailLibCtl._DImgThumbnailEvents_ClickEvent) Handles AxImgThumbnail1.ClickEvent
        ' A thumbNumber of 0 is ignored. Otherwise that page of the thumbnail's file is shown, so
        ' the third thumb shows page 3.
        If e.thumbNumber = 0 Then
            Exit Sub
        End If
        With AxImgMain
            .Image = AxImgThumbnail1.Image
            .Page = e.thumbNumber
            mnthumbnumber = e.thumbNumber
            .Display()
        End With
    End Sub


    Private Sub grViewClient_CellValueChanging(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grViewClient.CellValueChanging
        Dim lnfocusedrow As Integer = 0
        Try
            ' Negative row handles are skipped, as are all changes while mbattach is set.
            If mbattach Or grViewClient.FocusedRowHandle < 0 Then Exit Sub
            lnfocusedrow = grViewClient.FocusedRowHandle
            ' Cleared on every change, and filled again only when the changing column is SCAN. A
            ' change to another column therefore leaves no client selected.
            mcClientcode = ""
            mnComClnumber = 0
            If e.Column.FieldName = "SCAN" Then
                mcClientcode = grViewClient.GetRowCellValue(lnfocusedrow, "CCLIENTCODE").ToString
                mnComClnumber = grViewClient.GetRowCellValue(lnfocusedrow, "NCOMMONCLIENTNUMBER").ToString
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grViewClient_Click(sender As Object, e As EventArgs) Handles grViewClient.Click
        Try
            Dim obar As Archive
            Dim lnarchiveCount As Long = 0
            Dim lcselStr As String = ""
            Dim lcErrStr As String = ""

            Dim ldaLocal As System.Data.DataTable
            Dim lcSearchstring As String
            Dim lcTargetZipfile As String = ""
            Dim ldrDocument As DataRow
            obar = New Archive
            ' Clicking code or name loads the stored document. Clicking any other column only
            ' makes the grid editable again.
            If (grViewClient.FocusedColumn.FieldName = "CCLIENTCODE") Or (grViewClient.FocusedColumn.FieldName = "CCLIENTNAME") Then
                AxImgMain.ClearDisplay()
                AxImgThumbnail1.Image = Nothing
                AxImgThumbnail1.Refresh()

                ' Locked so the click that loads the images cannot also toggle SCAN.
                grViewClient.OptionsBehavior.Editable = False

                ' Unscanned client: Edit, Delete and Save are disabled, and the views stay empty.
                If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "SCAN") = 0 Then
                    btnEdit.Enabled = False
                    btndelete.Enabled = False
                    btnSave.Enabled = False
                    Exit Sub
                Else
                    btnEdit.Enabled = True
                    btndelete.Enabled = True
                    btnSave.Enabled = True
                    ' Columns 3 and 0 are the client number and the client code.
                    Dim linclientno As Integer = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, grViewClient.Columns(3)).ToString)
                    Dim lncClientcode As String = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, grViewClient.Columns(0)).ToString.Trim
                    mndocid = 1
                    lcTargetZipfile = gcOutputfolder & "\DOCUMENT\" & Trim(lncClientcode) & ".zip"
                    lcSearchstring = Trim(lncClientcode) & ".zip"
                    ' Reads the stored zip from the row with NTRANNUMBER 1 only.
                    lcselStr = "SELECT TBLCMCLDOCIMAGES.PSCANNEDDOCUMENT as  PSCANNEDDOCUMENT FROM TBLCMCLDOCIMAGES "
                    lcselStr += " WHERE TBLCMCLDOCIMAGES.NCOMMONCLIENTNUMBER = " & linclientno & " "
                    lcselStr += " AND TBLCMCLDOCIMAGES.NTRANNUMBER = 1 "
                    ldaLocal = LD_DataTable(lcselStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                    If ldaLocal IsNot Nothing Then
                        If ldaLocal.Rows.Count > 0 Then
                            ' The blob is written as <code>.zip directly under
                            ' gcLocalOutPutFolder, outside DOCUMENT, and then unzipped into
                            ' DOCUMENT. The Finally closes the stream even when the cast to Byte()
                            ' fails.
                            Dim fs As New FileStream(gcLocalOutPutFolder & "\" & lcSearchstring, FileMode.Create, FileAccess.ReadWrite)
                            Try
                                Dim pdfdata() As Byte = CType(ldaLocal.Rows(0)("PSCANNEDDOCUMENT"), Byte())
                                fs.Write(pdfdata, 0, pdfdata.Length)
                                pdfdata = Nothing
                            Finally
                                fs.Close()
                            End Try
                            fs = Nothing
                            ldrDocument = Nothing
                        Else
                            XtraMessageBox.Show("Document is not been saved in Database", "ZENSATRO:Scan Document")
                            Exit Sub
                        End If
                    Else
                        ' A Nothing table shows the error text LD_DataTable returned.
                        XtraMessageBox.Show(lcErrStr, "ZENSATRO:Scan Document")
                        Exit Sub
                    End If
                    obar.UnZipToDirectory(gcLocalOutPutFolder & "\" & lcSearchstring, gcLocalOutPutFolder & "\DOCUMENT\", Archive.OverWrite.IfNewer)
                    Dim di As New System.IO.DirectoryInfo(gcLocalOutPutFolder & "\DOCUMENT\")
                    ' Every TIFF named after the client code is loaded, one after
                    ' another, into the thumbnail control, so the control ends on the last file
                    ' listed.
                    Dim diar1 As System.IO.FileInfo() = di.GetFiles(lncClientcode & ".TIF", System.IO.SearchOption.AllDirectories)
                    Dim dra As System.IO.FileInfo
                    ' Counts files, not pages: a single C001.tif gives 1 however many pages it
                    ' holds.
                    mnPagecount = 0
                    For Each dra In diar1
                        mnPagecount += 1
                        AxImgThumbnail1.Image = dra.FullName
                    Next
                    ' DisplayThumbs runs only when some file was loaded.
                    If AxImgThumbnail1.Image <> "" Then
                        AxImgThumbnail1.DisplayThumbs()
                    End If
                End If
                ' The main view stays empty until a thumbnail is clicked.
                AxImgMain.ClearDisplay()
            Else
                grViewClient.OptionsBehavior.Editable = True
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub

    Private Sub frmScanDocument_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When maximised, the menu form's logo and motto panels are sent behind. The other window
        ' states change nothing.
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

    Private Sub btnSelectScanner_Click(sender As Object, e As EventArgs) Handles btnSelectScanner.Click
        Try
            ' The scanner control gets the main image's path before the scanner selection dialog
            ' opens.
            AxImgScan.Image = AxImgMain.Image
            AxImgScan.ShowSelectScanner()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub btnCont_Click(sender As Object, e As EventArgs) Handles btnCont.Click
        mbcont = True
        ' After Edit, pages are appended to the file shown in the thumbnail control, and counting
        ' resumes from its thumbnail count.
        If mcuact = "U" Then
            mnPagecount = AxImgThumbnail1.ThumbCount
            mSourceFile = AxImgThumbnail1.Image
        End If
        mnPagecount += 1
        ' Shows the current main image's file in the thumbnails before scanning more pages into
        ' it.
        AxImgThumbnail1.Image = AxImgMain.Image
        scanDocument()
    End Sub

    Private Sub AxImgThumbnail1_DblClick(sender As Object, e As AxThumbnailLibCtl._DImgThumbnailEvents_DblClickEvent) Handles AxImgThumbnail1.DblClick
        ' Opens the viewer on the main image's file at the double-clicked page.
        With frmViewSign
            .Pfilename = AxImgMain.Image
            .pPagenumber = e.thumbNumber
            .pfileopt = "Document"
            .Show()
        End With
    End Sub

    Private Sub grViewClient_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grViewClient.ShowingEditor
        Try
            If grViewClient.FocusedRowHandle < 0 Then Exit Sub
            If mbattach Then Exit Sub
            If grViewClient.FocusedColumn.FieldName = "SCAN" Then
                ' A SCAN cell already at 1 cannot be edited, so a scanned client cannot be
                ' unticked from the grid. Only Delete sets it back to 0.
                If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "SCAN") = 1 Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub


    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Try
            ' Edit only switches to mode U and records the client. Continue then appends pages to
            ' the existing file.
            If CDbl(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "SCAN").ToString.Trim) <> 1 Then Exit Sub
            btnEdit.Enabled = False
            mcuact = "U"
            mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTCODE").ToString
            mnComClnumber = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btndelete.Click
        Dim larrResult As ArrayList
        Dim lnfindresult As Integer
        Dim lcretval As String
        Try
            ' Disabled first, so the button stays off even when the row is not scanned.
            btndelete.Enabled = False
            If CDbl(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "SCAN").ToString.Trim) <> 1 Then Exit Sub

            mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTCODE").ToString
            mnComClnumber = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString
            larrResult = New ArrayList
            ' Mode D with an empty file name removes the client's stored images. The local TIFF
            ' files are left in place.
            If XtraMessageBox.Show("Do You Want To Delete All Images of This Record", "ZENSATRO -" & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                With larrResult
                    .Add("oresult¥O¥C¥")
                    .Add("iuact¥I¥C¥D")
                    .Add("incommonclientnumber¥I¥N¥" & mnComClnumber)
                    .Add("icclientcode¥I¥C¥" & Trim(mcClientcode))
                    .Add("icdocfolder¥I¥C¥DOCUMENT")
                    .Add("indocumentid¥I¥C¥" & 0) 'First Time it is zero
                    .Add("icfilename¥I¥C¥")
                    .Add("icthedirectory¥I¥C¥" & gcOutputfolder)
                End With
                lcretval = LD_ExecProcedure("ZENSATRO.SP_SCANDOCUMENT", larrResult, gcUserId, gcUserPass, gcDataString(0), 1)
                If lcretval.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show((lcretval.Substring(2)), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' On success the procedure's message is shown too, with its first two characters
                ' removed.
                XtraMessageBox.Show((lcretval.Substring(2)), "ZENSATRO - " & Text, MessageBoxButtons.OK)

                AxImgMain.ClearDisplay()
                AxImgThumbnail1.Image = Nothing
                ' Unticks the first grid row whose client code matches.
                lnfindresult = grViewClient.LocateByValue("CCLIENTCODE", mcClientcode)
                If lnfindresult >= 0 Then
                    grViewClient.SetRowCellValue(lnfindresult, "SCAN", 0)
                End If
                mcuact = "R"
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub leActype_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leActype.Validating
        ' Any validation of the lookup enables Refresh and moves focus to it.
        btnRefresh.Enabled = True
        btnRefresh.Focus()
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        Try

            Dim larrResult As ArrayList
            Dim lcRetVal As String
            Dim di As IO.DirectoryInfo
            ' Reset deletes the stored images, then every local <code>.TIF in DOCUMENT and its
            ' subfolders, and then starts a new scan. If the procedure fails, nothing is deleted.
            If CDbl(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "SCAN").ToString.Trim) <> 1 Then Exit Sub

            mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCLIENTCODE").ToString
            mnComClnumber = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER").ToString

            larrResult = New ArrayList
            With larrResult
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥D")
                .Add("incommonclientnumber¥I¥N¥" & mnComClnumber)
                .Add("icclientcode¥I¥C¥" & Trim(mcClientcode))
                .Add("icdocfolder¥I¥C¥DOCUMENT")
                .Add("indocumentid¥I¥C¥" & 0) 'First Time it is zero
                .Add("icfilename¥I¥C¥")
                .Add("icthedirectory¥I¥C¥" & gcOutputfolder)
            End With
            lcRetVal = LD_ExecProcedure("ZENSATRO.SP_SCANDOCUMENT", larrResult, gcUserId, gcUserPass, gcDataString(0), 1)
            If lcRetVal.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show((lcRetVal.Substring(2)), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            di = New IO.DirectoryInfo(gcLocalOutPutFolder & "\DOCUMENT\")
            Dim diar1 As IO.FileInfo() = di.GetFiles(Trim(mcClientcode) & ".TIF", IO.SearchOption.AllDirectories)
            Dim dra As IO.FileInfo
            For Each dra In diar1
                Kill(dra.FullName)
            Next
            ' Starts a scan only when Start Scan is enabled at that moment.
            btnStartScan.PerformClick()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Try
            Dim flcommonbrowse As New FrmCommonBrowse
            Dim lcBrowStr As String = ""
            ' Lists active and verified clients (status A or V). DECODE turns status codes into
            ' labels, and any other code reads TRANSMITTED. The (+) outer joins keep clients
            ' without LD, NSDL or CDSL detail rows, while the details and account-type joins
            ' require a match.
            lcBrowStr += "SELECT distinct TBLCLMAST.cclientcode as ""Client Code"",tblclmast.CCLIENTNAME AS ""Client Name"", "
            lcBrowStr += "DECODE(TBLCLMAST.CCLIENTSTATUS, 'A', 'ACTIVE','V', 'VERIFIED', 'D', 'DUMMY', 'I','IN-ACTIVE','TRANSMITTED') "
            lcBrowStr += "AS ""Client Status"", TBLACCOUNTTYPE.CACCOUNTDESC as ""A/c Description"" ,TBLCLMAST.NCOMMONCLIENTNUMBER AS ""Client Number"", "
            lcBrowStr += "TBLLDCLDETAILS.COWNCODE AS ""LD Backoffice Code"",tblldcldetails.cterminalid as ""Terminal ID"", TBLCLDETAILS.CPANNUMBER AS ""PAN Number"", "
            lcBrowStr += "TBLCLDETAILS.Cemailaddress as ""Email ID"", tblcldetails.cmobilenumber as ""Mobile No"",trim(tblcdslcldetails.cclientboid) as ""CDSL BOID"",trim(tblnsdlcldetails.cclientboid) as ""NSDL BOID"" "
            lcBrowStr += "FROM TBLCLMAST ,TBLLDCLDETAILS,TBLACCOUNTTYPE,TBLCLDETAILS,tblcdslcldetails, tblnsdlcldetails  "
            lcBrowStr += "WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcBrowStr += "and TBLCLMAST.NCOMMONCLIENTNUMBER = TBLnsdlclDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcBrowStr += "and TBLCLMAST.NCOMMONCLIENTNUMBER = TBLcdslCLDETAILS.NCOMMONCLIENTNUMBER (+)  "
            lcBrowStr += "and tblclmast.ncommonclientnumber=TBLCLDETAILS.Ncommonclientnumber "
            lcBrowStr += "AND TBLCLMAST.NACCOUNTTYPE=TBLACCOUNTTYPE.NACCOUNTTYPE "
            lcBrowStr += "AND TBLCLMAST.CCLIENTSTATUS IN ('A','V') "

            With flcommonbrowse
                .pcBrowFormCap = Me.Text
                .Width = 400
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = lcBrowStr
                .pcBrowseInputString = "nserialno"
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(10, 200)
                .ShowDialog(Me)

            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub btnAttach_Click(sender As Object, e As EventArgs) Handles btnAttach.Click


    End Sub



    ''' <summary>
    ''' Opens the viewer on the main image's file with no page set.
    ''' </summary>
    Private Sub AxImgMain_DblClick(sender As Object, e As EventArgs) Handles AxImgMain.DblClick
        With frmViewSign
            .Pfilename = AxImgMain.Image
            .pfileopt = "Document"
            .Show()
        End With
    End Sub
End Class
