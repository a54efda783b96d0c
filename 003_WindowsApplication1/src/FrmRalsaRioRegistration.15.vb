' Drives a client registration screen with a toolbar, lookups for firm, exchange, branch, client
' and category, a client list with per-row and select-all selection, and an export-detail grid.
' Choosing a firm fills the exchange and branch lookups, and closing the branch lookup refills the
' client list, so the filters should be set in that order. Toolbar clicks are routed by item name
' to refresh, CSV export, API upload, Excel, import or exit. Export and API upload share the flags
' booluploadapi, bool50file and lnnooffiles, which are set just before OnExport. Option Compare
' Text makes the = and <> string tests in this file ignore case.
Option Compare Text
Imports CP.UIComponent
#Disable Warning BC42016, BC42105, BC42106, BC42107 ' Conversion from object to type
#Disable Warning BC42016, BC42105, BC42106, BC42107 ' Conversion from object to type
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports CCMService.Entity
Imports Renci.SshNet
Imports System.Security.Permissions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars.Forms
Imports System.Math
Imports DevExpress.Utils.Frames
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.LayoutView
Imports System.DirectoryServices
Imports DevExpress.XtraGrid.Views.Card
Imports System.Security.Principal
Imports CCMService.DataProvider
Imports System.Text.Json
Imports System.Web.Script.Serialization
Imports System.Web
Imports TORVEDOR.Enumeration

Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Returns the text that starts 10 characters after "Ref.No:", or an empty string when the
    ''' marker is absent. For "Failed Ref.No:   ABC123" the marker is at index 7, so the substring
    ''' starts at 17 and gives "ABC123". A message that ends within 10 characters of the marker's
    ''' start makes Substring throw.
    ''' </summary>
    Private Function GetMessageDetails(pcErrMsg As String) As Tuple(Of String)
        Dim tupData As New Tuple(Of String)(String.Empty)
        Dim lcMsg As String = String.Empty
        ' String.Contains is ordinal and case-sensitive, so Option Compare Text has no effect on
        ' this test.
        If pcErrMsg.Contains("Ref.No:") Then
            lcMsg = pcErrMsg.Substring(pcErrMsg.IndexOf("Ref.No:") + 10)
        End If
        tupData = New Tuple(Of String)(lcMsg)
        Return tupData
    End Function

    ''' <summary>
    ''' Re-enables the menu item that the Menu property exposes, so the screen can be opened again
    ''' after it closes.
    ''' </summary>
    Private Sub FrmRalsaRioRegistration_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        mnulduccregistration.Enabled = True
        Finalize()
    End Sub

    Private Sub FrmRalsaRioRegistration_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Me.FrmOnKeyDown(e)
    End Sub

    Private Sub FrmRalsaRioRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = 5
        Me.Left = 0
        mCucat = ""
        ' Names of controls that are handed to LD_ToolBar together with the bar manager and bar.
        Dim lstarray As New ArrayList
        With lstarray
            .Add("leFirmname")
            .Add("leexchange")
            .Add("dteditstartOpening")
            .Add("dteditendOpening")
            .Add("leclient")
            .Add("leucccategory")
        End With

        Try
            InitGridView(grvwClientList)
            InitGridView(grVwRejection)
            InitGridView(grVwExportDetail)
            mclstoolbar.LD_ToolBar(Me, Me.barMgrUcc, Me.Bar4, lstarray)
            grvwClientList.OptionsBehavior.Editable = False
            With Me.CmbBulkUccOption
                .Properties.Items.Clear()
                ' The blank first entry lets the combo start with no bulk option chosen.
                .Properties.Items.Add("")
                .Properties.Items.Add("New UCC")
                .Properties.Items.Add("Cancellation of UCC")
                .Properties.Items.Add("Surrendered By Client")
                .Properties.Items.Add("UCC Transfer to other Exchange")
                .Properties.Items.Add("Cancellation On Death")
                .Properties.Items.Add("Modification")
                .Properties.Items.Add("Cancellation due to inactivity")
                .Properties.Items.Add("UCC De-registration")
                .Properties.Items.Add("Minor Attaining Majority")
                .Properties.Items.Add("UCC Transfer between AR")
                .Properties.Items.Add("Mutual Fund Banker to Banker")
                .Properties.Items.Add("UCC Transfer from one Exchange to another Exchange")
                .Properties.Items.Add("Cancellation of Debt Scripts")
                .Properties.Items.Add("UCC Transfer from BRANCH TO BRANCH with FIRM")
                .Properties.Items.Add("Declaration for Re-Map of Code")
                .Properties.Items.Add("UCC Transfer within Branches of the firm")
                .Properties.Items.Add("NRI to ResidentIndian to NRI")
                .Properties.Items.Add("Reserved Option 1")
                .Properties.Items.Add("Reserved Option 2")
                .Properties.Items.Add("Reserved Option 3")
                .Properties.Items.Add("Others")
            End With
            ' The category lookup stays disabled until "Modification" is chosen, as handled in
            ' CmbBulkUccOption_Validating.
            Me.leucccategory.Enabled = False
            OnFrmUccLoad()
            Me.cmbOption.Text = "EXCHANGE WISE"

            ' Builds the upload-status table with six string columns. The group-row drawing of
            ' grVwExportDetail reads the EXCHANGE, SUCCESSCOUNT and FAILEDCOUNT fields from it.
            modataAPIuploadstatus = New DataTable
            Dim dccolexchange = modataAPIuploadstatus.Columns.Add("EXCHANGE", GetType(String))
            Dim dccolfailecount = modataAPIuploadstatus.Columns.Add("FAILEDCOUNT", GetType(String))
            Dim dccolsuccesscount = modataAPIuploadstatus.Columns.Add("SUCCESSCOUNT", GetType(String))
            modataAPIuploadstatus.Columns.Add("API_LOG", GetType(String))
            Dim dccolfilename = modataAPIuploadstatus.Columns.Add("FILENAME", GetType(String))
            Dim dccolupdatedon = modataAPIuploadstatus.Columns.Add("UPDATED_DT", GetType(String))
        Catch ex As Exception
            ' Any failure during setup is shown through ExceptionMessage, and the remaining setup
            ' steps are skipped.
            Call ExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub barMgrUcc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barMgrUcc.ItemClick
        Me.OnBarItemClick(e)
    End Sub

    Private Sub chkEditEntireBranch_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditEntireBranch.CheckedChanged
        ' Ticking "entire branch" locks the branch lookup, and CallPopup opens that lookup's
        ' popup.
        Me.leBranch.Enabled = Not Me.chkEditEntireBranch.Checked
        Me.leBranch.CallPopup()
    End Sub

    Private Sub chkEditEntireClient_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditEntireClient.CheckedChanged
        Me.leClient.Enabled = Not Me.chkEditEntireClient.Checked
        Me.leClient.CallPopup()
        ' The client list is refilled only when the user returns to picking clients individually.
        If Not Me.chkEditEntireClient.Checked Then
            Me.FillClientCode()
        End If
    End Sub
    ''' <summary>
    ''' Sets every row at once by replacing the "Selected" column instead of looping over the rows.
    ''' When ADO.NET adds a column with a DefaultValue, it fills all existing rows with that value,
    ''' so with 300 rows and the box ticked, all 300 become 1. The column moves to the end of the
    ''' table.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckedChanged
        Dim tbclient As DataTable = TryCast(Me.grconClientList.DataSource, DataTable)
        If tbclient Is Nothing Then
            Return
        End If

        ' An empty table leaves the checkbox toggled but changes nothing.
        If tbclient.Rows.Count = 0 Then Exit Sub

        ' The value is Decimal 1 or 0, and it is converted to the original column's data type when
        ' used as the default.
        Dim nsame As Object = IIf(Me.chkSelectAll.Checked, 1D, 0D)
        Dim dccol As New DataColumn(tbclient.Columns("Selected").ColumnName, tbclient.Columns("Selected").DataType)
        dccol.DefaultValue = nsame
        tbclient.Columns.Remove(tbclient.Columns("Selected").ColumnName)
        tbclient.Columns.Add(dccol)
        Me.grconClientList.DataSource = tbclient
        Me.grconClientList.RefreshDataSource()
        Me.SetSelectedCount()
    End Sub

    Private Sub chkselectedclient_CheckedChanged(sender As Object, e As EventArgs) Handles chkselectedclient.CheckedChanged
        ' When the box is ticked, the grid becomes writable but the columns at positions 2 to 4
        ' are locked, so only the other columns, such as the selection checkbox, can be edited.
        ' When it is cleared, the whole grid is read-only and select-all is disabled. This relies
        ' on the column order.
        Me.grvwClientList.OptionsBehavior.ReadOnly = Not chkselectedclient.Checked
        Me.grvwClientList.Columns(2).OptionsColumn.AllowEdit = Not chkselectedclient.Checked
        Me.grvwClientList.Columns(3).OptionsColumn.AllowEdit = Not chkselectedclient.Checked
        Me.grvwClientList.Columns(4).OptionsColumn.AllowEdit = Not chkselectedclient.Checked
        Me.chkSelectAll.Enabled = chkselectedclient.Checked
    End Sub

    Private Sub leFirmname_Closed(sender As Object, e As ClosedEventArgs) Handles leFirmname.Closed
        ' Exchange and branch lookups are filled only once a firm has been chosen.
        If Me.leFirmname.EditValue.Equals(String.Empty) Then
        Else
            Me.FillExchangeCode()
            Me.FillBranchCode()
        End If
    End Sub

    Private Sub leBranch_Closed(sender As Object, e As ClosedEventArgs) Handles leBranch.Closed
        ' Refilling clients when the branch closes keeps the client choices tied to the current
        ' branch.
        Me.FillClientCode()
    End Sub
    Private Sub Repochkld_CheckedChanged(sender As Object, e As EventArgs) Handles Repochkld.CheckedChanged
        ' PostEditor commits the checkbox value to the row and UpdateCurrentRow pushes it to the
        ' data source, so SelectedClientCount sees the new state.
        Dim b As Boolean = grvwClientList.PostEditor
        Me.grvwClientList.UpdateCurrentRow()
        ' need to avoid infinite recursion!
        RemoveHandler chkSelectAll.CheckedChanged, AddressOf chkSelectAll_CheckedChanged
        ' Clearing any row clears select-all. Ticking a row sets select-all only when every row is
        ' selected, for example 50 of 50. With the handler detached, setting the box does not
        ' rebuild the "Selected" column and wipe the user's individual choices.
        If Not TryCast(sender, DevExpress.XtraEditors.CheckEdit).Checked Then
            Me.chkSelectAll.Checked = False
        ElseIf TryCast(sender, DevExpress.XtraEditors.CheckEdit).Checked Then
            If SelectedClientCount() = Me.grvwClientList.DataRowCount Then
                Me.chkSelectAll.Checked = True
            End If
        End If
        ' The handler is reattached so that later user clicks on select-all still take effect.
        AddHandler chkSelectAll.CheckedChanged, AddressOf chkSelectAll_CheckedChanged
        Me.SetSelectedCount()
    End Sub

    Private Sub leExchange_Popup(sender As Object, e As EventArgs) Handles leExchange.Popup
        ' The table name sent to CheckFirmNo_Blank depends on the sender: "exchange", "branch", or
        ' empty for any other control.
        Dim tableName As String = String.Empty
        If sender.Equals(leExchange) Then
            tableName = "exchange"
        ElseIf sender.Equals(leBranch) Then
            tableName = "branch"
        End If
        Dim blncheckfirm As Boolean = Me.CheckFirmNo_Blank(sender, tableName)
    End Sub

    Private Sub legridClient_Popup(sender As Object, e As EventArgs) Handles leClient.Popup
        ' Runs the same firm check as the exchange lookup, with the "client" table name.
        Dim blncheckfirm As Boolean = Me.CheckFirmNo_Blank(sender, "client")
        If blncheckfirm = False Then


        End If
    End Sub

    Private Sub grvwClientList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwClientList.RowCellClick
        Me.CheckSelectedRow()
    End Sub

    Private Sub grvwClientList_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwClientList.KeyDown
        ' The Space key toggles the current row through CheckSelectedRow, just as a cell click
        ' does, and does nothing when no row is selected.
        If Me.grvwClientList.SelectedRowsCount = 0 Then Exit Sub
        If Not e.KeyCode.Equals(Keys.Space) Then Exit Sub
        Me.CheckSelectedRow()
    End Sub

    Private Sub chkEditEntireDt_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditEntireDt.CheckedChanged
        ' Ticking "entire date" disables both opening-date editors. Both are cleared on every
        ' toggle, so dates previously entered are lost either way.
        Me.dteditStartOpening.Enabled = Not Me.chkEditEntireDt.Checked
        Me.dteditEndOpening.Enabled = Not Me.chkEditEntireDt.Checked
        Me.dteditStartOpening.Text = String.Empty
        Me.dteditEndOpening.Text = String.Empty
    End Sub

    Private Sub repButEditCopyLocal_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles repButEditCopyLocal.ButtonClick
        Me.OnRepCopyToLocal_Click()
    End Sub

    Private Sub chkmodifieddata_CheckedChanged(sender As Object, e As EventArgs) Handles chkmodifieddata.CheckedChanged
        If Not Me.chkmodifieddata.Checked Then
        End If
    End Sub

    Private Sub grVwExportDetail_CustomDrawGroupRow(sender As Object, e As RowObjectCustomDrawEventArgs) Handles grVwExportDetail.CustomDrawGroupRow
        ' Field names are reassigned on every draw so the three columns bind to the upload-status
        ' fields.
        Dim lvw As GridView = TryCast(sender, GridView)
        Dim ev As GridGroupRowInfo = TryCast(e.Info, GridGroupRowInfo)
        colExchange1.Visible = True
        colExchange1.FieldName = "EXCHANGE"
        colSuccessCnt.FieldName = "SUCCESSCOUNT"
        colFailedCnt.FieldName = "FAILEDCOUNT"

        ' Only groups on the exchange column get the combined caption, for example "EXCHANGE
        ' NAME:X  SuccessCount:12      FailedCount:3", drawn in bold on light yellow. Each value
        ' and the final caption are written to the log.
        If ev.Column.Equals(colExchange1) Then
            Dim successCount As String = lvw.GetGroupRowValue(e.RowHandle, colSuccessCnt)
            Logger.WriteLog(LogCategory.Info, successCount)
            Dim FailedCount As String = lvw.GetGroupRowValue(e.RowHandle, colFailedCnt)
            Logger.WriteLog(LogCategory.Info, FailedCount)
            Dim exchangename As String = lvw.GetGroupRowValue(e.RowHandle, colExchange1)
            Dim value = String.Format("EXCHANGE NAME:{0}  SuccessCount:{1}      FailedCount:{2}", exchangename, successCount, FailedCount)
            e.Appearance.BackColor = Color.LightYellow
            e.Appearance.Font = New Font("Calibri", 9.0F, FontStyle.Bold)
            ev.GroupText = value
            Logger.WriteLog(LogCategory.Info, ev.GroupText)

            If ev IsNot Nothing Then
                Logger.WriteLog(LogCategory.Info, ev.GetType().FullName)
            End If
        End If
    End Sub

#Region "Toolbar Click"

    Private Sub OnBarItemClick(e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Dispatches on the item's Name. Because of Option Compare Text these tests ignore case,
        ' and names that match no branch do nothing.
        If e.Item.Name = "BtnRefresh" Then
            Me.FrmRefresh()
        ElseIf e.Item.Name = "BtnExportcsv" Then
            Me.FrmExport()
        ElseIf e.Item.Name = "BtnExcel" Then
            Me.FrmExcel()
        ElseIf e.Item.Name = "BtnClose" Then
            Me.FrmExit()
        ElseIf e.Item.Name = "BtnImport" Then
            Me.FrmImport()
        ElseIf e.Item.Name = "BtnAPIUpload" Then
            Me.FrmAPIUpload()
        End If

    End Sub


    Private Sub FrmRefresh()
        Me.OnRefresh()

    End Sub

    Private Sub FrmExport()
        ' CSV export resets to a single file, turns off the API and 50-file flags, and then
        ' exports.
        booluploadapi = False
        bool50file = False
        lnnooffiles = 1
        Me.OnExport(False)

    End Sub
    Private Sub FrmAPIUpload()
        ' API upload sets only booluploadapi, so bool50file and lnnooffiles keep whatever values
        ' they were last given.
        booluploadapi = True
        Me.OnExport(True)
    End Sub
    Private Sub FrmExcel()
        Me.OnExcel()

    End Sub

    Private Sub FrmExit()
        Me.OnExit()

    End Sub

    Private Sub FrmImport()
        Me.OnImport()
    End Sub

#End Region

#Region "IMenuDetails Members"

    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Returns the same menu item that FormClosed re-enables.
            Return mnulduccregistration
        End Get
    End Property

#End Region

    Private Sub leFirmname_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leFirmname.HandleCreated
        ' The firm lookup is filled as soon as its window handle exists, before the user can open
        ' it.
        FillFirmNumber()
    End Sub

    Private Sub leucccategory_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leucccategory.HandleCreated
        Dim strcategory As String = ""
        Dim key As String = ""
        Try
            With Me.leucccategory
                ' The categories are loaded only once, because a lookup that already has a data
                ' source is left as it is.
                If .Properties.DataSource Is Nothing Then
                    ' Loads active categories, leaving out codes 01 and 02.
                    strcategory = "select distinct catcode, catname  from trxfo.cpalc where catcode<>'01' and catcode<>'02' and active='Y'"
                    ' When activesysnooflogin is 1, a random number is appended as a SQL "--"
                    ' comment, so the query text changes each call without changing its result.
                    ' The plain and encrypted forms are logged, and the encrypted text is what
                    ' GetTable receives.
                    If activesysnooflogin = 1 Then
                        RandomNum = Rnd()
                        strcategory = strcategory + " -- " + RandomNum
                        Logger.WriteLog(LogCategory.Info, "SQL: " + strcategory)
                        strcategory = CommonCryptoEngine.EncryptSql(strcategory, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Info, "Encrypted SQL: " + strcategory)
                    End If
                    .Properties.DataSource = ObjDAL.GetTable(strcategory, ObjSysHash, strConstr, SysBaseProvider(0), key, activesysnooflogin).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New LookUpColumnInfo("CATCODE", 20, "CATEGORY Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("CATNAME", 20, "CATEGORY Code"))
                    ' The user sees CATCODE, but EditValue holds CATNAME, and the CATNAME column
                    ' is hidden in the popup.
                    .Properties.DisplayMember = "CATCODE"
                    .Properties.ValueMember = "CATNAME"
                    .Properties.Columns.Item(1).Visible = False
                End If
            End With
        Catch ex As Exception
            Call ExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub CmbBulkUccOption_Validating(sender As Object, e As CancelEventArgs) Handles CmbBulkUccOption.Validating
        ' The text is trimmed and compared without case, so only "Modification" enables the
        ' category lookup and hides chkmodifieddata. Any other option, including the blank one,
        ' does the reverse.
        If Me.CmbBulkUccOption.Text.Trim <> "Modification" Then
            Me.leucccategory.Enabled = False
            Me.chkmodifieddata.Visible = True
        Else
            Me.leucccategory.Enabled = True
            Me.chkmodifieddata.Visible = False
        End If
    End Sub
End Class
