' Runs a dashboard form that shows account-opening totals and four status grids for a chosen date
' range, and opens detail dialogs when a grid cell is clicked. A refresh click calls cleardata,
' reads the totals, and then loads the client-status, UCC open, UCC modify and KRA grids. Each
' loader builds SQL through clsDashboard, runs it through oCommon.GetItemsFromQuery, binds the
' result and styles the grid with setgridfeatures_dashboard. A second cell click in a grid builds
' a detail query through clsDashboard or clsClientReports and shows the rows in a modal
' frmgriddata. The shared rowclick counter and four public Boolean flags control when detail
' dialogs open and which grids are cleared and reloaded. Option Compare Text makes every "="
' string comparison here case-insensitive, so upper-cased column text still matches mixed-case
' literals such as "Client Name".
Option Compare Text

Imports CCMService.Common
Imports DevExpress
Imports Microsoft.VisualBasic.PowerPacks
Imports TORVEDOR
Imports CCMService.Authentication
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Dashboard form: its date pickers set the range for every query, and the grids are filled only
''' when Refresh is clicked.
''' </summary>
Public Class frmdashboard
    Private isLoaded As Boolean
    ''' <summary>
    ''' Only stopped, in cmdClose_Click, before the form disposes itself.
    ''' </summary>
    Private timer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer()
    ''' <summary>
    ''' Fixed at 1 and passed unchanged to every query builder in this class, both for the summaries
    ''' and for the drill-downs.
    ''' </summary>
    Dim cbodslsubsequent As Integer = 1
    Dim ObjclsReport As clsReport
    Dim objDashboard As TORVEDOR.clsDashboard = New TORVEDOR.clsDashboard
    Dim objClientReports As TORVEDOR.clsClientReports = New TORVEDOR.clsClientReports
    ''' <summary>
    ''' When True, cleardata leaves the client-status grid as it is and Refresh_dashboarddata skips
    ''' reloading it; the same holds for the next three flags and their grids.
    ''' </summary>
    Public boolclientstatus As Boolean = False
    Public boolkrastatus As Boolean = False
    ''' <summary>
    ''' Set to True the first time a UCC open cell opens a dialog, after which refreshes no longer
    ''' clear or reload that grid; this class never sets it back to False.
    ''' </summary>
    Public booluccacopen As Boolean = False
    Public booluccmodify As Boolean = False
    ''' <summary>
    ''' Counts cell clicks shared by all four grids: a click on any grid adds one, a detail dialog
    ''' opens when the count reaches 2, and any RowCellStyle event resets it to 0.
    ''' </summary>
    Public rowclick As Integer = 0
    Private isClosing As Boolean

    ''' <summary>
    ''' Puts the form at the top-left of its parent and sets both pickers to today, so the first
    ''' refresh covers a single day; no data loads here.
    ''' </summary>
    Private Sub frmdashboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        dtpFromDate.DateTime = Now.Date
        dtpTodate.DateTime = Now.Date

        dtpFromDate.Enabled = True
        dtpTodate.Enabled = True

    End Sub

    ''' <summary>
    ''' Has no Handles clause; the Refresh button's Click event is handled by cmdrefresh_Click_1.
    ''' </summary>
    Private Sub cmdrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Refresh_dashboarddata()
    End Sub


    ''' <summary>
    ''' Builds a two-row summary table, "Bank Account" and "Document", from two queries over the
    ''' date range and binds it to the client-status grid.
    ''' </summary>
    Private Function getallclientstauas()
        Dim dsget As DataTable = New DataTable
        Dim dsgetex As DataTable = New DataTable
        Dim msg As String = String.Empty
        Dim sql As String

        Dim gridc As New DevExpress.XtraGrid.GridControl

        sql = ""
        ' The empty type argument gives the bank-account rows; the call below passes UCCMODIFY for
        ' the document rows, and grvwclientstatus_RowCellClick maps "Document" back to that value.
        sql = objDashboard.getClientStauas(3, cbodslsubsequent, dtpFromDate.Text, dtpTodate.Text, String.Empty, Material.FolderId, Material.SubFolderId, "", Material.ApplicationType)
        dsget = New DataTable
        ' msg goes to the query helper together with the database type, connection string and
        ' first login id; the same pattern is used for every query in this class.
        dsget = oCommon.GetItemsFromQuery(sql, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)


        Dim sqlex As String
        sqlex = ""
        sqlex = objDashboard.getClientStauas(3, cbodslsubsequent, dtpFromDate.Text, dtpTodate.Text, CCMService.TableID.SharedVariable.UCCMODIFY, Material.FolderId, Material.SubFolderId, "", Material.ApplicationType)
        dsgetex = New DataTable
        dsgetex = oCommon.GetItemsFromQuery(sqlex, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)

        ' Only the first query's SQL text is logged, at debug level.
        Logger.WriteLog(LogCategory.Debug, "getClientStauaaa:" & sql)

        ' The six column names are fixed here; the click handler reads "DETAILS" by name and
        ' branches on "PENDING", "COMPLETED" and "FAILED", so renaming a column breaks the
        ' drill-down.
        Dim dtC As New DataTable
        Dim colC1 As DataColumn = dtC.Columns.Add("DETAILS")
        Dim colC2 As DataColumn = dtC.Columns.Add("AMOUNT")
        Dim colC3 As DataColumn = dtC.Columns.Add("COUNT")
        Dim colC4 As DataColumn = dtC.Columns.Add("PENDING")
        Dim colC5 As DataColumn = dtC.Columns.Add("COMPLETED")
        Dim colC6 As DataColumn = dtC.Columns.Add("FAILED")

        ' Adds two empty rows first, so both labels always show even when a query returns no rows
        ' and the other cells stay blank.
        Dim rowFilesC1 As DataRow = dtC.Rows.Add(New Object() {})
        Dim rowFilesC2 As DataRow = dtC.Rows.Add(New Object() {})

        ' The click handler compares against the literal "Document", so this label and that check
        ' must stay the same.
        dtC.Rows(0).Item(0) = "Bank Account"
        dtC.Rows(1).Item(0) = "Document"

        If dsget.Rows.Count > 0 Then

            ' Amount and count come from the first result row only, so the query is expected to
            ' repeat these totals on every row.
            dtC.Rows(0).Item(1) = dsget.Rows(0)(Material.CheckListType.NoOfAccount).ToString.Trim
            dtC.Rows(0).Item(2) = dsget.Rows(0)(Material.CheckListType.NoOfClient).ToString.Trim
            ' Each status value is used as a DataTable.Select filter expression, and Count gives
            ' the number of matching rows; for example, 7 rows with 3 matching the pending filter
            ' puts 3 in PENDING.
            dtC.Rows(0).Item(3) = dsget.Select(Material.Status.Pending).Count
            dtC.Rows(0).Item(4) = dsget.Select(Material.Status.Completed).Count
            dtC.Rows(0).Item(5) = dsget.Select(Material.Status.Failed).Count

        End If

        If dsgetex.Rows.Count > 0 Then

            dtC.Rows(1).Item(1) = dsgetex.Rows(0)(Material.CheckListType.NoOfAccount).ToString.Trim
            dtC.Rows(1).Item(2) = dsgetex.Rows(0)(Material.CheckListType.NoOfClient).ToString.Trim
            dtC.Rows(1).Item(3) = dsgetex.Select(Material.Status.Pending).Count
            dtC.Rows(1).Item(4) = dsgetex.Select(Material.Status.Completed).Count
            dtC.Rows(1).Item(5) = dsgetex.Select(Material.Status.Failed).Count

        End If


        ' The grid is rebound to this new table on every refresh, unless boolclientstatus has made
        ' the caller skip this method.
        grconclientstatus.DataSource = dtC
        ' setgridfeatures_dashboard runs next and sets RowHeight to 25, so this value does not
        ' last.
        grvwclientstatus.RowHeight = 10

        grvwclientstatus.OptionsBehavior.Editable = False
        setgridfeatures_dashboard(grvwclientstatus)
    End Function

    ''' <summary>
    ''' Loads the UCC account-opening and UCC modification grids from two getUCCStauas queries, one
    ''' with an empty type and one with UCCMODIFY; each part is skipped when its flag is True.
    ''' </summary>
    Private Function getalluccacopen()
        Dim dsget As DataTable = New DataTable
        Dim dsgetex As DataTable = New DataTable
        Dim msg As String = String.Empty
        Dim sql As String

        Dim gridc As New DevExpress.XtraGrid.GridControl

        If booluccacopen = False Then
            'UCC Account Opening
            sql = ""
            sql = objDashboard.getUCCStauas(1, cbodslsubsequent, dtpFromDate.Text, dtpTodate.Text, String.Empty, Material.ApplicationType)
            dsget = New DataTable
            dsget = oCommon.GetItemsFromQuery(sql, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)

            ' An empty result leaves the grid unbound, because cleardata has already set its
            ' DataSource to Nothing.
            If dsget.Rows.Count > 0 Then
                Dim dstmp = New DataTable
                grconuccopen.DataSource = dsget
                grvwuccacopen.OptionsBehavior.Editable = False
                setgridfeatures_dashboard(grvwuccacopen)
            End If
        End If

        If booluccmodify = False Then
            sql = ""
            ' Same query builder and mode as above; only the type argument differs, which picks
            ' the modification rows.
            sql = objDashboard.getUCCStauas(1, cbodslsubsequent, dtpFromDate.Text, dtpTodate.Text, CCMService.TableID.SharedVariable.UCCMODIFY, Material.ApplicationType)
            dsgetex = New DataTable
            dsgetex = oCommon.GetItemsFromQuery(sql, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)
            If dsgetex.Rows.Count > 0 Then
                Dim dstmp = New DataTable
                grconuccmodify.DataSource = dsgetex
                grvwuccacmodify.OptionsBehavior.Editable = False
                Dim dssdsssds2 = setgridfeatures_dashboard(grvwuccacmodify)
            End If
        End If


    End Function

    ''' <summary>
    ''' Loads the KRA status grid from one getKRAStauas query over the date range and logs the SQL
    ''' text at debug level.
    ''' </summary>
    Private Function getallkrastauas()
        Dim dsget As DataTable = New DataTable
        Dim dsgetex As DataTable = New DataTable
        Dim msg As String = String.Empty
        Dim sql As String


        Dim gridc As New DevExpress.XtraGrid.GridControl

        sql = ""
        sql = objDashboard.getKRAStauas(1, cbodslsubsequent, dtpFromDate.Text, dtpTodate.Text, Material.ApplicationType)
        dsget = New DataTable
        dsget = oCommon.GetItemsFromQuery(sql, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)


        Logger.WriteLog(LogCategory.Debug, "getKRAStauaee:" & sql)

        ' Unlike the client-status grid, this grid is styled only when rows come back; an empty
        ' result leaves it unbound.
        If dsget.Rows.Count > 0 Then
            Dim dstmp = New DataTable
            grconkrastatus.DataSource = dsget
            Dim dssdsssds = setgridfeatures_dashboard(grvwkrastatus)
            grvwkrastatus.OptionsBehavior.Editable = False
        End If
    End Function
    ''' <summary>
    ''' Refresh order matters: cleardata blanks the labels and every unflagged grid first, so any
    ''' section whose query returns nothing shows empty and not stale data.
    ''' </summary>
    Private Sub Refresh_dashboarddata()

        Dim dstc = New DataTable
        Dim msg As String = String.Empty
        Dim objclear = cleardata()
        Dim sql As String

        ' The totals query takes no date arguments, so the four counters do not depend on the
        ' picked range.
        sql = objDashboard.getTotalLabelCount(2, Material.ApplicationType)

        dstc = New DataTable
        dstc = oCommon.GetItemsFromQuery(sql, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)

        ' Detail1 to Detail4 fill the today, this month, this year and till-date text boxes from
        ' the first row; with no rows they stay blank from cleardata.
        If dstc.Rows.Count > 0 Then
            ctxtnoofacopentoday.Text = dstc.Rows(0)("Detail1")
            ctxtnoofacopenthismonth.Text = dstc.Rows(0)("Detail2")
            ctxtnoofacopenthisyear.Text = dstc.Rows(0)("Detail3")
            ctxtnoofacopentilldate.Text = dstc.Rows(0)("Detail4")
        End If

        If boolclientstatus = False Then
            Dim ds1 = getallclientstauas()
        End If

        ' Called without a flag check because getalluccacopen checks booluccacopen and
        ' booluccmodify on its own for each of its two grids.
        getalluccacopen()

        If boolkrastatus = False Then
            Dim ds2 = getallkrastauas()
        End If

    End Sub

    ''' <summary>
    ''' Public, so other code can blank the dashboard; a grid is cleared only when its flag is
    ''' False, which keeps a flagged grid showing its earlier data.
    ''' </summary>
    Public Function cleardata()

        ctxtnoofacopentoday.Text = ""
        ctxtnoofacopenthismonth.Text = ""
        ctxtnoofacopenthisyear.Text = ""
        ctxtnoofacopentilldate.Text = ""

        If boolclientstatus = False Then
            grconclientstatus.DataSource = Nothing
        End If

        If boolkrastatus = False Then
            grconkrastatus.DataSource = Nothing
        End If

        If booluccacopen = False Then
            grconuccopen.DataSource = Nothing
        End If

        If booluccmodify = False Then
            grconuccmodify.DataSource = Nothing
        End If

    End Function

    ''' <summary>
    ''' The handler wired to the Refresh button: it records the action, keeps the pickers and the
    ''' button enabled, and reloads the dashboard.
    ''' </summary>
    Private Sub cmdrefresh_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Logs the refresh against the main window's dashboard menu item before any query runs.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, mdiMain.mnudashboard)
        dtpFromDate.Enabled = True
        dtpTodate.Enabled = True
        cmdRefresh.Enabled = True
        Refresh_dashboarddata()
    End Sub

    ''' <summary>
    ''' Closes only after the user answers Yes; any exception in these steps is logged under the
    ''' form's name and the form stays open.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Are You Sure You Want To Close Dashboard ?", "Exit " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, mdiMain.mnudashboard)
                isClosing = True
                ' Enables the main window's mnudashboardnew menu item again as the form closes.
                mdiMain.mnudashboardnew.Enabled = True
                timer.Stop()
                GC.Collect()
                GC.Collect()
                GC.SuppressFinalize(Me)
                ' Runs Dispose with isClosing, which was set to True just above, and then calls
                ' Close on the same instance.
                Dispose(isClosing)
                Me.Close()
            End If
        Catch ex As Exception
            Logger.LogError(ex, Me.Name)
        End Try
    End Sub


    ''' <summary>
    ''' Opens a detail dialog for the UCC account-opening grid on the second counted click; the
    ''' clicked column picks the branch and the row's Cell_4 value is passed to getUCCExpRpt.
    ''' </summary>
    Private Sub grvwuccacopen_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwuccacopen.RowCellClick

        ' The counter only reaches 2 if no RowCellStyle event resets it between the two clicks.
        rowclick = rowclick + 1
        If rowclick = 2 Then
            Dim vrowhandle As String = ""
            Dim frm As New frmgriddata
            Dim sqlUCCOPEN As String
            Dim dsload As DataTable
            Dim msg As String
            frm.GridControl1.DataSource = Nothing
            ' Set before the query runs, so later refreshes keep this grid even when no dialog
            ' ends up opening.
            booluccacopen = True

            Dim rowhandle As Integer = 0
            rowhandle = e.RowHandle
            ' Reads the Cell_4 column of the clicked row; ToString on a missing value would throw,
            ' so the column must exist in the bound result.
            vrowhandle = grvwuccacopen.GetRowCellValue(rowhandle, Material.Cell_4).ToString.Trim

            ' Since rowhandle was just copied from e.RowHandle, the branch is chosen by the column
            ' text alone; under Option Compare Text the upper-cased text matches this mixed-case
            ' literal.
            If e.RowHandle = rowhandle And e.Column.ToString.ToUpper = "Client Name" Then
                sqlUCCOPEN = ""
                sqlUCCOPEN = objClientReports.getUCCExpRpt(Material.TableId, 3, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, "", "", "", "", "", "", "", "", "", "", "", "", "", String.Empty, vrowhandle, Material.ApplicationType, String.Empty, Material.MenuName.Tranaction)
                dsload = New DataTable
                dsload = oCommon.GetItemsFromQuery(sqlUCCOPEN, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)
            ElseIf e.RowHandle = rowhandle And e.Column.ToString.ToUpper = "UCC Number" Then
                sqlUCCOPEN = ""
                sqlUCCOPEN = objClientReports.getUCCExpRpt(Material.TableId, 3, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, "", "", "", "", "", "", "", "", "", "", "", "", String.Empty, String.Empty, vrowhandle, Material.ApplicationType, String.Empty, Material.MenuName.Tranaction)
                dsload = New DataTable
                dsload = oCommon.GetItemsFromQuery(sqlUCCOPEN, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)
            ElseIf e.RowHandle = rowhandle And e.Column.ToString.ToUpper = "PAN" Then
                sqlUCCOPEN = ""
                sqlUCCOPEN = objClientReports.getUCCExpRpt(Material.TableId, 3, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, "", "", "", "", "", "", "", "", "", "", "", "", String.Empty, String.Empty, vrowhandle, Material.ApplicationType, String.Empty, Material.MenuName.Tranaction)
                dsload = New DataTable
                dsload = oCommon.GetItemsFromQuery(sqlUCCOPEN, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)
            ElseIf e.RowHandle = rowhandle And e.Column.ToString.ToUpper = "Modified On" Then
                sqlUCCOPEN = ""
                sqlUCCOPEN = objClientReports.getUCCExpRpt(Material.TableId, 3, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, "", "", "", "", "", "", "", "", "", "", "", "", String.Empty, String.Empty, vrowhandle, Material.ApplicationType, String.Empty, Material.MenuName.Tranaction)
                dsload = New DataTable
                dsload = oCommon.GetItemsFromQuery(sqlUCCOPEN, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)
            End If
            ' dsload is Nothing when the click was on a column not listed above, so no dialog
            ' opens and rowclick is still reset.
            If Not dsload Is Nothing Then
                frm.GridControl1.DataSource = dsload
                Dim colname As String
                ' Shows the first ten result columns at width 100 and hides the rest; for example,
                ' a 14-column result shows columns 0 to 9 and hides 10 to 13.
                For i As Integer = 0 To frm.GridView1.Columns.Count - 1
                    If i <= 9 Then
                        frm.GridView1.Columns(i).Visible = True
                        frm.GridView1.Columns(i).Width = 100
                        frm.GridView1.Columns(i).VisibleIndex = i + 1
                    Else
                        frm.GridView1.Columns(i).Visible = False
                    End If
                Next i
                ' setgridformats and setGridTotU are given the detail view and the Cell_10 column
                ' name after the data is bound.
                colname = Material.Cell_10
                setgridformats(frm.GridView1, colname)
                setGridTotU(frm.GridView1)

                frm.GridView1.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                frm.GridView1.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 8.25)
                frm.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25)
                frm.GridView1.OptionsBehavior.Editable = False
                frm.Text = Material.MenuName.RPT_UccDetailsAdvPendingVerification
                frm.WindowState = FormWindowState.Maximized
                ' ShowDialog blocks until the detail window closes, so rowclick is reset only
                ' afterwards.
                Dim dlgrslt As System.Windows.Forms.DialogResult = frm.ShowDialog()
            End If
            ' Resetting here means the next dialog again needs two counted clicks.
            rowclick = 0
        End If


    End Sub


    ''' <summary>
    ''' Opens the client-status detail for the clicked row and status column; the row label decides
    ''' the type argument and the column picks the status passed to getClientStauas in mode 2.
    ''' </summary>
    Private Sub grvwclientstatus_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwclientstatus.RowCellClick
        rowclick = rowclick + 1
        If rowclick = 2 Then
            Dim frm As New frmgriddata
            frm.GridControl1.DataSource = Nothing

            Dim sqlCli As String
            Dim dsloadCli As DataTable
            Dim msg As String

            Dim rowhandle As Integer = 0
            rowhandle = e.RowHandle

            Dim acc As String = ""
            ' Reads the label written by getallclientstauas, so only "Bank Account" and "Document"
            ' are expected here.
            acc = grvwclientstatus.GetRowCellValue(rowhandle, "DETAILS").ToString.Trim

            ' "Document" rows re-query with UCCMODIFY and every other label with an empty type,
            ' the same pairing getallclientstauas uses for the summary.
            If acc = "Document" Then
                acc = CCMService.TableID.SharedVariable.UCCMODIFY
            Else
                acc = String.Empty
            End If


            ' Clicks on DETAILS, AMOUNT or COUNT match no branch, so dsloadCli stays Nothing and
            ' no dialog opens.
            If e.RowHandle = rowhandle And e.Column.ToString.ToUpper = "PENDING" Then
                sqlCli = ""
                sqlCli = objDashboard.getClientStauas(2, cbodslsubsequent, dtpFromDate.Text, dtpTodate.Text, acc, Material.FolderId, Material.SubFolderId, Material.Constants.StrPending, Material.ApplicationType)
                dsloadCli = New DataTable
                dsloadCli = oCommon.GetItemsFromQuery(sqlCli, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)
            ElseIf e.RowHandle = rowhandle And e.Column.ToString.ToUpper = "COMPLETED" Then
                sqlCli = ""
                sqlCli = objDashboard.getClientStauas(2, cbodslsubsequent, dtpFromDate.Text, dtpTodate.Text, acc, Material.FolderId, Material.SubFolderId, Material.Constants.StrCompleted, Material.ApplicationType)
                dsloadCli = New DataTable
                dsloadCli = oCommon.GetItemsFromQuery(sqlCli, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)
            ElseIf e.RowHandle = rowhandle And e.Column.ToString.ToUpper = "FAILED" Then
                sqlCli = ""
                sqlCli = objDashboard.getClientStauas(2, cbodslsubsequent, dtpFromDate.Text, dtpTodate.Text, acc, Material.FolderId, Material.SubFolderId, Material.Constants.StrFailed, Material.ApplicationType)
                dsloadCli = New DataTable
                dsloadCli = oCommon.GetItemsFromQuery(sqlCli, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)

            End If

            If Not dsloadCli Is Nothing Then
                Dim colname As String

                frm.GridControl1.DataSource = dsloadCli
                Dim ntemp As Object
                ' Only the first six result columns are shown, each at width 100.
                For i As Integer = 0 To frm.GridView1.Columns.Count - 1
                    If i <= 5 Then
                        frm.GridView1.Columns(i).Visible = True
                        frm.GridView1.Columns(i).Width = 100
                        frm.GridView1.Columns(i).VisibleIndex = i + 1
                    Else
                        frm.GridView1.Columns(i).Visible = False
                    End If
                Next i

                ' The detail view is formatted with the cellCountAmount setting instead of
                ' Cell_10.
                colname = Material.CellFormat.cellCountAmount
                ntemp = setgridformats(frm.GridView1, colname)
                setGridTotU(frm.GridView1)

                frm.GridView1.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                frm.GridView1.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 8.25)
                frm.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25)
                frm.GridView1.OptionsBehavior.Editable = False
                ' The dialog title comes from Material.ClientOnBoardingStatus.
                frm.Text = Material.ClientOnBoardingStatus

                frm.WindowState = FormWindowState.Maximized
                Dim dlgrslt As System.Windows.Forms.DialogResult = frm.ShowDialog()
            End If

            rowclick = 0
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the UCC open drill-down, but every query passes UCCMODIFY, the dialog has its
    ''' own title, and booluccmodify is not changed.
    ''' </summary>
    Private Sub grvwuccacmodify_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwuccacmodify.RowCellClick

        rowclick = rowclick + 1
        If rowclick = 2 Then
            Dim vrowhandle As String = ""
            Dim frm As New frmgriddata
            Dim sqlUCCmodify As String
            Dim dsloadmod As DataTable
            Dim msg As String
            frm.GridControl1.DataSource = Nothing
            Dim rowhandle As Integer = 0
            rowhandle = e.RowHandle
            ' Cell_4 must be present in the modification grid's result, just as in the opening
            ' grid.
            vrowhandle = grvwuccacmodify.GetRowCellValue(rowhandle, Material.Cell_4).ToString.Trim

            If e.RowHandle = rowhandle And e.Column.ToString.ToUpper = "Client Name" Then
                sqlUCCmodify = ""
                sqlUCCmodify = objClientReports.getUCCExpRpt(Material.TableId, 3, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, "", "", "", "", "", "", "", "", "", "", "", "", "", CCMService.TableID.SharedVariable.UCCMODIFY, vrowhandle, Material.ApplicationType, String.Empty, Material.MenuName.Tranaction)
                dsloadmod = New DataTable
                dsloadmod = oCommon.GetItemsFromQuery(sqlUCCmodify, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)
            ElseIf e.RowHandle = rowhandle And e.Column.ToString.ToUpper = "UCC Number" Then
                sqlUCCmodify = ""
                sqlUCCmodify = objClientReports.getUCCExpRpt(Material.TableId, 3, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, "", "", "", "", "", "", "", "", "", "", "", "", String.Empty, CCMService.TableID.SharedVariable.UCCMODIFY, vrowhandle, Material.ApplicationType, String.Empty, Material.MenuName.Tranaction)
                dsloadmod = New DataTable
                dsloadmod = oCommon.GetItemsFromQuery(sqlUCCmodify, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)
            ElseIf e.RowHandle = rowhandle And e.Column.ToString.ToUpper = "PAN" Then
                sqlUCCmodify = ""
                sqlUCCmodify = objClientReports.getUCCExpRpt(Material.TableId, 3, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, "", "", "", "", "", "", "", "", "", "", "", "", String.Empty, CCMService.TableID.SharedVariable.UCCMODIFY, vrowhandle, Material.ApplicationType, String.Empty, Material.MenuName.Tranaction)
                dsloadmod = New DataTable
                dsloadmod = oCommon.GetItemsFromQuery(sqlUCCmodify, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)
            ElseIf e.RowHandle = rowhandle And e.Column.ToString.ToUpper = "Modified On" Then
                sqlUCCmodify = ""
                sqlUCCmodify = objClientReports.getUCCExpRpt(Material.TableId, 3, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, "", "", "", "", "", "", "", "", "", "", "", "", String.Empty, CCMService.TableID.SharedVariable.UCCMODIFY, vrowhandle, Material.ApplicationType, String.Empty, Material.MenuName.Tranaction)
                dsloadmod = New DataTable
                dsloadmod = oCommon.GetItemsFromQuery(sqlUCCmodify, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)
            End If

            ' Any column outside the four listed leaves dsloadmod as Nothing, so no dialog opens.
            If Not dsloadmod Is Nothing Then
                frm.GridControl1.DataSource = dsloadmod
                Dim colname As String
                ' Shows the first ten result columns, as in the UCC open drill-down.
                For i As Integer = 0 To frm.GridView1.Columns.Count - 1
                    If i <= 9 Then
                        frm.GridView1.Columns(i).Visible = True
                        frm.GridView1.Columns(i).Width = 100
                        frm.GridView1.Columns(i).VisibleIndex = i + 1
                    Else
                        frm.GridView1.Columns(i).Visible = False
                    End If
                Next i
                colname = Material.Cell_10
                Dim setempty = setgridformats(frm.GridView1, colname)
                setGridTotU(frm.GridView1)

                frm.GridView1.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                frm.GridView1.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 8.25)
                frm.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25)
                frm.GridView1.OptionsBehavior.Editable = False

                frm.Text = Material.MenuName.RPT_UccDetailsModifyPendingVerification
                frm.WindowState = FormWindowState.Maximized
                Dim dlgrslt As System.Windows.Forms.DialogResult = frm.ShowDialog()
            End If

            ' Reset after the dialog closes or when nothing was shown, ready for the next pair of
            ' clicks.
            rowclick = 0
        End If
    End Sub


    ''' <summary>
    ''' Opens the KRA detail dialog; the value in the row's "Select" column and the clicked column
    ''' together pick the branch.
    ''' </summary>
    Private Sub grvwkrastatus_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwkrastatus.RowCellClick
        rowclick = rowclick + 1
        If rowclick = 2 Then
            Dim frm As New frmgriddata
            frm.GridControl1.DataSource = Nothing

            Dim sqlKRA As String
            Dim dsloadkra As DataTable
            Dim msg As String

            Dim rowhandle As Integer = 0
            rowhandle = e.RowHandle
            Dim vacc As String
            ' Reads the "Select" column by name, so the KRA grid's result must include it.
            vacc = grvwkrastatus.GetRowCellValue(rowhandle, "Select").ToString.Trim

            ' The row value is compared with "NO" or Material.Constants.KRAPending; a combination
            ' not listed here leaves dsloadkra as Nothing and shows no dialog.
            If vacc = "NO" And e.Column.ToString.ToUpper = "KRA Pending" Then

                sqlKRA = ""
                sqlKRA = objClientReports.getComRptutiKRA(Material.TableId, 1, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, Material.Constants.StrNo, "", "", "", "", "", Material.StrNull, Material.StrNull, Material.DBType, Material.ConString, Material.LoginId(0), Material.MenuName.Tranaction, Material.Constants.StrCReply, Material.ApplicationType)

            ElseIf vacc = "NO" And e.Column.ToString.ToUpper = "KRA Failed" Then
                sqlKRA = ""
                sqlKRA = objClientReports.getComRptutiKRA(Material.TableId, 1, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, Material.Constants.StrNo, "", "", "", "", "", Material.StrNull, Material.StrNull, Material.DBType, Material.ConString, Material.LoginId(0), Material.MenuName.Tranaction, Material.Constants.StrCReply, Material.ApplicationType)

            ElseIf vacc = "NO" And e.Column.ToString.ToUpper = "C-KYC Replied" Then
                sqlKRA = ""
                sqlKRA = objClientReports.getComRptutiKRA(Material.TableId, 1, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, Material.Constants.StrNo, "", "", "", "", "", Material.StrNull, Material.StrNull, Material.DBType, Material.ConString, Material.LoginId(0), Material.MenuName.Tranaction, Material.Constants.StrCReply, Material.ApplicationType)
                dsloadkra = New DataTable
                dsloadkra = oCommon.GetItemsFromQuery(sqlKRA, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)

            ElseIf vacc = "NO" And e.Column.ToString.ToUpper = "C-KYC Pending" Then
                sqlKRA = ""
                sqlKRA = objClientReports.getComRptutiKRA(Material.TableId, 1, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, Material.Constants.StrNo, "", "", "", "", "", Material.StrNull, Material.StrNull, Material.DBType, Material.ConString, Material.LoginId(0), Material.MenuName.Tranaction, Material.Constants.StrCReply, Material.ApplicationType)
                dsloadkra = New DataTable
                dsloadkra = oCommon.GetItemsFromQuery(sqlKRA, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)

            ElseIf vacc = Material.Constants.KRAPending And e.Column.ToString.ToUpper = "KRA Pending" Then
                sqlKRA = ""
                sqlKRA = objClientReports.getComRptutiKRA(Material.TableId, 1, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, Material.Constants.StrNo, "", "", "", "", "", Material.StrNull, Material.StrNull, Material.DBType, Material.ConString, Material.LoginId(0), Material.MenuName.Tranaction, Material.Constants.StrCReply, Material.ApplicationType)
                dsloadkra = New DataTable
                dsloadkra = oCommon.GetItemsFromQuery(sqlKRA, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)

            ElseIf vacc = Material.Constants.KRAPending And e.Column.ToString.ToUpper = "KRA Failed" Then
                sqlKRA = ""
                sqlKRA = objClientReports.getComRptutiKRA(Material.TableId, 1, "", 0, "", "", dtpFromDate.Text, dtpTodate.Text, cbodslsubsequent, Material.Constants.StrNo, "", "", "", "", "", Material.StrNull, Material.StrNull, Material.DBType, Material.ConString, Material.LoginId(0), Material.MenuName.Tranaction, Material.Constants.StrCReply, Material.ApplicationType)
                dsloadkra = New DataTable
                dsloadkra = oCommon.GetItemsFromQuery(sqlKRA, Material.DBType, Material.ConString, Material.LoginId(0), msg, Material.ApplicationType)

            End If

            ' Only branches that ran the query set dsloadkra, so the dialog opens for those clicks
            ' alone.
            If Not dsloadkra Is Nothing Then
                frm.GridControl1.DataSource = dsloadkra
                Dim colname As String
                ' Shows up to twenty result columns, each at width 100; any column from index 20
                ' on is hidden.
                For i As Integer = 0 To frm.GridView1.Columns.Count - 1
                    If i <= 19 Then
                        frm.GridView1.Columns(i).Visible = True
                        frm.GridView1.Columns(i).Width = 100
                        frm.GridView1.Columns(i).VisibleIndex = i + 1
                    Else
                        frm.GridView1.Columns(i).Visible = False
                    End If
                Next i
                ' The KRA detail is formatted around the Cell_Clientname column and titled with
                ' Material.RPT_07.
                colname = Material.Cell_Clientname
                Dim setempty = setgridformats(frm.GridView1, colname)
                setGridTotU(frm.GridView1)

                frm.GridView1.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                frm.GridView1.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 8.25)
                frm.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25)
                frm.GridView1.OptionsBehavior.Editable = False
                frm.Text = Material.RPT_07
                frm.WindowState = FormWindowState.Maximized
                frm.ShowDialog()
            End If

            rowclick = 0
        End If
    End Sub
    ''' <summary>
    ''' Shared by all four grids: any cell repaint sets rowclick back to 0, so a click only counts
    ''' toward the next dialog when no repaint occurs before the following click.
    ''' </summary>
    Private Sub grvwkrastatus_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvwclientstatus.RowCellStyle, grvwkrastatus.RowCellStyle, grvwuccacopen.RowCellStyle, grvwuccacmodify.RowCellStyle
        rowclick = 0
    End Sub

    ''' <summary>
    ''' Applies the shared dashboard look, then colours cells by visible position: index 0 is left
    ''' as it is, and indexes 1 to 9 cycle through green on light cyan, red on light pink and orange
    ''' on pale goldenrod.
    ''' </summary>
    Public Function setgridfeatures_dashboard(ByRef grview As DevExpress.XtraGrid.Views.Grid.GridView)
        ' This height replaces any RowHeight set before the call, such as the 10 set for the
        ' client-status grid.
        grview.RowHeight = 25
        grview.OptionsBehavior.Editable = False
        grview.OptionsView.ShowIndicator = False
        grview.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        grview.OptionsView.ShowHorizontalLines = Utils.DefaultBoolean.False
        grview.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 7)
        grview.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8)
        grview.Appearance.VertLine.BackColor = System.Drawing.Color.DarkBlue
        ' With more than three columns, visible positions 1 to 9 are coloured; for the six-column
        ' client table, AMOUNT is green, COUNT red, PENDING orange, COMPLETED green and FAILED
        ' red, while DETAILS at 0 keeps the default.
        If grview.Columns.Count > 3 Then
            For i As Int32 = 0 To grview.Columns.Count - 1
                grview.Columns(i).AppearanceHeader.BackColor = System.Drawing.Color.DarkBlue
                grview.Columns(i).AppearanceHeader.TextOptions.HAlignment = Utils.HorzAlignment.Center
                ' VisibleIndex is the column's place on screen, so a hidden column (index -1) or
                ' one placed beyond 9 gets only the header style.
                If grview.Columns(i).VisibleIndex = 1 Then
                    grview.Columns(i).AppearanceCell.BackColor = System.Drawing.Color.LightCyan
                    grview.Columns(i).AppearanceCell.ForeColor = System.Drawing.Color.Green
                    grview.Columns(i).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Center
                Else
                    If grview.Columns(i).VisibleIndex = 2 Then
                        grview.Columns(i).AppearanceCell.BackColor = System.Drawing.Color.LightPink
                        grview.Columns(i).AppearanceCell.ForeColor = System.Drawing.Color.Red
                        grview.Columns(i).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Center
                    Else
                        If grview.Columns(i).VisibleIndex = 3 Then
                            grview.Columns(i).AppearanceCell.BackColor = System.Drawing.Color.PaleGoldenrod
                            grview.Columns(i).AppearanceCell.ForeColor = System.Drawing.Color.Orange
                            grview.Columns(i).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Center
                        Else
                            If grview.Columns(i).VisibleIndex = 4 Then
                                grview.Columns(i).AppearanceCell.BackColor = System.Drawing.Color.LightCyan
                                grview.Columns(i).AppearanceCell.ForeColor = System.Drawing.Color.Green
                                grview.Columns(i).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Center
                            Else
                                If grview.Columns(i).VisibleIndex = 5 Then
                                    grview.Columns(i).AppearanceCell.BackColor = System.Drawing.Color.LightPink
                                    grview.Columns(i).AppearanceCell.ForeColor = System.Drawing.Color.Red
                                    grview.Columns(i).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Center
                                Else
                                    If grview.Columns(i).VisibleIndex = 6 Then
                                        grview.Columns(i).AppearanceCell.BackColor = System.Drawing.Color.PaleGoldenrod
                                        grview.Columns(i).AppearanceCell.ForeColor = System.Drawing.Color.Orange
                                        grview.Columns(i).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Center
                                    Else
                                        If grview.Columns(i).VisibleIndex = 7 Then
                                            grview.Columns(i).AppearanceCell.BackColor = System.Drawing.Color.LightCyan
                                            grview.Columns(i).AppearanceCell.ForeColor = System.Drawing.Color.Green
                                            grview.Columns(i).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Center
                                        Else
                                            If grview.Columns(i).VisibleIndex = 8 Then
                                                grview.Columns(i).AppearanceCell.BackColor = System.Drawing.Color.LightPink
                                                grview.Columns(i).AppearanceCell.ForeColor = System.Drawing.Color.Red
                                                grview.Columns(i).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Center
                                            Else
                                                If grview.Columns(i).VisibleIndex = 9 Then
                                                    grview.Columns(i).AppearanceCell.BackColor = System.Drawing.Color.PaleGoldenrod
                                                    grview.Columns(i).AppearanceCell.ForeColor = System.Drawing.Color.Orange
                                                    grview.Columns(i).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Center
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Else
            ' With three or fewer columns, only visible positions 1 and 2 get cell colours, green
            ' and then red; a two-column grid colours just its second column.
            For i As Int32 = 0 To grview.Columns.Count - 1
                grview.Columns(i).AppearanceHeader.BackColor = System.Drawing.Color.DarkBlue
                grview.Columns(i).AppearanceHeader.TextOptions.HAlignment = Utils.HorzAlignment.Center
                If grview.Columns(i).VisibleIndex = 1 Then
                    grview.Columns(i).AppearanceCell.BackColor = System.Drawing.Color.LightCyan
                    grview.Columns(i).AppearanceCell.ForeColor = System.Drawing.Color.Green
                    grview.Columns(i).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Center
                Else
                    If grview.Columns(i).VisibleIndex = 2 Then
                        grview.Columns(i).AppearanceCell.BackColor = System.Drawing.Color.LightPink
                        grview.Columns(i).AppearanceCell.ForeColor = System.Drawing.Color.Red
                        grview.Columns(i).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Center
                    End If
                End If
            Next
        End If

    End Function


    ''' <summary>
    ''' Handles the lookup's value change and currently does nothing, so changing that value does
    ''' not affect the dashboard.
    ''' </summary>
    Private Sub LookUpEdit1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LookUpEdit1.EditValueChanged


    End Sub
End Class
