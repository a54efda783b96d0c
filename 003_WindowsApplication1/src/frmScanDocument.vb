' Lets the user pick an activity type, list the clients linked to it, scan multi-page TIFF pages
' into a per-client file, zip that file and register it through CallAPI, and reload stored images
' as thumbnails. Control normally runs Load (fills the activity lookup), then Refresh (fills the
' client grid and ticks CHECKED), then either a row click on the code or name column (fetches the
' stored image) or Start Scan, Continue and Save. Every handler reads the client from the focused
' grid row into mcClientcode and mnComClnumber. mMode and mContinueScan decide whether a scan
' creates a new file or appends to one. The window closes only through Exit. Option Compare Text
' makes every string comparison here ignore case, including the mMode checks.
Option Compare Text
#Region "Header"
' Class/Form Name : frmScanDocument
' Purpose         : Document scanning 
' Logic           : Control specific
' Created Dt Time : 13 Aug 2010
#End Region
Imports System.Drawing.Font
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Color
Imports System.Security.Cryptography
Imports CCMService.Entity
Imports CCMService.Common
Imports System.IO.Compression
Public Class frmScanDocument

#Region "Variable"
    ''' <summary>
    ''' Path that Save reloads in open mode. ImgScanning sets it to mImageFile in refresh mode and
    ''' to mOpenedImageFile otherwise. If it is still empty, btnSave builds it from the save folder,
    ''' client code and mScanCount.
    ''' </summary>
    Dim g_rgb As String = ""
    ''' <summary>
    ''' Target path for the client's scan file, set only in btnStartScan. btnSave declares a local
    ''' variable of the same name, so this field is not read or written there.
    ''' </summary>
    Dim g_OutFile As String = ""
    Dim g_rgb1 As String = ""
#End Region
#Region "Front End Variable"
    ''' <summary>
    ''' Client code (CCMC_CLNC_NO) of the focused row. Every file path and API field list here is
    ''' built from its trimmed value.
    ''' </summary>
    Public mcClientcode As String = ""
    ''' <summary>
    ''' Case number (CCMC_CE_NO) of the focused row as an integer. It is appended to gc_Client in
    ''' the API field lists.
    ''' </summary>
    Public mnComClnumber As Integer = 0
    ''' <summary>
    ''' Set True once either rotate button turns a loaded image. Nothing in this form resets it.
    ''' </summary>
    Public mRotate As Boolean = False
#End Region

#Region "Document Scanning Variable"
    ''' <summary>
    ''' While False, FormClosing cancels every close request. Only btnExit sets it True, just before
    ''' calling Close.
    ''' </summary>
    Dim mAllowClose As Boolean
    ''' <summary>
    ''' False means a fresh scan that creates a new file and resets the page count. True means
    ''' Continue, which appends pages to mImageFile.
    ''' </summary>
    Dim mContinueScan As Boolean
    ''' <summary>
    ''' btnStartScan increments it, but ImgScanning resets it to 1 on every fresh scan. A row click
    ''' also resets it to 1. btnSave uses it in its fallback path.
    ''' </summary>
    Dim mScanCount As Integer
    ''' <summary>
    ''' Number of image files found on a row click. btnCont raises it by one before scanning.
    ''' </summary>
    Dim mPageCount As Integer
    ''' <summary>
    ''' File the scanner writes to. ImgScanning sets it for a fresh scan and requires it for an
    ''' appended scan.
    ''' </summary>
    Dim mImageFile As String
    ''' <summary>
    ''' Copy of mImageFile taken only when a scan runs in refresh mode. It stays Nothing until that
    ''' happens.
    ''' </summary>
    Dim mOpenedImageFile As String
    ''' <summary>
    ''' gc_OPEN after Start Scan, gc_REFRESH after Edit, gc_edit after Save or Delete.
    ''' </summary>
    Dim mMode As String = ""
    ''' <summary>
    ''' Page number of the last clicked thumbnail. It is only stored.
    ''' </summary>
    Dim mThumbNumber As Integer
    ''' <summary>
    ''' When True, the cell-changing and showing-editor handlers return at once. Nothing in this
    ''' form sets it, so it stays False.
    ''' </summary>
    Dim mSkipEvents As Boolean
    ''' <summary>
    ''' Check editor for the grid's CHECKED column. Load sets it so that 1 shows as ticked and 0 or
    ''' null as unticked.
    ''' </summary>
    Dim repCheckClient As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
#End Region

    ''' <summary>
    ''' Shows the wait form before the controls are built. Load hides it again once setup finishes.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance(gc_WAIT, Me) = True
        InitializeComponent()
    End Sub

#Region "Rotate left"
    ''' <summary>
    ''' Does nothing when the main viewer has no image path; otherwise it rotates the displayed page
    ''' and records the rotation in mRotate.
    ''' </summary>
    Private Sub btnRotateleft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotateleft.Click
        If AxImgMain.Image <> "" Then
            mRotate = True

            AxImgMain.RotateLeft()


        End If
    End Sub
#End Region

#Region "Rotate Right"
    ''' <summary>
    ''' Same as rotate left: skipped when no image is loaded, otherwise it rotates and sets mRotate.
    ''' </summary>
    Private Sub btnRotateRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotateRight.Click
        If AxImgMain.Image <> "" Then
            mRotate = True

            AxImgMain.RotateRight()
        End If
    End Sub
