' Sets up a report filter control when it loads, by filling one grid per filter tab from database
' queries kept in the project's resources. With a blank sMode, the handler runs each query through
' ADdbmgr.GetADtString, checks the status returned in ARGetStrResult, binds the table, and makes
' every column read-only except the 勾選 checkbox column. All checkbox columns share the same check
' editor. The shared fields dtTemp and ARGetStrResult are reused by every block. Any failed query
' ends the load, so tabs later in the sequence stay unbound. Option Compare Text makes every
' string "=" and "<>" below case-insensitive, including the admin user check and the status-code
' check.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports System.Net.WebRequestMethods
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO.File
Imports System.Drawing.Text
Imports AxWMPLib

Imports System.Runtime.Serialization.Formatters.Binary
Imports CCMService.Common
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraScheduler.Localization
Imports DevExpress.XtraScheduler.Commands
Imports DevExpress.Data
Imports DevExpress.Spreadsheet
Imports DevExpress.Office.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Drawing


Partial Public Class usrRptComFilter
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub usrRptComFilter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' One check editor is reused for all 勾選 columns. Checked is stored as Decimal 1 and both
        ' unchecked and grayed as Decimal 0, so a null cell is drawn as unchecked rather than
        ' indeterminate.
        Dim sChk As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        sChk.ValueChecked = 1D
        sChk.ValueUnchecked = 0D
        sChk.ValueGrayed = 0D
        sChk.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked

        Dim BoolTemp As Boolean
        BoolTemp = Tabmain.Focus()

        Try
            ' With a blank consumer nothing is loaded at all. If gConsumer is Nothing, Trim throws
            ' instead, and the Catch at the end reports it.
            If gConsumer.Trim = "" Then
                Exit Sub
            End If
            ' Blank NullText makes empty lookup cells in the search grid show nothing rather than
            ' a placeholder.
            rPcAccType.NullText = ""
            rPcAccTypeOther1.NullText = ""

            ' Only a blank sMode triggers the full build below; any other mode skips every query
            ' and just moves focus to Tabmain.
            If sMode.Trim = "" Then
                TabAcType.Image = Nothing
                TabBranch.Image = Nothing
                TabClient.Image = Nothing
                TabOther.Image = Nothing

                ' Tab captions come from resources, so they follow the resource culture rather
                ' than being fixed text.
                TabAcType.Text = My.Resources.msg_TabAcType
                TabBranch.Text = My.Resources.msg_TabBranch
                TabClient.Text = My.Resources.msg_TabClient
                TabOther.Text = My.Resources.msg_TabOther
                TabZone.Text = My.Resources.msg_TabZone
                TabRegion.Text = My.Resources.msg_TabRegion
                TabFirm.Text = My.Resources.msg_TabFirm
                TabAcType.Width = 210


                ' All three free-text boxes upper-case input, carry the "txt" tag, and let Enter
                ' advance focus to the next control.
                ctxtBranchOther.Properties.CharacterCasing = CharacterCasing.Upper
                ctxtBranchOther.Properties.Tag = "txt"
                ctxtBranchOther.EnterMoveNextControl = True

                ctxtAcOther.Properties.CharacterCasing = CharacterCasing.Upper
                ctxtAcOther.Properties.Tag = "txt"
                ctxtAcOther.EnterMoveNextControl = True

                ctxtClient.Properties.CharacterCasing = CharacterCasing.Upper
                ctxtClient.Properties.Tag = "txt"
                ctxtClient.EnterMoveNextControl = True

                '載入帳戶類別
                Dim sqlAcType As String = My.Resources.msg_117
                '系統權限User
                If gLogUser = "<SYS_ADMIN_USER>" Then
                    ' For the admin login only, a SQL line comment holding a fresh Rnd value is
                    ' appended, so each run sends different text. The query is then passed through
                    ' EncryptSql before it is sent, and the text is logged at Debug level both
                    ' before and after. Every query block in this handler repeats this step.
                    gStatus = Rnd() : sqlAcType &= vbCrLf & "--" & gStatus
                    Logger.WriteLog(LogCategory.Debug, "GetADtString:" & sqlAcType)
                    sqlAcType = CommonCryptoEngine.EncryptSql(sqlAcType, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "DeEncryptEBK:" & sqlAcType)
                End If

                dtTemp = New DataTable
                ' The table comes back as the return value, and the call's status text is read
                ' back from ARGetStrResult. Its first two characters are compared with the Success
                ' resource, and from index 3 on it is shown as the message. This assumes a status
                ' of at least two characters; a shorter one makes Substring throw into the Catch.
                dtTemp = ADdbmgr.GetADtString(sqlAcType, gConsumer, gEncPassword, gDbUser(0), ARGetStrResult, gLogUser)
                If ARGetStrResult.Substring(0, 2) <> My.Resources.Success Then
                    ' Leaving here skips every later tab, so only the grids bound before this
                    ' point are filled.
                    Dim Result As DialogResult = XtraMessageBox.Show(Me, ARGetStrResult.Substring(3), My.Resources.ER_GETADTSTR, Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' The grid holds the table through its DefaultView. Clearing dtTemp afterwards
                ' only drops this field's reference, so the grid keeps its data.
                grConAccType.DataSource = dtTemp.DefaultView
                dtTemp = Nothing

                grVwAccType.OptionsView.ColumnAutoWidth = True
                grVwAccType.OptionsView.ShowGroupPanel = False
                grVwAccType.OptionsMenu.EnableColumnMenu = False

                With grVwAccType.OptionsCustomization
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With

                Dim colX As Integer
                ' The column loop and the name lookups below depend on the grid having created its
                ' columns from the source bound just above, so binding must come first.
                For colX = 0 To grVwAccType.Columns.Count - 1
                    grVwAccType.Columns(colX).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next
                With grVwAccType.OptionsSelection
                    .MultiSelect = True
                    .MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                End With
                grVwAccType.OptionsView.ShowAutoFilterRow = True
                grVwAccType.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.ShowAlways

                ' 帳戶別 and 名稱 are locked, leaving 勾選 as the only editable cell in a row.
                grVwAccType.Columns("帳戶別").OptionsColumn.AllowEdit = False
                grVwAccType.Columns("名稱").OptionsColumn.AllowEdit = False
                grVwAccType.Columns("勾選").ColumnEdit = sChk
                grVwAccType.Columns("勾選").OptionsColumn.AllowEdit = True

                ' Widths are set by position rather than by name, so the query's column order
                ' matters; the third column gets 250 + 162 = 412.
                grVwAccType.Columns.Item(0).Width = 70
                grVwAccType.Columns.Item(1).Width = 150
                grVwAccType.Columns.Item(2).Width = 250 + 162

                '載入通路類別
                Dim sqlConsumer As String = My.Resources.msg_120
                dtConsumer = New DataTable
                '系統權限User
                If gLogUser = "<SYS_ADMIN_USER>" Then
                    gStatus = Rnd() : sqlConsumer &= vbCrLf & "--" & gStatus
                    Logger.WriteLog(LogCategory.Debug, "GetADtString:" & sqlConsumer)
                    sqlConsumer = CommonCryptoEngine.EncryptSql(sqlConsumer, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "DeEncryptEBK:" & sqlConsumer)
                End If

                dtConsumer = ADdbmgr.GetADtString(sqlConsumer, gConsumer, gEncPassword, gDbUser(0), ARGetStrResult, gLogUser)
                If ARGetStrResult.Substring(0, 2) <> My.Resources.Success Then
                    Dim Result As DialogResult = XtraMessageBox.Show(Me, ARGetStrResult.Substring(3), My.Resources.ER_GETADTSTR, Windows.Forms.MessageBoxButtons.OK)
                    dtConsumer = Nothing
                    Exit Sub
                End If

                ' The view is kept in dtCon as well as bound, and dtConsumer still holds the table
                ' after dtTemp is cleared.
                dtCon = dtConsumer.DefaultView
                grConList.DataSource = dtCon
                dtTemp = Nothing

                ' Widths assume at least nine columns in query order; the ninth column is hidden
                ' rather than removed, so its data stays in the view.
                grVwList.Columns.Item(0).Width = 59
                grVwList.Columns.Item(1).Width = 90
                grVwList.Columns.Item(2).Width = 50
                grVwList.Columns.Item(3).Width = 50
                grVwList.Columns.Item(4).Width = 50
                grVwList.Columns.Item(5).Width = 80
                grVwList.Columns.Item(6).Width = 185
                grVwList.Columns.Item(7).Width = 75
                grVwList.Columns.Item(8).Visible = False

                grVwList.OptionsView.ColumnAutoWidth = True
                grVwList.OptionsView.ShowGroupPanel = False
                grVwList.OptionsMenu.EnableColumnMenu = False

                grVwList.OptionsView.ShowAutoFilterRow = True

                With grVwList.OptionsCustomization
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With
                Dim colWho As Integer
                For colWho = 0 To grVwList.Columns.Count - 1
                    grVwList.Columns(colWho).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next

                With grVwList.OptionsSelection
                    .MultiSelect = True
                    .MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                End With
                grVwList.OptionsView.ShowFooter = True

                ' The footer shows a Count summary under the first two columns, each formatted
                ' with its own resource string.
                grVwList.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                grVwList.Columns(0).SummaryItem.DisplayFormat = My.Resources.Count

                grVwList.Columns(1).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                grVwList.Columns(1).SummaryItem.DisplayFormat = My.Resources.grcntcl

                ' Every listed column is made read-only by name, so renaming one in the query
                ' makes these lookups fail and sends the load into the Catch.
                grVwList.Columns("帳戶別").OptionsColumn.AllowEdit = False
                grVwList.Columns("通路類別").OptionsColumn.AllowEdit = False
                grVwList.Columns("總行分行別").OptionsColumn.AllowEdit = False
                grVwList.Columns("總分行中文名稱").OptionsColumn.AllowEdit = False
                grVwList.Columns("區域範圍").OptionsColumn.AllowEdit = False
                grVwList.Columns("地區範圍").OptionsColumn.AllowEdit = False
                grVwList.Columns("客戶等級").OptionsColumn.AllowEdit = False
                grVwList.Columns("名稱").OptionsColumn.AllowEdit = False
                grVwList.Columns("勾選").ColumnEdit = sChk
                grVwList.Columns("勾選").OptionsColumn.AllowEdit = True

                Dim DataT As DataTable
                DataT = New DataTable()
                ' The same query text used for the channel grid is run again into a separate
                ' table. The account-type lookup therefore does not share rows or filtering with
                ' grConList.
                DataT = ADdbmgr.GetADtString(sqlConsumer, gConsumer, gEncPassword, gDbUser(0), ARGetStrResult, gLogUser)

                rPcAccType.DataSource = DataT
                ' The lookup shows 帳戶別 and stores 名稱 as the cell value; the second column is
                ' hidden from the popup. A search-grid cell edited through it holds the 名稱 text
                ' while displaying 帳戶別.
                rPcAccType.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("帳戶別", 100, "帳戶別"))
                rPcAccType.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("名稱", 100, "名稱"))
                rPcAccType.Columns.Item(1).Visible = False
                rPcAccType.DisplayMember = "帳戶別"
                rPcAccType.ValueMember = "名稱"
                sStrAcTypeName = ""
                DataT = Nothing


                '載入帳戶條件
                dtTemp = New DataTable
                ' The account-condition query is built from eight resource fragments, with msg_112
                ' placed between each pair, seven times in all. Reordering the pieces changes the
                ' SQL that is sent.
                Dim sqlOther1 As String = ""
                sqlOther1 &= My.Resources.msg_111
                sqlOther1 &= My.Resources.msg_112
                sqlOther1 &= My.Resources.msg_113
                sqlOther1 &= My.Resources.msg_112
                sqlOther1 &= My.Resources.msg_114
                sqlOther1 &= My.Resources.msg_112
                sqlOther1 &= My.Resources.msg_115
                sqlOther1 &= My.Resources.msg_112
                sqlOther1 &= My.Resources.msg_116
                sqlOther1 &= My.Resources.msg_112
                sqlOther1 &= My.Resources.msg_2098
                sqlOther1 &= My.Resources.msg_112
                sqlOther1 &= My.Resources.msg_2099
                sqlOther1 &= My.Resources.msg_112
                sqlOther1 &= My.Resources.msg_2100

                '系統權限User
                If gLogUser = "<SYS_ADMIN_USER>" Then
                    gStatus = Rnd() : sqlOther1 &= vbCrLf & "--" & gStatus
                    Logger.WriteLog(LogCategory.Debug, "GetADtString:" & sqlOther1)
                    sqlOther1 = CommonCryptoEngine.EncryptSql(sqlOther1, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "DeEncryptEBK:" & sqlOther1)
                End If
                dtTemp = ADdbmgr.GetADtString(sqlOther1, gConsumer, gEncPassword, gDbUser(0), ARGetStrResult, gLogUser)
                If ARGetStrResult.Substring(0, 2) <> My.Resources.Success Then
                    Dim Result As DialogResult = XtraMessageBox.Show(Me, ARGetStrResult.Substring(3), My.Resources.ER_GETADTSTR, Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If


                rPcAccTypeOther1.DataSource = dtTemp
                ' The single popup column shows 中文指標說明 under the caption 條件別. Both display and
                ' value use 中文指標說明, so the cell stores the description text itself.
                rPcAccTypeOther1.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("中文指標說明", 50, "條件別"))
                rPcAccTypeOther1.DisplayMember = "中文指標說明"
                rPcAccTypeOther1.ValueMember = "中文指標說明"

                ' The editor never opens its dropdown on its own, and searching happens only
                ' inside the popup once the user opens it.
                rPcAccTypeOther1.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                rPcAccTypeOther1.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup

                ' The four search columns are added to the existing dtConSearch. Adding a name
                ' already present throws, so this block assumes the table starts without them.
                dtConSearch.Columns.Add("帳戶別")
                dtConSearch.Columns.Add("名稱")
                dtConSearch.Columns.Add("條件別")
                dtConSearch.Columns.Add("中文指標說明")

                ' Binding has to come before the caption and width settings, because the grid
                ' columns are created from the four table columns.
                grConSearch.DataSource = dtConSearch.DefaultView
                grvwSearch.Columns("帳戶別").Caption = "帳戶別"
                grvwSearch.Columns("名稱").Caption = "名稱"
                grvwSearch.Columns("條件別").Caption = "條件別"
                grvwSearch.Columns("中文指標說明").Caption = "指標說明"
                ' 名稱 stays in the data but is hidden, so the lookup value stored there is not
                ' shown directly.
                grvwSearch.Columns("名稱").Visible = False
                grvwSearch.Columns("帳戶別").Width = 200
                grvwSearch.Columns("條件別").Width = 175
                grvwSearch.Columns("中文指標說明").Width = 260
                ' The add and delete settings are applied after initGrvw, so they take effect
                ' whatever it sets for those options.
                initGrvw(grvwSearch)
                grvwSearch.OptionsBehavior.AllowAddRows = DefaultBoolean.True
                grvwSearch.OptionsBehavior.AllowDeleteRows = DefaultBoolean.True

                ' One blank row is added and its two lookup cells are set to empty strings, which
                ' gives the user a starting row. The editors are attached right after, so that row
                ' is edited through them too.
                grvwSearch.AddNewRow()
                grvwSearch.SetFocusedRowCellValue("帳戶別", "")
                grvwSearch.SetFocusedRowCellValue("條件別", "")
                grvwSearch.Columns("帳戶別").ColumnEdit = rPcAccType
                grvwSearch.Columns("條件別").ColumnEdit = rPcAccTypeOther1
                grvwSearch.Columns("中文指標說明").ColumnEdit = tPcConDesOther

                ' The description editor refuses null input and upper-cases what is typed,
                ' matching the free-text boxes above.
                tPcConDesOther.AllowNullInput = DefaultBoolean.False
                tPcConDesOther.CharacterCasing = CharacterCasing.Upper


                ' Enter moves to the next column, and Tab steps through cells and then leaves the
                ' grid after the last one.
                grvwSearch.OptionsNavigation.EnterMoveNextColumn = True
                grvwSearch.OptionsNavigation.UseTabKey = True
                grvwSearch.OptionsBehavior.FocusLeaveOnTab = True


                '載入分組指標
                Dim sqlZone As String = My.Resources.msg_118
                '系統權限User
                If gLogUser = "<SYS_ADMIN_USER>" Then
                    gStatus = Rnd() : sqlZone &= vbCrLf & "--" & gStatus
                    Logger.WriteLog(LogCategory.Debug, "GetADtString:" & sqlZone)
                    sqlZone = CommonCryptoEngine.EncryptSql(sqlZone, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "DeEncryptEBK:" & sqlZone)
                End If

                ' A new zone table is fetched into dtTemp; the account-condition table fetched
                ' earlier stays reachable through rPcAccTypeOther1.
                dtTemp = New DataTable
                dtTemp = ADdbmgr.GetADtString(sqlZone, gConsumer, gEncPassword, gDbUser(0), ARGetStrResult, gLogUser)
                If ARGetStrResult.Substring(0, 2) <> My.Resources.Success Then
                    Dim Result As DialogResult = XtraMessageBox.Show(Me, ARGetStrResult.Substring(3), My.Resources.ER_GETADTSTR, Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If

                grConZone.DataSource = dtTemp.DefaultView
                dtTemp = Nothing

                ' initGrvw runs first, and the settings after it adjust that shared setup for this
                ' grid only.
                initGrvw(grvwZone)
                grvwZone.OptionsCustomization.AllowColumnMoving = False
                grvwZone.OptionsView.ShowAutoFilterRow = True
                grvwZone.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.ShowAlways
                ' Only 勾選 is editable here, using the same shared check editor as the other tabs.
                grvwZone.Columns("區域範圍組別").OptionsColumn.AllowEdit = False
                grvwZone.Columns("分組名稱").OptionsColumn.AllowEdit = False
                grvwZone.Columns("勾選").ColumnEdit = sChk
                grvwZone.Columns("勾選").OptionsColumn.AllowEdit = True

                ' Positional widths, which assume 區域範圍組別, 分組名稱 and 勾選 arrive in that order.
                grvwZone.Columns.Item(0).Width = 70
                grvwZone.Columns.Item(1).Width = 170
                grvwZone.Columns.Item(2).Width = 290

                '載入區域類型
                Dim sqlRegion As String = ""
                sqlRegion = My.Resources.msg_119
                '系統權限User
                If gLogUser = "<SYS_ADMIN_USER>" Then
                    gStatus = Rnd() : sqlRegion &= vbCrLf & "--" & gStatus
                    Logger.WriteLog(LogCategory.Debug, "GetADtString:" & sqlRegion)
                    sqlRegion = CommonCryptoEngine.EncryptSql(sqlRegion, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "DeEncryptEBK:" & sqlRegion)
                End If

                ' The region query follows the same fetch, check and bind sequence as the blocks
                ' above.
                dtTemp = New DataTable
                dtTemp = ADdbmgr.GetADtString(sqlRegion, gConsumer, gEncPassword, gDbUser(0), ARGetStrResult, gLogUser)
                If ARGetStrResult.Substring(0, 2) <> My.Resources.Success Then
                    Dim Result As DialogResult = XtraMessageBox.Show(Me, ARGetStrResult.Substring(3), My.Resources.ER_GETADTSTR, Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If

                grConRegion.DataSource = dtTemp.DefaultView
                dtTemp = Nothing


                initGrvw(grvwRegion)
                ' All three descriptive columns are locked, so 勾選 is again the only editable cell.
                grvwRegion.Columns("地區範圍組別").OptionsColumn.AllowEdit = False
                grvwRegion.Columns("地區範圍名稱").OptionsColumn.AllowEdit = False
                grvwRegion.Columns("區域範圍組別").OptionsColumn.AllowEdit = False
                grvwRegion.Columns("勾選").ColumnEdit = sChk
                grvwRegion.Columns("勾選").OptionsColumn.AllowEdit = True

                ' Four columns are sized by position; the query must return at least four, or
                ' indexing throws into the Catch.
                grvwRegion.Columns.Item(0).Width = 70
                grvwRegion.Columns.Item(1).Width = 100
                grvwRegion.Columns.Item(2).Width = 190
                grvwRegion.Columns.Item(3).Width = 170

                '載入分行類別

                Dim sqlBranch As String = My.Resources.msg_121
                dtTemp = New DataTable
                '系統權限User
                If gLogUser = "<SYS_ADMIN_USER>" Then
                    gStatus = Rnd() : sqlBranch &= vbCrLf & "--" & gStatus
                    Logger.WriteLog(LogCategory.Debug, "GetADtString:" & sqlBranch)
                    sqlBranch = CommonCryptoEngine.EncryptSql(sqlBranch, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "DeEncryptEBK:" & sqlBranch)
                End If

                ' The branch table is bound the same way; a failed status leaves this tab and the
                ' later ones empty.
                dtTemp = ADdbmgr.GetADtString(sqlBranch, gConsumer, gEncPassword, gDbUser(0), ARGetStrResult, gLogUser)
                If ARGetStrResult.Substring(0, 2) <> My.Resources.Success Then
                    Dim Result As DialogResult = XtraMessageBox.Show(Me, ARGetStrResult.Substring(3), My.Resources.ER_GETADTSTR, Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
                grConBranch.DataSource = dtTemp.DefaultView

                dtTemp = Nothing

                initGrvw(grVwBranch)
                ' 總分行, 部, 區域 and 分行段別說明 are read-only, and 勾選 uses the shared check editor.
                grVwBranch.Columns("總分行").OptionsColumn.AllowEdit = False
                grVwBranch.Columns("部").OptionsColumn.AllowEdit = False
                grVwBranch.Columns("區域").OptionsColumn.AllowEdit = False
                grVwBranch.Columns("分行段別說明").OptionsColumn.AllowEdit = False
                grVwBranch.Columns("勾選").ColumnEdit = sChk
                grVwBranch.Columns("勾選").OptionsColumn.AllowEdit = True

                ' Five positional widths, so the branch query is expected to return at least five
                ' columns.
                grVwBranch.Columns.Item(0).Width = 70
                grVwBranch.Columns.Item(1).Width = 172
                grVwBranch.Columns.Item(2).Width = 122
                grVwBranch.Columns.Item(3).Width = 122
                grVwBranch.Columns.Item(4).Width = 146

                '載入客戶類別
                Dim sqlClient As String = My.Resources.msg_14
                dtTemp = New DataTable
                '系統權限User
                If gLogUser = "<SYS_ADMIN_USER>" Then
                    gStatus = Rnd() : sqlClient &= vbCrLf & "--" & gStatus
                    Logger.WriteLog(LogCategory.Debug, "GetADtString:" & sqlClient)
                    sqlClient = CommonCryptoEngine.EncryptSql(sqlClient, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "DeEncryptEBK:" & sqlClient)
                End If

                ' The client query is fetched and its status checked before any binding.
                dtTemp = ADdbmgr.GetADtString(sqlClient, gConsumer, gEncPassword, gDbUser(0), ARGetStrResult, gLogUser)
                If ARGetStrResult.Substring(0, 2) <> My.Resources.Success Then
                    Dim Result As DialogResult = XtraMessageBox.Show(Me, ARGetStrResult.Substring(3), My.Resources.ER_GETADTSTR, Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If

                grConClient.DataSource = dtTemp.DefaultView
                dtTemp = Nothing

                ' Four descriptive columns are locked by name; the city sequence column 城市別指定設定序號
                ' must exist in the result.
                initGrvw(grVwClient)
                grVwClient.Columns("城市別指定設定序號").OptionsColumn.AllowEdit = False
                grVwClient.Columns("區域範圍").OptionsColumn.AllowEdit = False
                grVwClient.Columns("地區範圍").OptionsColumn.AllowEdit = False
                grVwClient.Columns("市縣名稱").OptionsColumn.AllowEdit = False
                grVwClient.Columns("勾選").ColumnEdit = sChk
                grVwClient.Columns("勾選").OptionsColumn.AllowEdit = True

                ' Five positional widths for the client grid, 60 through 200 pixels.
                grVwClient.Columns.Item(0).Width = 60
                grVwClient.Columns.Item(1).Width = 150
                grVwClient.Columns.Item(2).Width = 110
                grVwClient.Columns.Item(3).Width = 200
                grVwClient.Columns.Item(4).Width = 120

                '載入總行職別
                Dim sqlFirm As String = My.Resources.msg_122
                dtTemp = New DataTable
                '系統權限User
                If gLogUser = "<SYS_ADMIN_USER>" Then
                    gStatus = Rnd() : sqlFirm &= vbCrLf & "--" & gStatus
                    Logger.WriteLog(LogCategory.Debug, "GetADtString:" & sqlFirm)
                    sqlFirm = CommonCryptoEngine.EncryptSql(sqlFirm, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "DeEncryptEBK:" & sqlFirm)
                End If

                ' The firm query is the last load; by this point every earlier tab has already
                ' been bound.
                dtTemp = ADdbmgr.GetADtString(sqlFirm, gConsumer, gEncPassword, gDbUser(0), ARGetStrResult, gLogUser)
                If ARGetStrResult.Substring(0, 2) <> My.Resources.Success Then
                    XtraMessageBox.Show(Me, ARGetStrResult.Substring(3), My.Resources.ER_GETADTSTR, Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If

                grConFirm.DataSource = dtTemp.DefaultView
                dtTemp = Nothing

                ' The firm grid has only two named data columns besides 勾選, and only those two get
                ' widths.
                initGrvw(grvwFirm)
                grvwFirm.Columns("職別序號").OptionsColumn.AllowEdit = False
                grvwFirm.Columns("職別說明").OptionsColumn.AllowEdit = False
                grvwFirm.Columns("勾選").ColumnEdit = sChk
                grvwFirm.Columns("勾選").OptionsColumn.AllowEdit = True

                grvwFirm.Columns.Item(0).Width = 70
                grvwFirm.Columns.Item(1).Width = 400

            Else
                ' In a non-blank mode the grids are left exactly as they were, and only focus is
                ' moved.
                Dim result As Boolean = Tabmain.Focus()
            End If



        Catch ex As Exception
            ' Any exception, such as a missing named column or a short status string, is reported
            ' through ShowErr and ends the load. Grids bound before the failure stay bound.
            ShowErr(ex, Me)
            Exit Sub
        End Try

    End Sub

End Class
