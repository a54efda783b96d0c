' Lets a user pick an XML file by browsing, dragging or typing, previews it in the embedded
' browser, rewrites it in place as UTF-8, sends it by FTP and runs CallProcedure. After a
' successful call it shows today's log rows for this user and file name, grouped in a grid and
' counted in a stacked bar chart. XmlFileInfo is rebuilt from the path box on each read, and the
' encoding rewrite, the transfer and the stats query all read it, so the box text must stay
' unchanged during OnImport. A parameter panel fills cascading client, user and file-name combos
' from tblimportlog, and Submit runs a filtered query into the same grid and chart. Option Compare
' Text makes every String = and Like in this file case-insensitive, including the message-type
' matches in LoadStatsGraph.
Option Compare Text

Imports DevExpress.Office.Utils
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Oracle.ManagedDataAccess.Client
Imports System.ComponentModel
Imports System.Configuration
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports CCMService.Common

Partial Public Class FrmDalvezoImporting
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Set only by GetCurrentFirm, from the first cell of its single-row result.
    ''' </summary>
    Dim FirmNumber As String = String.Empty
    Dim lcfthostname As String = ""

    ''' <summary>
    ''' A new FileInfo is built from the box text on every read, so callers always see the current
    ''' path and never a cached one.
    ''' </summary>
    Public ReadOnly Property XmlFileInfo As System.IO.FileInfo
        Get
            Return New System.IO.FileInfo(butedit_ImportFile.Text)
        End Get
    End Property

    Public Sub New()
        ' The wait form is raised before the designer runs and is lowered in the Shown handler.
        ' OnInitialise catches its own exceptions, so the form still reaches Shown when
        ' initialisation fails.
        WaitForm.Instance("Loading...") = True

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        OnInitialise()
    End Sub

    Private Sub FrmDalvezoImporting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub FrmDalvezoImporting_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The question is asked on every close, including the Exit bar button. Yes re-enables the
        ' menu item that opened this form, and No cancels the close so all entered state stays.
        If XtraMessageBox.Show(" Do You Want To Exit ?   ", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            frmMenu.mnuImpDalvezoXml.Enabled = True
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmDalvezoImporting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The reset only works while the download button is enabled. OnImport enables it after a
        ' successful procedure call, and OnImportLoad disables it again.
        If e.KeyCode = Keys.Escape And but_downloadResp.Enabled = True Then
            If generalmodule.ZensatroShowMessage("Clear Form Details ? ", , MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me) = System.Windows.Forms.DialogResult.No Then
                Exit Sub : End If : OnImportLoad()
        End If
    End Sub

    Private Sub FrmDalvezoImporting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblRejectcount.Text = 0
        lblSuccesscount.Text = 0
        ' Visibility of the radio group and the modified-flag box depends only on this
        ' company-info entry. Codes other than these two leave the radio group at its designer
        ' visibility.
        If generalmodule.gCompanyinfo(16) = "0022" Then
            RadioGrpImportInv.Visible = True
        End If
        If generalmodule.gCompanyinfo(16) = "0035" Then
            chkModifiedFlag.Visible = True
        Else
            chkModifiedFlag.Visible = False

        End If
    End Sub

    Private Sub FrmDalvezoImporting_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        WaitForm.Instance("Loading...") = False
    End Sub

    Private Sub txt_RespFile_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txt_RespFile.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter in the response-file name box starts a full import, not a download.
            OnImport()
        End If
    End Sub

    Private Sub butSubmit_Click(sender As Object, e As EventArgs) Handles butSubmit.Click
        OnSubmit()
    End Sub

    '09/09/2013 file drag and drop starts here
    Private Sub butedit_ImportFile_ButtonClick_1(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles butedit_ImportFile.ButtonClick
        Dim ofd As New OpenFileDialog()
        Try
            If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                butedit_ImportFile.Text = ofd.FileName
                LoadFileInBrowser(ofd.FileName)
            End If
        Finally
            ofd.Dispose()
        End Try
    End Sub

    Private Sub butedit_ImportFile_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles butedit_ImportFile.DragDrop
        ' Drops that carry no file list are ignored, and only the first dropped file is used.
        If (Not e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            Exit Sub
        End If
        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
        butedit_ImportFile.EditValue = files(0)
        LoadFileInBrowser(CStr(butedit_ImportFile.EditValue))
    End Sub

    Private Sub butedit_ImportFile_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles butedit_ImportFile.DragEnter
        'It will enable the enter event of textbox and if the put data  is not FileDrop type
        e.Effect = CType(IIf(e.Data.GetDataPresent(DataFormats.FileDrop), DragDropEffects.Copy, DragDropEffects.None), System.Windows.Forms.DragDropEffects)
    End Sub

    Private Sub butedit_ImportFile_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        If fileDlgXml.ShowDialog = Windows.Forms.DialogResult.OK Then
            butedit_ImportFile.EditValue = fileDlgXml.FileName
            LoadFileInBrowser(CStr(butedit_ImportFile.EditValue))
        End If
    End Sub

    Private Sub butedit_ImportFile_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles butedit_ImportFile.KeyDown
        If e.KeyCode = Keys.Enter Then
            LoadFileInBrowser(CStr(butedit_ImportFile.EditValue))
        End If
    End Sub
    '09/09/2013 file drag and drop ends here 

    Private Sub hylnkSampleFile_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink
        ' Item1 decides whether anything is previewed, and Item2 is the path handed to the
        ' preview.
        Dim retStatus = New DalvezoImportSampleXml().SaveDalvezoImportSample(Nothing)
        If retStatus.Item1 Then
            LoadFileInBrowser(retStatus.Item2)
        End If
    End Sub

    Private Sub but_Import_Click(sender As Object, e As EventArgs) Handles but_Import.Click

        OnImport()
        ' Statuscount runs even when OnImport returned early on failed validation, transfer or
        ' procedure call.
        Statuscount()
    End Sub

    Private Sub but_downloadResp_Click(sender As Object, e As EventArgs) Handles but_downloadResp.Click
        DownloadRespFile()
    End Sub

    Private Sub dckpnl_Stats_Expanded(sender As Object, e As DevExpress.XtraBars.Docking.DockPanelEventArgs) Handles dckpnl_Parameter.Expanded
        ' The order matters because the user query filters on the client text and the file query
        ' on both client and user text.
        FillClientCode()
        FillUserName()
        FillFileName()
    End Sub

    '01/09/2014
    Private Sub cboClientCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboClientCode.SelectedIndexChanged
        ' cboUser keeps its text here, so a previously chosen user still filters the refreshed
        ' file-name list.
        FillUserName()
        FillFileName()
    End Sub

    Private Sub cboUser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboUser.SelectedIndexChanged
        FillFileName()
    End Sub
    '01/09/2014

    Private Sub butRefresh_Click(sender As Object, e As EventArgs) Handles butRefresh.Click
        FillClientCode()
        FillUserName()
        FillFileName()
    End Sub

    Private Sub grVwImportStats_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles grVwImportStats.PopupMenuShowing
        If Not e.Menu Is Nothing Then
            Dim enableItem As Boolean = False
            ' A new export item is added each time the menu opens. It is enabled only when the
            ' grid is bound to a DataTable with at least one row.
            Dim item As New DevExpress.Utils.Menu.DXMenuItem("Export to Excel", AddressOf but_ExportExcel, ImageCollectionNewM.Images(0))
            If Not grconImportStats.DataSource Is Nothing Then
                If Not (TryCast(grconImportStats.DataSource, DataTable)).Rows.Count <= 0 Then
                    enableItem = True
                End If
            End If
            item.Enabled = enableItem
            DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(item)
        End If
    End Sub

    Private Sub but_ExportExcel(sender As Object, e As EventArgs)
        ' Exports the same grid view as the Excel bar button.
        FrmSpreadSheet.ShowDocument(grVwImportStats, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    Private Sub BarButtonItem3_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_Exit.ItemClick
        Me.Close()
    End Sub

    Private Sub BarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbut_Excel.ItemClick
        FrmSpreadSheet.ShowDocument(grVwImportStats, Me, True, Nothing, Nothing, False, False, False)
    End Sub

#Region "MyRegions"

    Private Sub LoadFileInBrowser(ByVal fileFullName As String)
        ' The preview is blanked first, so an empty or missing path leaves it blank instead of
        ' showing the previous file. Only an existing file switches to the file tab.
        webbrwXmlData.DocumentText = String.Empty
        If String.IsNullOrEmpty(fileFullName) Then
            Exit Sub
        End If
        If Not System.IO.File.Exists(fileFullName) Then
            Exit Sub
        Else
            tabctrl_Stats.SelectedTabPage = tabpgFile
            webbrwXmlData.Navigate(fileFullName)
        End If
    End Sub

    Private Sub OnInitialise()
        Try
            ' Creates the tooltip and file-transfer helpers held by the rest of this partial
            ' class. Any exception is logged and passed to CatchOperations so the constructor
            ' still completes.
            ccmToolTip = New CCMToolTipCtrl()
            fileTransfer = New CCMFileTransfer()

            Me.Location = New Point(0, 0)
            Call generalmodule.SetGridFeatures(Me.grVwImportStats)
            Me.grVwImportStats.OptionsCustomization.AllowGroup = True
            OnImportLoad()
        Catch ex As Exception
            Call Logger.WriteLog(LogCategory.Err, ex.Message)
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub OnImportLoad()
        butedit_ImportFile.Text = String.Empty
        ' "Response.txt" is the default name used by DownloadRespFile when the user does not
        ' change it.
        txt_RespFile.Text = "Response.txt"
        but_downloadResp.Enabled = False
        webbrwXmlData.DocumentText = String.Empty
        dckpnl_Import.Show()
        tabctrl_Stats.SelectedTabPage = tabpgGrid
        but_downloadResp.Enabled = False
        dte_Fromdate.EditValue = Nothing
        dte_Todate.EditValue = Nothing
        cboClientCode.SelectedIndex = -1
        ' Index 0 assumes cboHolder already holds at least one item when this runs.
        cboHolder.SelectedIndex = 0
        cboUser.SelectedIndex = -1
        cboFileName.SelectedIndex = -1
        rdogrpStatus.SelectedIndex = 1 'Successful upload
    End Sub

    Private Sub DownloadRespFile()
        Dim frmFolderDlg As New FolderBrowserDialog()

        Try
            Try
                If frmFolderDlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    ' Joining with a backslash doubles it when a drive root such as C:\ is chosen,
                    ' giving "C:\\Response.txt"; such a path is joined without the extra one.
                    Dim respFilePath As String = frmFolderDlg.SelectedPath & "\" & txt_RespFile.Text
                    If (frmFolderDlg.SelectedPath.EndsWith("\")) Then
                        respFilePath = frmFolderDlg.SelectedPath & txt_RespFile.Text
                    End If
                    Logger.WriteLog(LogCategory.Inf, " DownloadRespFile Response file path :- " & respFilePath)
                    ' The port is read with Val, so text like "21x" gives 21 and non-numeric text
                    ' gives 0. On failure the message is shown, but the preview call still runs
                    ' and simply blanks the browser if no file was written.
                    If Not (Ftp_Download(respFilePath, Nothing, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "DOCUMENT", True)) Then
                        ZensatroShowMessage("Unable to save Response File .",, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    End If
                    LoadFileInBrowser(respFilePath)
                End If
                ' The audit entry is written even when the folder dialog was cancelled, because it
                ' sits outside the If.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMenu.mnuImpDalvezoXml)
            Catch ex As Exception
                generalmodule.CatchOperations(ex, Me)
            End Try
        Finally
            frmFolderDlg.Dispose()
        End Try

    End Sub

    Private Sub OnImport()
        Try
            Dim respFilePath As String
            If (ValidateBeforeImport() = False) Then
                Exit Sub
            End If

            ' The rewrite runs before the wait form appears. Malformed XML therefore goes straight
            ' to the Catch without the wait form ever being shown.
            ChangeEncodingToAnsi()
            WaitForm.Instance("Importing...", Me) = True

            ' When the ImageZipTransfer setting exists, a fixed zip from the application folder is
            ' sent instead of the chosen XML. Its result is not examined, so the flow continues to
            ' CallProcedure either way.
            If Not (ConfigurationManager.AppSettings("ImageZipTransfer") Is Nothing) Then
                Ftp_Transfer(System.AppDomain.CurrentDomain.BaseDirectory & "MAG_164_15_Form.zip", gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "DOCUMENT")
            Else
                If (Not Ftp_Transfer(XmlFileInfo.FullName, gcHostname, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), "DOCUMENT")) Then
                    WaitForm.Instance("Loading...") = False
                    ZensatroShowMessage("Unable to transfer Xml file through ftp.",, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Exit Sub
                End If
            End If

            respFilePath = String.Empty
            ' The value respFilePath holds after this call becomes the success message text.
            If Not CallProcedure(respFilePath) Then
                WaitForm.Instance("Loading...") = False
                Exit Sub
            Else
                WaitForm.Instance("Loading...") = False
                ZensatroShowMessage(respFilePath,, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                but_downloadResp.Enabled = True
                LoadStatsData()
            End If
            ' Reached only on success, because both failure branches exit before this line.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Import, frmMenu.mnuImpDalvezoXml)
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub LoadStatsData()
        tabctrl_Stats.SelectedTabPage = tabpgGrid
        Dim dtData As DataTable = Nothing
        ' dtData is filled through the ByRef argument and stays Nothing if no table comes back,
        ' which LoadStatsGraph tolerates.
        GetStatsData(dtData)
        HideDockPnlStats()
        LoadStatsGrid(dtData)
        LoadStatsGraph(dtData)
        If Not dtData Is Nothing Then
            dtData.Dispose()
        End If
    End Sub

    Private Sub HideDockPnlStats()
        ' BeginUpdate and EndUpdate apply the dock changes as one batch. The parameter panel is
        ' switched to auto-hide and collapsed at once so the grid gets the space.
        dockmgrStats.BeginUpdate()
        dckpnl_Parameter.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        dckpnl_Parameter.HideImmediately()
        dockmgrStats.EndUpdate()
    End Sub

    Private Sub GetStatsData(ByRef dtData As DataTable)
        Dim query As String = GetStatsQuery()
        ' The appended text begins with "and", so the base query from GetStatsQuery has to end
        ' inside a where clause. The subquery picks the latest transaction id logged today for
        ' this user and file name. Only the name is used, not the folder, so two same-named files
        ' imported on one day resolve to whichever ran last. Informational and Failed rows are
        ' selected for the Success and Failed bars drawn from this data. Quotes are doubled to keep
        ' names with apostrophes inside the string literals.
        query = query & "      and ntransactionid = " & _
                        "       (select max(ntransactionid) " & _
                        "          from tblimportlog where cuser = '" & Replace(gcUserId, "'", "''") & "' and " & _
                        "                              cfilename = '" & XmlFileInfo.Name.Replace("'", "''") & "' and " & _
                        "                              trunc(ddate) = trunc(sysdate)) " & _
                        "  and cmessage_type in ('Informational', 'Failed') " & _
                        "  and cuser = '" & Replace(gcUserId, "'", "''") & "' " & _
                        "  and cfilename ='" & XmlFileInfo.Name.Replace("'", "''") & "' " & _
                        "  and trunc(ddate) = trunc(sysdate) " & _
                        " order by ntransactionid,nholder "
        ' GetDataTable receives the full concatenated SQL text, with user and file name embedded
        ' as quoted literals.
        dtData = GetDataTable(query)
    End Sub

    Private Sub LoadStatsGrid(ByRef dtData As DataTable)
        grconImportStats.DataSource = dtData
        ' The bound table must contain TRANDATE, FILENAME, TRANSACTIONID and CLIENTCODE. Grouping
        ' nests date, then file, then transaction.
        grVwImportStats.Columns.Item("TRANDATE").GroupIndex = 0
        grVwImportStats.Columns.Item("FILENAME").GroupIndex = 1
        grVwImportStats.Columns.Item("TRANSACTIONID").GroupIndex = 2
        grVwImportStats.ExpandAllGroups()
        grVwImportStats.Columns.Item("CLIENTCODE").BestFit()
    End Sub

    Private Sub LoadStatsGraph(ByRef dtData As DataTable)
        Dim stChartTitle As ChartTitle
        ' An empty or missing table leaves the previous chart series untouched.
        If dtData Is Nothing Then
            Exit Sub
        End If
        If dtData.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim pSuccess As New Series("Success", ViewType.StackedBar3D)
        Dim pFailed As New Series("Failed", ViewType.StackedBar3D)


        ' Anonymous types with Key properties compare by value, so Distinct yields one entry per
        ' date, transaction and file triple. Because ddate keeps its time part, one transaction
        ' logged at two different times produces two bars. Row.Field(Of Decimal) fails on a null
        ' ntransactionid.
        Dim newList = (From row In dtData _
                     Select New With { _
                        Key .TranDate = row.Field(Of DateTime)("ddate"), _
                        Key .TranId = row.Field(Of Decimal)("ntransactionid"), _
                        Key .FileName = row.Field(Of String)("CFILENAME") _
                     }).Distinct() ' removing duplicates

        For Each row In newList
            Dim tranId As Object = row.TranId
            Dim fileName As Object = row.FileName
            ' In a custom format the "/" becomes the current culture's date separator.
            Dim sDate As String = row.TranDate.ToString("dd/MM/yyyy")
            Dim argument = String.Format("Trans : {0}{3}Date : {1}{3}FileName : {2}", tranId, sDate, fileName, Environment.NewLine)
            ' Example: transaction 105 with 8 Informational and 2 Failed rows gives one argument
            ' with 8 in Success and 2 stacked above it in Failed. Option Compare Text makes
            ' "informational" match as well.
            Dim sCnt As Integer = (From row1 In dtData _
                                Where row1.Field(Of Decimal)("ntransactionid") = tranId _
                                  And row1.Field(Of DateTime)("ddate") = row.TranDate _
                                  And row1.Field(Of String)("CFILENAME") = fileName _
                                  And row1.Field(Of String)("CMESSAGE_TYPE") = "Informational" _
                                Select row1).Count

            Dim fCnt As Integer = (From row1 In dtData _
                                Where row1.Field(Of Decimal)("ntransactionid") = tranId _
                                  And row1.Field(Of DateTime)("ddate") = row.TranDate _
                                  And row1.Field(Of String)("CFILENAME") = fileName _
                                  And row1.Field(Of String)("CMESSAGE_TYPE") = "Failed" _
                                  Select row1).Count

            ' Both series get a point for every argument, so each stacked bar has a Success part
            ' and a Failed part, possibly zero.
            pSuccess.Points.Add(New SeriesPoint(argument, New Double() {sCnt}))
            pFailed.Points.Add(New SeriesPoint(argument, New Double() {fCnt}))
        Next

        ' Series and titles are cleared before being re-added, so repeated loads replace the chart
        ' rather than stacking duplicates.
        chrtctrl_Import.Series.Clear()
        chrtctrl_Import.Series.AddRange(New Series() {pSuccess, pFailed})
        ' View is typed as the base series view. It converts to StackedBar3DSeriesView only
        ' because both series were created as StackedBar3D.
        SettingToView(pSuccess.View)
        SettingToView(pFailed.View)

        chrtctrl_Import.Titles.Clear()
        stChartTitle = New ChartTitle()
        stChartTitle.Text = " Dalvezo Data Import "
        chrtctrl_Import.Titles.Add(stChartTitle)

        chrtctrl_Import.Legend.Visible = True

    End Sub

    Private Sub SettingToView(ByRef vw As StackedBar3DSeriesView)
        ' Auto depth is turned off so the fixed 0.2 depth and width hold however many bars are
        ' drawn.
        vw.BarDepthAuto = False
        vw.BarDepth = 0.2
        vw.BarWidth = 0.2
        vw.Transparency = 0
        vw.Model = DevExpress.XtraCharts.Bar3DModel.Box
        vw.ShowFacet = False
    End Sub

    Private Sub FillClientCode()
        ' Grouping by cclientcode yields one row per distinct code, including a null code if any
        ' rows have one.
        Dim query As String = " select cclientcode as ""ClientCode"" from tblimportlog group by cclientcode "
        Dim dtData As DataTable = GetDataTable(query)
        Dim cColl As Object() = (From row In dtData Select row.Field(Of Object)("ClientCode")).ToArray()
        cboClientCode.Properties.Items.Clear()
        ' The list is cleared before AddRange, so a refresh replaces the items instead of
        ' appending duplicates.
        cboClientCode.Properties.Items.AddRange(cColl)
        dtData = Nothing
    End Sub

    Private Sub FillUserName()
        Dim query As String = " select cuser as ""UserName"" from tblimportlog "
        ' Without a client text every user in the log is listed, and with one only that client's
        ' users.
        If Not String.IsNullOrEmpty(cboClientCode.Text.Trim()) Then
            query = query & " where cclientcode = '" & cboClientCode.Text.Trim().Replace("'", "''") & "' "
        End If
        query = query & " group by cuser "
        Dim dtData As DataTable = GetDataTable(query)
        Dim cColl As Object() = (From row In dtData Select row.Field(Of Object)("UserName")).ToArray()
        cboUser.Properties.Items.Clear()
        cboUser.Properties.Items.AddRange(cColl)
        dtData = Nothing
    End Sub

    Private Sub FillFileName(Optional ByVal clientcode As String = Nothing, Optional ByVal username As String = Nothing)
        Dim query As String = " select cfilename as ""FileName"" from tblimportlog "
        ' The "1=1" lets each optional filter begin with "and". For example, client AB and no user
        ' gives "where 1=1 and cclientcode = 'AB' group by cfilename".
        query = query & " where 1=1 "
        If Not String.IsNullOrEmpty(cboClientCode.Text.Trim()) Then
            query = query & " and cclientcode = '" & cboClientCode.Text.Trim().Replace("'", "''") & "' "
        End If
        If Not String.IsNullOrEmpty(cboUser.Text.Trim()) Then
            query = query & " and cuser = '" & cboUser.Text.Trim().Replace("'", "''") & "' "
        End If
        query = query & " group by cfilename "
        Dim dtData As DataTable = GetDataTable(query)
        Dim cColl As Object() = (From row In dtData Select row.Field(Of Object)("FileName")).ToArray()
        cboFileName.Properties.Items.Clear()
        cboFileName.Properties.Items.AddRange(cColl)
        dtData = Nothing
    End Sub

    Private Sub OnSubmit()
        Dim dtData As DataTable
        ' Unlike the import path, this leaves the parameter panel open and does not restrict
        ' results to today or the current user unless GetSubmitQuery does.
        If Not ValidateOnSubmit() Then Exit Sub
        WaitForm.Instance("Loading...") = True
        dtData = GetDataTable(GetSubmitQuery())
        tabctrl_Stats.SelectedTabPage = tabpgGrid
        LoadStatsGrid(dtData)
        LoadStatsGraph(dtData)
        WaitForm.Instance("Loading...") = False
        If Not dtData Is Nothing Then
            dtData.Dispose()
        End If
    End Sub

    Private Sub GetCurrentFirm()
        ' An aggregate with no group by always returns exactly one row, even when the join matches
        ' nothing, so Rows(0) exists and holds a null in that case.
        Dim query As String = "select  nvl(max(cdefaultfirm),null) " & _
                              "  from tblparameter  " & _
                              "inner join tblfirmcreation@cmldlink on tblparameter.cdefaultfirm = " & _
                              "                                        tblfirmcreation.cuserfirmcode "
        Dim dtData As DataTable = GetDataTable(query)

        ' CheckForNull turns the possibly null cell into the String stored in FirmNumber.
        FirmNumber = generalmodule.CheckForNull(Of String)(dtData.Rows(0)(0))
    End Sub

    ''' <summary>
    ''' Reads the file as UTF-8 when its bytes are valid UTF-8, otherwise as Windows-1252, then overwrites the same file
    ''' in place as UTF-8. The file sent by FTP afterwards is this rewritten copy, not the user's
    ''' original bytes.
    ''' </summary>
    Private Sub ChangeEncodingToAnsi()
        ' UTF8Encoding(False) writes no byte-order mark, so the rewritten file starts directly
        ' with the declaration.
        Dim newUtf8Encoder As New UTF8Encoding(False)
        Dim requiredEncoder As Encoding
        requiredEncoder = Encoding.GetEncoding(1252)

        'reading entire file content in string from File
        Dim fileBytes As Byte() = System.IO.File.ReadAllBytes(XmlFileInfo.FullName)
        Dim originalFileContent As String
        Try
            ' The second argument makes invalid UTF-8 throw DecoderFallbackException, for example
            ' a lone accented byte saved by a Windows-1252 editor, and that triggers the 1252
            ' fallback.
            originalFileContent = New UTF8Encoding(False, True).GetString(fileBytes)
        Catch ex As DecoderFallbackException
            originalFileContent = requiredEncoder.GetString(fileBytes)
        End Try
        ' GetString keeps a leading byte-order mark as U+FEFF. It is removed so Parse sees the
        ' declaration or root element first.
        originalFileContent = originalFileContent.TrimStart(ChrW(&HFEFF))

        'load the original content string in XDocument after removing ProcessingInstruction
        Dim newXdoc = XDocument.Parse(originalFileContent)

        'prepare the new process instruction element
        Dim XMLInstructionElement = "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf

        'add the new element along with XDocument content 
        Dim xmlStrWithPrcInstru = XMLInstructionElement & newXdoc.ToString
        ' The user's own file is overwritten. After an import the file on disk is the reformatted
        ' UTF-8 version.
        File.WriteAllText(XmlFileInfo.FullName, xmlStrWithPrcInstru, newUtf8Encoder)
    End Sub

#End Region

End Class