#End Region

#Region "Select Scanner"
    ''' <summary>
    ''' Gives the scanning control the same file as the main viewer before opening the scanner
    ''' selection dialog.
    ''' </summary>
    Private Sub btnSelectScanner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectScanner.Click

        Try

            AxImgScan.Image = AxImgMain.Image
            AxImgScan.ShowSelectScanner()
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub
#End Region

#Region "up to maincontrol form"
    ''' <summary>
    ''' Cancels any close, including from the title bar, until btnExit has set mAllowClose.
    ''' </summary>
    Private Sub FromClose(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not mAllowClose Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+R, Ctrl+X and Ctrl+S press Refresh, Exit and Save through PerformClick, which has no
    ''' effect on a disabled button, so each shortcut follows its button's enabled state.
    ''' </summary>
    Private Sub frmScanDocument_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown


        Try

            If e.Control Then
                Select Case e.KeyCode
                    Case Keys.R
                        btnRefresh.PerformClick()
                    Case Keys.X
                        btnExit.PerformClick()
                    Case Keys.S
                        btnSave.PerformClick()

                End Select
            Else
                ' After the user confirms, Escape clears both viewers and reloads the grid.
                ' Refresh is enabled first because PerformClick would otherwise do nothing when
                ' that button is still disabled.
                If e.KeyCode = Keys.Escape Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show(gc_E102, Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                        AxImgMain.ClearDisplay()
                        AxImgThumbnail1.Image = Nothing
                        btnRefresh.Enabled = True
                        btnRefresh.PerformClick()
                    End If

                End If
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub
#End Region

#Region "Document Scanning form loading"
    ''' <summary>
    ''' Places the form at the top-left, fills the activity lookup and sets up both check editors.
    ''' It then disables Refresh, Edit and Delete until an activity is chosen and a client row is
    ''' clicked.
    ''' </summary>
    Private Sub frmScanDocument_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try


            Me.Top = 0
            Me.Left = 0
            Dim l_str As String = ""
            Dim l_rslt As String = ""
            l_str = gc_empty
            ' Lists each activity type (ID_CSCTY and CScty_dtls) for the task gc_Task_ARact_Lead.
            l_str = l_str & " SELECT ID_CSCTY,CScty_dtls "
            l_str &= " FROM " & gc_CSCTY
            l_str &= " WHERE ID_TASK =" & gc_singlequote & gc_Task_ARact_Lead & gc_singlequote
            ' For the gc_DATABaseTYPe connection, a random session number from Rnd is added as a
            ' SESSIONID filter, and the statement is logged, encrypted with CommonCryptoEngine,
            ' and logged again. The same block runs before every query in this form.
            If ConstCheckConn = gc_DATABaseTYPe Then
                CalculatedSerialNumber = CStr(Rnd())
                l_str = l_str & " AND SESSIONID = " & CalculatedSerialNumber
                Logger.WriteLog(LogCategory.All, " SessionId Execution Query is " & l_str)
                l_str = CommonCryptoEngine.EncryptSql(l_str, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.All, " SessionId Execution encrypted Query is " & l_str)
            End If
            ' PopLookUp binds the rows to leActype; the lookup column at index 1 is then hidden.
            l_rslt = PopLookUp(leActype, l_str, gc_sg_Des, gc_sg_Arg, gc_sg_ArgType(0), Nothing, ConstCheckConn)
            leActype.Properties.Columns(1).Visible = False

            ' Both check editors store decimal 1 when ticked and 0 when unticked or grayed, and
            ' show a null value as unticked.
            With Me.repCheckSelection
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = 0D
                .ValueGrayed = 0D
            End With


            With Me.repCheckClient
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = 0D
                .ValueGrayed = 0D
            End With

            ' Locks the window open again each time the form loads.
            mAllowClose = False
            grViewClient.OptionsFind.AllowFindPanel = True
            btnRefresh.Enabled = False
            btnEdit.Enabled = False
            btndelete.Enabled = False
            ' Hides the wait form that the constructor showed.
            WaitForm.Instance(gc_WAIT, Nothing) = False
            ' Focus starts on the activity lookup. Leaving it runs leActype_Validating, which
            ' enables Refresh.
            Dim l_IsFousedActype As Boolean = leActype.Focus
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub
#End Region

#Region "RefreshButton"
    ''' <summary>
    ''' Fills the grid in two passes. The first lists clients for the chosen activity with CHECKED
    ''' as '0'. The second lists case master and client pairs without the activity filter, finds
    ''' each one in the grid, and sets CHECKED to 1 where a row is found.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim l_str As String = ""
        Dim l_rslt As String = ""
        Dim l_dtRselectclients As DataTable
        Dim l_lCounter As Long = 0
        Dim l_nfocusedrowhandle As Integer = 0
        '********************* Wrong Activity declaration(28.06.2011)****
        If leActype.EditValue Is Nothing Then
            Dim l_msgbox As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(gc_E101, gc_P3115 & Me.Text)
            Dim l_IsFousedActype As Boolean = leActype.Focus
            Return
        End If
        Try
            l_str = l_str & " SELECT '0' AS CHECKED,CCM_CE_NO CCMC_CE_NO,CCM_CLNC_NO CCMC_CLNC_NO,CLNT_NM,CCM_CLNT_ID CCMC_CLNT_ID,CCM_ID_SESSION_DTLS,CCM_ID_CLIENT_COMPANY "
            l_str &= " FROM " & gc_CasMstr & ", " & gc_ClientMaster
            l_str = l_str & " WHERE CCM_CLNT_ID=CLNT_ID"
            ' The activity value is joined into the SQL unquoted, as a number.
            l_str &= " AND CCM_Id_CScty=" & leActype.EditValue & gc_empty
            l_str = l_str & " AND CCM_Id_TASK=" & gc_singlequote & gc_Task_ARact_Lead & gc_singlequote
            If ConstCheckConn = gc_DATABaseTYPe Then
                CalculatedSerialNumber = CStr(Rnd())
                l_str = l_str & " AND SESSIONID = " & CalculatedSerialNumber
                Logger.WriteLog(LogCategory.All, " SessionId Execution Query is " & l_str)
                l_str = CommonCryptoEngine.EncryptSql(l_str, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.All, " SessionId Execution encrypted Query is " & l_str)
            End If
            l_dtRselectclients = GetDataTable(l_str, gc_sg_Des, gc_sg_Arg, gc_sg_ArgType(0), l_rslt, ConstCheckConn)
            ' An empty or Nothing result shows gc_E100 and stops, so the grid keeps whatever it
            ' showed before.
            If Not l_dtRselectclients Is Nothing Then
                If l_dtRselectclients.Rows.Count > 0 Then
                    grConClient.DataSource = l_dtRselectclients
                    ' CHECKED uses the check editor. The client id column is hidden but stays in
                    ' the row, because the row-click query reads CCMC_CLNT_ID.
                    grViewClient.Columns("CHECKED").Visible = True
                    grViewClient.Columns("CHECKED").ColumnEdit = repCheckClient
                    grViewClient.Columns("CCMC_CLNT_ID").Visible = False

                    BestFitColumn(grViewClient)
                Else
                    Dim lResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(gc_E100, gc_conf, MessageBoxButtons.OK)
                    Return
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(gc_E100, gc_conf, MessageBoxButtons.OK)
                Return
            End If
            l_dtRselectclients = Nothing

            l_str = ""
            l_str = " SELECT '0' as CHECKED,CCM_CE_NO CCMC_CE_NO,CCM_CLNC_NO CCMC_CLNC_NO,CLNT_NM,CCM_CLNT_ID CCMC_CLNT_ID,CCM_ID_SESSION_DTLS,CCM_ID_CLIENT_COMPANY " & " FROM " & gc_CasMstr & ", " & gc_ClientMaster & " WHERE CCM_CLNT_ID=CLNT_ID"
            If ConstCheckConn = gc_DATABaseTYPe Then
                CalculatedSerialNumber = CStr(Rnd())
                l_str = l_str & " AND SESSIONID = " & CalculatedSerialNumber
                Logger.WriteLog(LogCategory.All, " SessionId Execution Query is " & l_str)
                l_str = CommonCryptoEngine.EncryptSql(l_str, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.All, " SessionId Execution encrypted Query is " & l_str)
            End If
            ' This query passes Nothing where the first one passed ConstCheckConn.
            l_dtRselectclients = GetDataTable(l_str, gc_sg_Des, gc_sg_Arg, gc_sg_ArgType(0), l_rslt, Nothing)
            If Not l_dtRselectclients Is Nothing Then
                If l_dtRselectclients.Rows.Count > 0 Then
                    For l_lCounter = 0 To l_dtRselectclients.Rows.Count - 1
                        ' Compares each CCMC_CE_NO value with the grid column at index 3.
                        ' LocateByValue returns a negative handle when nothing matches, and those
                        ' rows are skipped.
                        l_nfocusedrowhandle = grViewClient.LocateByValue(grViewClient.Columns(3).FieldName, l_dtRselectclients.Rows(CInt(l_lCounter)).Item("CCMC_CE_NO"))

                        If l_nfocusedrowhandle >= 0 Then
                            grViewClient.SetRowCellValue(l_nfocusedrowhandle, "CHECKED", 1)
                        End If

                    Next
                End If
            End If
            ' Makes the grid editable so the CHECKED boxes can be changed.
            grViewClient.OptionsBehavior.Editable = True

            l_dtRselectclients = Nothing
            btnRefresh.Enabled = True
            ' The find panel stays open until Start Scan hides it.
            grViewClient.ShowFindPanel()

        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub
#End Region

#Region "Save"
    ''' <summary>
    ''' Requires a ticked focused row and an image. It saves the image, puts it in a zip archive,
    ''' passes the archive to FileSelection and registers it through CallAPI. On success it reloads
    ''' the display and switches to gc_edit.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim l_str As String = ""
            Dim l_obj As Archive = New Archive
            Dim l_lCounter As Long = 0

            ' With Option Strict off, the trimmed text is converted to a number and compared with
            ' 1. "1" passes, "0" returns, and a null cell throws into the Catch.
            If Not grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CHECKED").ToString.Trim = 1 Then
                Return
            End If

            ' In VB a string compared with Nothing is also True when empty, so this stops only
            ' when neither the main viewer nor the thumbnail has an image path.
            If AxImgMain.Image = Nothing And AxImgThumbnail1.Image = "" Then
                Dim l_msgbox As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(gc_E535, gc_conf)
                Exit Sub
            End If
            ' For a trimmed client code C, lzipTo is the save folder + gc_StartSlash + C + gc_ZIP,
            ' the same file the scanner wrote. The archive path is the same folder + C +
            ' gc_ZipExt.
            Dim lzipTo As String = gc_FILESAVEPATH & gc_StartSlash & Trim(mcClientcode) & gc_ZIP
            Dim g_OutFile As String = String.Format("{0}" & gc_StartSlash & "{1}" & gc_ZipExt, gc_FILESAVEPATH, Trim(mcClientcode))
            l_str = Trim(mcClientcode) & gc_ZipExt
            ' Overwrites the scan file with the image now in the viewer, including any rotation,
            ' before it is archived.
            AxImgMain.SaveAs(gc_FILESAVEPATH & gc_StartSlash & Trim(mcClientcode) & gc_ZIP)
            Dim lFiles As New List(Of String)
            lFiles.Add(lzipTo)
            ' Adds the single scan file to the archive at g_OutFile with the Replace action,
            ' Always overwrite and Optimal compression.
            l_obj.AddToArchive(g_OutFile, lFiles, Archive.ArchiveAction.Replace, Archive.OverWrite.Always, CompressionLevel.Optimal)

            ' If FileSelection returns False, it shows gc_E4256 and stops before anything is sent
            ' to CallAPI.
            If Not FileSelection(g_OutFile, gc_CASE_FILE_PATH, Nothing, Nothing, CInt(gc_BACKUPX_FILE_PATH), gc_E3094) Then
                Dim val As System.Windows.Forms.DialogResult = MessageBox.Show(gc_E4256)
                Exit Sub
            End If
            ' The list is built in a fixed order: gc_Fields, then mode, client number and quoted
            ' client code, then gc_Values, display order 0, archive file name and image path.
            Dim l_aListColumnname As ArrayList = New ArrayList()
            Dim l_Result As String
            With l_aListColumnname
                .Add(gc_Fields)
                .Add(gc_CE_NO & mMode)
                .Add(gc_Client & mnComClnumber)
                .Add("'" & Trim(mcClientcode))
                .Add(gc_Values)
                .Add(gc_displayOrder & 0)
                .Add(gc_col_Filename & l_str)
                .Add(gc_Image_Path & gc_FILEIMAGEPATH)
            End With
            ' The first two characters of the result are a status code compared with ERR_NO, and
            ' the rest is the message text. A result shorter than two characters throws, and the
            ' Catch logs it.
            l_Result = CStr(CallAPI(gc_AddColumn, l_aListColumnname, gc_sg_Des, gc_sg_Arg, gc_sg_ArgType(0), 1))
            If l_Result.Substring(0, 2) <> ERR_NO Then
                DevExpress.XtraEditors.XtraMessageBox.Show(l_Result.Substring(2), gc_P3115 & Me.Text, MessageBoxButtons.OK)
                Return
            End If
            ' After a new scan, reloads the scanned file into both viewers. For example, with
            ' g_rgb empty and mScanCount 1, the path becomes the save folder + C + "1" + gc_ZIP,
            ' and it is shown only if that file exists.
            If mMode = gc_OPEN Then
                If g_rgb = "" Then
                    g_rgb = gc_FILESAVEPATH & gc_StartSlash & Trim(mcClientcode) & mScanCount.ToString() & gc_ZIP
                End If
                If File.Exists(g_rgb) Then
                    AxImgMain.Image = g_rgb
                    AxImgThumbnail1.Image = g_rgb
                End If
                AxImgMain.Display()
                AxImgThumbnail1.DisplayThumbs()
            Else
                Dim DirInfo As New IO.DirectoryInfo(gc_FILESAVEPATH & gc_StartSlash)
                Dim Files() As IO.FileInfo
                Dim File As IO.FileInfo = Nothing
                Files = DirInfo.GetFiles(Trim(mcClientcode) & gc_ImageFilter, IO.SearchOption.AllDirectories)
                For Each File In Files
                    ' Open the document
                    AxImgThumbnail1.Image = File.FullName
                Next
            End If
            ' gc_edit together with the disabled Start Scan and Reset buttons stops a second scan
            ' of the same saved document.
            mMode = gc_edit
            btnStartScan.Enabled = False
            btnReset.Enabled = False

        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try

    End Sub
#End Region

#Region "Document Scanning"
    ''' <summary>
    ''' Requires a ticked focused row. It takes the client from that row, sets open mode, deletes
    ''' any earlier scan file for the client and runs ImgScanning as a fresh scan.
    ''' </summary>
    Private Sub btnStartScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartScan.Click
        Try
            If Not grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CHECKED").ToString.Trim = 1 Then ' If there is no checked client switch-out.
                Exit Sub
            End If
            mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCMC_CLNC_NO").ToString
            mnComClnumber = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCMC_CE_NO").ToString)
            mMode = gc_OPEN
            mContinueScan = False
            'Document Scanning
            mScanCount += 1

            ' Both branches set the same path; the only difference is that an existing file is
            ' deleted first.
            If Not File.Exists(gc_FILESAVEPATH & gc_StartSlash & Trim(mcClientcode) & gc_ZIP) Then
                g_OutFile = gc_FILESAVEPATH & gc_StartSlash & Trim(mcClientcode) & gc_ZIP
            Else
                Kill(gc_FILESAVEPATH & gc_StartSlash & Trim(mcClientcode) & gc_ZIP)
                g_OutFile = gc_FILESAVEPATH & gc_StartSlash & Trim(mcClientcode) & gc_ZIP
            End If
            ' If clear initial document then not clear display
            If Not mContinueScan Then
                AxImgMain.ClearDisplay()

            End If
            If File.Exists(g_OutFile) Then
                ' Yes deletes the existing file; No leaves it and cancels the scan.
                If MsgBox(gc_Q103, MsgBoxStyle.YesNo) <> MsgBoxResult.No Then
                    Kill(g_OutFile)
                Else
                    Exit Sub
                End If

            End If


            ' Start Scan and Reset stay disabled after the scan. Continue is how more pages are
            ' added.
            grViewClient.HideFindPanel()
            btnStartScan.Enabled = False
            btnReset.Enabled = False
            ImgScanning()

        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs both a fresh scan (from Start Scan) and an appended scan (from Continue). It sets up
    ''' the scanner to write a multi-page TIFF directly to mImageFile and shows the setup dialog
    ''' before scanning. It then shows the last page and records which file Save should reload.
    ''' </summary>
    Private Sub ImgScanning()
        Try
            ' Without a client code there is no file name to build, so it stops with gc_E457.
            If mcClientcode.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(gc_E457, "Docuement scanning")
                Exit Sub
            End If
            ' A fresh scan starts again at page 1 and empties the main viewer.
            If Not mContinueScan Then
                ' The current command button sets the page to 1.
                ' There is a need to clear the display.
                mScanCount = 1
                AxImgMain.Image = ""
            End If
            Dim pagecount As Integer
            pagecount = 100

            If Not mContinueScan Then

                If Not File.Exists(gc_FILESAVEPATH & gc_StartSlash & Trim(mcClientcode) & gc_ZIP) Then

                Else
                    File.Delete(gc_FILESAVEPATH & gc_StartSlash & Trim(mcClientcode) & gc_ZIP)
                End If
                mImageFile = gc_FILESAVEPATH & gc_StartSlash & Trim(mcClientcode) & gc_ZIP
            Else
                ' An appended scan needs a file that an earlier scan or Continue already set;
                ' otherwise it stops.
                If mImageFile Is Nothing Then
                    Exit Sub
                End If
            End If

            With AxImgScan
                .StopScanBox = False
                .PageCount = 100
                .ScanTo = ScanLibCtl.ScanToConstants.FileOnly
                .Image = mImageFile

                ' A fresh scan creates a new file; Continue adds pages to the end of the existing
                ' one.
                If Not mContinueScan Then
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

            ' Shows the file after scanning and jumps to its last page so the newest page is
            ' visible. For example, a 3-page file with 2 pages appended opens at page 5.
            If File.Exists(mImageFile) Then
                AxImgMain.Image = mImageFile
                AxImgThumbnail1.Image = AxImgMain.Image
                AxImgMain.Page = AxImgMain.PageCount
                AxImgMain.Display()
            End If

            AxImgScan.StopScan()

            ' In refresh mode, it remembers this file as the opened file. In other modes, g_rgb
            ' gets mOpenedImageFile, which is Nothing until a refresh-mode scan has run, and
            ' btnSave then builds its fallback path.
            If mMode = gc_REFRESH Then
                mOpenedImageFile = mImageFile
                g_rgb = mImageFile
            Else
                g_rgb = mOpenedImageFile
            End If

            ' Dir returns an empty string when no file matches, so a scan that wrote nothing shows
            ' gc_E107 and stops before the folder step.
            If Dir(mImageFile) = "" Then
                Dim lResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(gc_E107, gc_E539)
                Exit Sub
            End If
            Dim foldername As String = gc_FILESAVEPATH & gc_ZIP_FILE_PATH


            ' Creates the gc_ZIP_FILE_PATH folder under the save folder if it is missing.
            If Dir(foldername, FileAttribute.Directory) = "" Then
                MkDir(foldername)
            End If

        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub

#End Region

#Region "Thumnail Click"
    ''' <summary>
    ''' Thumbnail 0 is ignored. Any other number opens the thumbnail's file in the main viewer at
    ''' that page.
    ''' </summary>
    Private Sub AxImgThumbnail1_Click(ByVal sender As Object, ByVal E As AxThumbnailLibCtl._DImgThumbnailEvents_ClickEvent) Handles AxImgThumbnail1.ClickEvent
        ' When user click on desired image from thumnail window the corrsponding
        ' image to be displayed on MainControl1. Still a couple of task
        If E.thumbNumber = 0 Then
            Exit Sub
        End If
        With AxImgMain
            .Image = AxImgThumbnail1.Image
            .Page = E.thumbNumber
            mThumbNumber = E.thumbNumber
            .Display()
        End With
    End Sub
#End Region

#Region "Change"
    ''' <summary>
    ''' Clears the client fields on every edit of the focused row. It fills them again only when the
    ''' CHECKED column changes, so edits to other columns leave them empty and zero.
    ''' </summary>
    Private Sub grViewClient_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grViewClient.CellValueChanging
        Try

            If mSkipEvents = True Or grViewClient.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            Dim l_nRowhandle As Integer = grViewClient.FocusedRowHandle
            mcClientcode = ""
            mnComClnumber = 0
            If e.Column.FieldName = "CHECKED" Then
                mcClientcode = grViewClient.GetRowCellValue(l_nRowhandle, "CCMC_CLNC_NO").ToString
                mnComClnumber = CInt(grViewClient.GetRowCellValue(l_nRowhandle, "CCMC_CE_NO").ToString)
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub
#End Region

#Region "Row Clicked"
    ''' <summary>
    ''' Acts only on clicks in the client code or name columns, and makes the grid read-only.
    ''' Unticked rows disable Edit, Delete and Save. Ticked rows fetch the stored image bytes, write
    ''' them to a zip file, unzip it into the save folder and load the matching files as thumbnails.
    ''' Clicks on other columns make the grid editable again.
    ''' </summary>
    Private Sub grViewClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grViewClient.Click
        Dim l_dt As DataTable
        Dim l_staWorksheets As String = ""
        Try
            Dim l_obj As Archive = New Archive
            Dim l_lCounter As Long = 0
            Dim l_bOut As String = ""
            Dim l_path As String = ""
            If grViewClient.FocusedColumn.FieldName = "CCMC_CLNC_NO" Or _
               grViewClient.FocusedColumn.FieldName = "CLNT_NM" Then

                AxImgMain.ClearDisplay()
                AxImgThumbnail1.Image = Nothing
                AxImgThumbnail1.Refresh()

                grViewClient.OptionsBehavior.Editable = False
                ' CHECKED can hold the string '0' from the query or a number set later; VB's loose
                ' comparison treats both as 0.
                If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CHECKED") = 0 Then
                    btnEdit.Enabled = False
                    btndelete.Enabled = False
                    btnSave.Enabled = False
                    Return
                Else
                    btnEdit.Enabled = True
                    btndelete.Enabled = True
                    btnSave.Enabled = True
                End If
                Dim l_filename As String
                Dim lId_CE_NO As Integer
                ' Values are read by grid column position, with index 3 as the case number and
                ' index 0 as the client code, so reordering the grid's columns changes what is
                ' read here.
                lId_CE_NO = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, grViewClient.Columns(3)).ToString)

                Dim lId_CLNT As String = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, grViewClient.Columns(0)).ToString.Trim
                mScanCount = 1
                l_path = gc_FILEIMAGEPATH & gc_StartSlash & Trim(lId_CLNT) & gc_ZipExt
                l_filename = Trim(lId_CLNT) & gc_ZipExt
                l_staWorksheets = " SELECT " & " CCM_CE_NO as CE_NO, CCM_CLNT_ID as CLNT_ID, CCM_Id_ACR as ACR " & " FROM " & gc_CasMstr
                l_staWorksheets = l_staWorksheets & " WHERE CCM_CE_NO = " & lId_CE_NO & gc_empty
                l_staWorksheets = l_staWorksheets & " AND CCM_CLNT_ID=" & gc_singlequote & grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCMC_CLNT_ID").ToString.Trim & gc_singlequote
                If ConstCheckConn = gc_DATABaseTYPe Then
                    CalculatedSerialNumber = CStr(Rnd())
                    l_staWorksheets = l_staWorksheets & " AND SESSIONID = " & CalculatedSerialNumber
                    Logger.WriteLog(LogCategory.All, " SessionId Execution Query is " & l_staWorksheets)
                    l_staWorksheets = CommonCryptoEngine.EncryptSql(l_staWorksheets, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.All, " SessionId Execution encrypted Query is " & l_staWorksheets)
                End If
                ' The query is filtered by case number and hidden client id, and only its first
                ' row is used.
                l_dt = GetDataTable(l_staWorksheets, gc_sg_Des, gc_sg_Arg, gc_sg_ArgType(0), l_bOut, ConstCheckConn)
                If Not l_dt Is Nothing Then
                    If l_dt.Rows.Count > 0 Then
                        With l_dt.Rows(0)
                            ' FileMode.Create empties any existing file of that name. The Finally
                            ' block closes the stream even if reading the bytes fails.
                            Dim FileStream As System.IO.FileStream = New System.IO.FileStream(gc_FILESAVEPATH & gc_Backslash & l_filename, IO.FileMode.Create, IO.FileAccess.ReadWrite)
                            Try
                                ' DirectCast throws when the gc_Img_Blob value is not a byte
                                ' array, for example DBNull. The outer Catch logs it and the file
                                ' is left empty.
                                Dim data As Byte() = DirectCast(l_dt.Rows(0).Item(gc_Img_Blob), Byte())
                                FileStream.Write(data, 0, data.Length)
                                data = Nothing
                            Finally
                                FileStream.Close()
                            End Try
                            FileStream = Nothing
                        End With
                    Else
                        Dim lResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(gc_E486, gc_Info)
                        Exit Sub
                    End If
                Else
                    Dim lResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(l_bOut, gc_Info)
                    Exit Sub
                End If
                'Unzip main ImageFile
                Dim lResult1 As Boolean = l_obj.UnZipToDirectory(gc_FILESAVEPATH & gc_Backslash & l_filename, gc_FILESAVEPATH & gc_StartSlash, Archive.OverWrite.Always)
                Dim DirInfo As New IO.DirectoryInfo(gc_FILESAVEPATH & gc_StartSlash)
                Dim Files() As IO.FileInfo
                Dim File As IO.FileInfo = Nothing
                ' Each match is counted and assigned in turn. For example, three matching files
                ' give mPageCount 3, and the thumbnail keeps the last one.
                Files = DirInfo.GetFiles(lId_CLNT & gc_ImageFilter, IO.SearchOption.AllDirectories)
                mPageCount = 0
                For Each File In Files
                    ' Open the document
                    mPageCount += 1
                    AxImgThumbnail1.Image = File.FullName
                Next
                ' Shows thumbnails only if a file was assigned, then clears the main view until a
                ' thumbnail is clicked.
                If AxImgThumbnail1.Image <> "" Then
                    AxImgThumbnail1.DisplayThumbs()
                End If
                AxImgMain.ClearDisplay()
            Else
                grViewClient.OptionsBehavior.Editable = True
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' When the form is maximised, four controls on frmMenu are sent to the back. The minimised and
    ''' normal branch changes nothing.
    ''' </summary>
    Private Sub frmScanDocument_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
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

#Region "Continue Scan"
    ''' <summary>
    ''' Appends pages to the current file. In refresh mode, the page count and file come from the
    ''' thumbnail control. For example, 4 thumbnails give mPageCount 4, which then becomes 5.
    ''' </summary>
    Private Sub btnCont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCont.Click
        mContinueScan = True
        If mMode = gc_REFRESH Then
            mPageCount = AxImgThumbnail1.ThumbCount
            mImageFile = AxImgThumbnail1.Image
        End If

        mPageCount = mPageCount + 1
        ' The thumbnail takes the main viewer's file before the scan appends to it.
        AxImgThumbnail1.Image = AxImgMain.Image
        ImgScanning()
    End Sub
#End Region

#Region "Thumbnail Control Double Click Event"
    ''' <summary>
    ''' Opens frmViewSign in gc_View mode at the clicked page, using the main viewer's file rather
    ''' than the thumbnail's.
    ''' </summary>
    Private Sub AxImgThumbnail1_DblClick(ByVal sender As Object, ByVal E As AxThumbnailLibCtl._DImgThumbnailEvents_DblClickEvent) Handles AxImgThumbnail1.DblClick
        With frmViewSign
            .Pfilename = AxImgMain.Image
            .pPagenumber = E.thumbNumber
            .pfileopt = gc_View
            .Show()
        End With
    End Sub
#End Region

#Region "OPen Row Clicked"
    ''' <summary>
    ''' Blocks editing of CHECKED when it is already 1, so a ticked client cannot be unticked from
    ''' the grid. Only Delete resets it to 0.
    ''' </summary>
    Private Sub grViewClient_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grViewClient.ShowingEditor
        Try
            If grViewClient.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            If mSkipEvents Then
                Return
            End If
            If grViewClient.FocusedColumn.FieldName = "CHECKED" Then
                If grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CHECKED") = 1 Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub
#End Region

#Region "Edit Button Click"
    ''' <summary>
    ''' For a ticked row, disables Edit, switches to refresh mode and stores the client. Later scans
    ''' and Continue then take the refresh-mode path.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If Not grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CHECKED").ToString.Trim = 1 Then

                Return
            End If

            btnEdit.Enabled = False
            mMode = gc_REFRESH
            mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCMC_CLNC_NO").ToString
            mnComClnumber = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCMC_CE_NO").ToString)

        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub
#End Region

#Region "Delete Button "
    ''' <summary>
    ''' Sends the delete field list for the ticked client after the user confirms. On success it
    ''' shows the returned message, clears both viewers and unticks the client's row.
    ''' </summary>
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Try
            ' Disabled before the CHECKED test, so the button stays off even when the row is not
            ' ticked.
            btndelete.Enabled = False

            If Not grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CHECKED").ToString.Trim = 1 Then

                Return
            End If
            mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCMC_CLNC_NO").ToString
            mnComClnumber = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCMC_CE_NO").ToString)
            Dim l_aListColumnname As ArrayList = New ArrayList()

            If DevExpress.XtraEditors.XtraMessageBox.Show(gc_Q106, gc_Q1027 & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                Dim l_Result As String
                With l_aListColumnname
                    .Add(gc_Fields)
                    .Add(gc_sg_DeleteColumndoes)
                    .Add(gc_Client & mnComClnumber)
                    .Add("'" & Trim(mcClientcode))
                    .Add(gc_Values)
                    .Add(gc_displayOrder & 0)
                    ' The file-name entry has no value, unlike in Save.
                    .Add(gc_col_Filename)
                    .Add(gc_Image_Path & gc_FILEIMAGEPATH)
                End With
                l_Result = CStr(CallAPI(gc_AddColumn, l_aListColumnname, gc_sg_Des, gc_sg_Arg, gc_sg_ArgType(0), 1))
                If l_Result.Substring(0, 2) <> ERR_NO Then
                    Dim lResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(l_Result.Substring(2), gc_P3115 & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' On success, the text after the two-character status code is also shown.
                Dim lResult1 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(l_Result.Substring(2), gc_P3115 & Me.Text, MessageBoxButtons.OK)

                AxImgMain.ClearDisplay()
                AxImgThumbnail1.Image = Nothing

                'Row clicked
                Dim l_nFocusedRowHandle As Integer
                ' Finds the first row with this client code and sets its CHECKED value back to 0.
                l_nFocusedRowHandle = grViewClient.LocateByValue("CCMC_CLNC_NO", mcClientcode)
                If l_nFocusedRowHandle >= 0 Then
                    grViewClient.SetRowCellValue(l_nFocusedRowHandle, "CHECKED", 0)
                End If

                mMode = gc_edit
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub
#End Region

#Region "Activity focused refresh "
    ''' <summary>
    ''' Leaving the activity lookup enables Refresh and moves focus to it.
    ''' </summary>
    Private Sub leActype_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leActype.Validating
        btnRefresh.Enabled = True
        Dim lbooActype As Boolean = btnRefresh.Focus
    End Sub
#End Region

    ''' <summary>
    ''' Sends the same delete call as Delete, without asking. It then deletes every local file
    ''' matching the client pattern and presses Start Scan. PerformClick has no effect while Start
    ''' Scan is disabled.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Try
            If Not grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CHECKED").ToString.Trim = 1 Then

                Return
            End If
            mcClientcode = grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCMC_CLNC_NO").ToString
            mnComClnumber = CInt(grViewClient.GetRowCellValue(grViewClient.FocusedRowHandle, "CCMC_CE_NO").ToString)
            Dim l_aListColumnname As ArrayList = New ArrayList()
            Dim l_Result As String
            Dim DirInfo As IO.DirectoryInfo
            Dim Files() As IO.FileInfo
            Dim l_File As IO.FileInfo
            With l_aListColumnname
                .Add(gc_Fields)
                .Add(gc_sg_DeleteColumndoes)
                .Add(gc_Client & mnComClnumber)
                .Add("'" & Trim(mcClientcode))
                .Add(gc_Values)
                .Add(gc_displayOrder & 0)
                .Add(gc_col_Filename)
                .Add(gc_Image_Path & gc_FILEIMAGEPATH)
            End With

            l_Result = CStr(CallAPI(gc_AddColumn, l_aListColumnname, gc_sg_Des, gc_sg_Arg, gc_sg_ArgType(0), 1))
            If l_Result.Substring(0, 2) <> ERR_NO Then
                Dim l_msgbox As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(l_Result.Substring(2), gc_P3115 & Me.Text, MessageBoxButtons.OK)
                Return
            End If

            DirInfo = New IO.DirectoryInfo(gc_FILESAVEPATH & gc_StartSlash)
            Files = DirInfo.GetFiles(Trim(mcClientcode) & gc_ImageFilter, IO.SearchOption.AllDirectories)
            For Each l_File In Files
                Kill(l_File.FullName)
            Next
            btnStartScan.PerformClick()
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub

    Private Sub btnAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttach.Click

    End Sub

    ''' <summary>
    ''' Opens the common browse dialog as a modal window at (10, 200). Its query joins clients, case
    ''' master and category tables, one clause per line, and is given the same session suffix and
    ''' encryption as the other queries.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        Try
            Dim fm As New FrmCommonBrowse
            Dim l_strSql As String = ""
            l_strSql &= vbCrLf & "Select CLNT_NAME.CLNT_ID,CLNT_NAME.CLNT_NM FROM"
            l_strSql &= vbCrLf & gc_ClNT & gc_spaceSql & " CLNT_NAME,"
            l_strSql &= vbCrLf & gc_CasMstr & gc_spaceSql & ","
            l_strSql &= vbCrLf & gc_CSCTY & gc_spaceSql & "CTY"
            l_strSql &= vbCrLf & "Where CTY.ID_CSCTY=CCM_Id_CScty "
            l_strSql &= vbCrLf & "And CCM_CLNT_ID=CLNT_NAME.CLNT_ID "
            If ConstCheckConn = gc_DATABaseTYPe Then
                CalculatedSerialNumber = CStr(Rnd())
                l_strSql = l_strSql & " AND SESSIONID = " & CalculatedSerialNumber
                Logger.WriteLog(LogCategory.All, " SessionId Execution Query is " & l_strSql)
                l_strSql = CommonCryptoEngine.EncryptSql(l_strSql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.All, " SessionId Execution encrypted Query is " & l_strSql)
            End If
            With fm
                .pcBrowFormCap = Me.Text
                .Width = 400
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = l_strSql
                .pcBrowseInputString = gc_ClientCodeOrName
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New System.Drawing.Point(10, 200)
                .ShowDialog(Me)
            End With

        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' After confirmation, sets mAllowClose before Close, because FormClosing would otherwise
    ''' cancel the close. It then turns the frmMenu items and the main control's scan button back
    ''' on.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show(gc_Q_Exit, Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                mAllowClose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuScandoc.Enabled = True
                End With
                frmMainControl.Btnscandoc.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub

#Region "Image double click"
    ''' <summary>
    ''' Opens frmViewSign in gc_View mode on the main viewer's file without setting a page.
    ''' </summary>
    Private Sub AxImgMain_DblClick(ByVal sender As Object, ByVal e As EventArgs) Handles AxImgMain.DblClick

        With frmViewSign
            .Pfilename = AxImgMain.Image
            .pfileopt = gc_View
            .Show()
        End With
    End Sub
#End Region

End Class
