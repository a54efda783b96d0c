' Lets a user view and edit which menus apply at each menu level: a tree of levels from a service
' query fills tlMenuRights, and a grid lists every menu with a Yes/No MENU_AUTH value. The form
' starts in query mode, where focusing a tree node reloads that level's Y/N values into the grid.
' Edit switches lds_FormName to EDIT, shows tree checkboxes and makes the grid editable. Save
' copies check states into SECTION_FLG, writes one ~-separated line per checked level and grid row
' to a .sql file under the log path, runs that file and calls the service with UpdateMenuPrev,
' then either returns to query mode or reloads through txtExit. Option Compare Text makes this
' file's string = comparisons, such as the "Y" and "1" checks, case-insensitive.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports System.IO
Imports System.Text
Imports System.Data.OleDb
Imports DevExpress.XtraTreeList.Nodes
Imports CCMService.Authentication
Imports TORVEDOR

Public Class frmUserMenuLevel
    Dim objToolBar As New LDToolBar
    Dim tblMenuDtls As New DataTable
    ''' <summary>
    ''' Tree source built by FillMenuLevel, one row per menu from the mode-1 query, linked child to
    ''' parent through MENU_SL and PREREQ_MENU_SL; cmdSave_Click writes check states back into its
    ''' SECTION_FLG column and reads every row when building the save file.
    ''' </summary>
    Dim tbl_Level As New DataTable
    Dim objcommonFunction As New LDcommonFunctions()
    ''' <summary>
    ''' Grid source from the mode-2 query: the full menu list whose MENU_AUTH cells are reset and
    ''' refilled for each focused tree level and written out on save.
    ''' </summary>
    Dim tbl_MenuDetails As New DataTable
    ''' <summary>
    ''' Current form mode, QUERY or EDIT; the focus handlers, the Escape key and the Exit button all
    ''' branch on it.
    ''' </summary>
    Dim lds_FormName As String
    Dim lbl_Save As Boolean
    Dim fromload As Boolean = False
    Dim Row_val As Integer
    ''' <summary>
    ''' Editor for the MENU_AUTH grid column; Load adds Yes/No items that store Y and N, so the cell
    ''' value stays a one-letter code while the grid shows the word.
    ''' </summary>
    Dim ImgMenuAuth As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Dim objCCM As New clsUtility

    Public Sub New()
        ' Shows the wait form before the designer controls are built; Load clears it again once
        ' both data loads finish.
        WaitForm.Instance("FrmParent", Me) = True
        InitializeComponent()
    End Sub

#Region "Load & Designer"
    ''' <summary>
    ''' In EDIT mode the button does nothing, so an edit must end through Save or Escape; otherwise,
    ''' after confirmation, it re-enables the parent menu items and the menu-bar button, records the
    ''' exit in the audit and closes the form.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            If lds_FormName = FormMode.EDIT Then
                Exit Sub
            Else
                If XtraMessageBox.Show("Can I save data ?", "Confirmation - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    lbl_Save = True
                    FrmParent.mnucompparameter.Enabled = True
                    FrmParent.mnCompany.Enabled = True
                    FrmParent.mnumandatory.Enabled = True
                    FrmParent.mnuResetDisplay.Enabled = True
                    FrmParent.mnuUserMenuSetting.Enabled = True
                    FrmMenuBar.BtnMenuLevel.Enabled = True
                    ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, FrmParent.mnuUserMenuSetting)
                    GC.Collect()
                    GC.SuppressFinalize(Me)
                    Me.Dispose(True)
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Form-level shortcuts, received because Load sets KeyPreview. Escape acts only in EDIT mode
    ''' and, when confirmed, drops unsaved changes through txtExit; Ctrl+S, Ctrl+E and Ctrl+X go
    ''' through the matching buttons; F1 opens the FrmUserLevel topic of Help.chm beside the
    ''' executable.
    ''' </summary>
    Private Sub frmUserMenuLevel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If Not lds_FormName = FormMode.EDIT Then
                    Exit Sub
                ElseIf XtraMessageBox.Show("Can I exit ?", "Confirmation - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    txtExit()
                End If
            ElseIf e.Control Then
                If e.KeyValue = Keys.S Then
                    cmdSave.PerformClick()
                    Exit Sub
                ElseIf e.KeyValue = Keys.E Then
                    cmdEdit.PerformClick()
                    Exit Sub
                ElseIf e.KeyCode = Keys.X Then
                    cmdExit.PerformClick()
                    Exit Sub
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath + "/Help.chm", HelpNavigator.TopicId, "FrmUserLevel")
                Exit Sub
            End If
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub
    Private Sub frmUserMenuLevel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The window's close button is disabled, leaving the Exit button and the shortcuts as
            ' the way out.
            objcommonFunction.LD_DisableCloseButton(Me.Handle)
            Me.Top = 0
            Me.Left = 0
            Me.KeyPreview = True
            cmdSave.Enabled = False
            lds_FormName = FormMode.QUERY
            ImgMenuAuth.Items.AddRange(New System.Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yes", "Y", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("No", "N", 1)})
            ImgMenuAuth.NullText = ""
            ' Space closes the open dropdown and typing is disabled, so a cell can only take Yes
            ' or No; with NullText empty, a null value shows as a blank cell.
            ImgMenuAuth.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
            ImgMenuAuth.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            ' Loads the level tree and then the menu grid; txtExit runs the same pair again.
            FillMenuLevel()
            FillMenuDetails()
            cmdSave.Enabled = False
            WaitForm.Instance("FrmParent", Nothing) = False
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Fill Menu Level"
    ''' <summary>
    ''' Builds tbl_Level from the mode-1 query and binds it to the tree. The trimmed length of each
    ''' row's SUB_MENU_SEC code decides its parent, and the initial check state of every node comes
    ''' from SECTION_FLG.
    ''' </summary>
    Private Sub FillMenuLevel()
        Dim tbl_Menu As New DataTable, lds_Query As String
        Dim lds_Level As Integer, lds_Desc As String, lds_MenuSec As String = "", i As Integer, j As Integer
        Try
            Row_val = 0
            ' Parents are taken from the most recent matching rows seen, so the links below hold
            ' only if each parent row arrives before its children.
            lds_Query = objCCM.getuserMenulevel(cls_Common.UserCode, 1, cls_Common.Lang(16), cls_Common.CCNLicenseInfo)
            tbl_Menu = cls_Common.ExecuteDataTable(lds_Query, cls_Common.CCNLicenseInfo)
            tbl_Level = New DataTable
            tbl_Level.Columns.Add("MENU_SL", GetType(System.Int32))
            tbl_Level.Columns.Add("PREREQ_MENU_SL", GetType(System.Int32))
            tbl_Level.Columns.Add("MENU_DESC", GetType(System.String))
            tbl_Level.Columns.Add("SECTION_FLG", GetType(System.Int32))
            tbl_Level.Columns.Add("MENU_LEVEL", GetType(System.Int32))
            tbl_Level.Columns.Add("MENU_SEC", GetType(System.String))
            tbl_Level.Columns.Add("SUB_MENU_SEC", GetType(System.String))
            tbl_Level.Columns.Add("MODULE_CODE", GetType(System.String))
            Dim lds_Leve_i, lds_Leve_j, lds_Leve_k As Integer
            For i = 0 To tbl_Menu.Rows.Count - 1
                ' SECTION_FLG starts as 1 for rows whose MENU_VISIBLE is Y and 0 otherwise; this
                ' later becomes the node's initial check state.
                If tbl_Menu.Rows(i).Item("MENU_VISIBLE") = "Y" Then
                    lds_Leve_i = 1
                Else
                    lds_Leve_i = 0
                End If
                ' Code length picks the parent: 2 gives parent 0; 5 or 6 gives the last
                ' 4-character row; over 6 gives the last 6-character row; any other length gives
                ' the last 2-character row. For example, "01" (SL 10), "0101" (SL 11), "010101"
                ' (SL 12) and "01010101" (SL 13) link as 10 under 0, 11 under 10, 12 under 11 and
                ' 13 under 12.
                If tbl_Menu.Rows(i).Item("SUB_MENU_SEC").ToString.Trim.Length = 2 Then
                    lds_Level = tbl_Menu.Rows(i).Item("MENU_SL")
                    ' MENU_LEVEL repeats MENU_SL, MENU_SEC receives the source SUB_MENU_SEC code
                    ' and the SUB_MENU_SEC column receives MENU_DESC_1; the save file reads these
                    ' columns back.
                    tbl_Level.Rows.Add(tbl_Menu.Rows(i).Item("MENU_SL"), 0, tbl_Menu.Rows(i).Item("MENU_DESC"), lds_Leve_i, tbl_Menu.Rows(i).Item("MENU_SL"), tbl_Menu.Rows(i).Item("SUB_MENU_SEC").ToString.Trim, tbl_Menu.Rows(i).Item("MENU_DESC_1").ToString.Trim, tbl_Menu.Rows(i).Item("MODULE_CODE").ToString.Trim)
                ElseIf tbl_Menu.Rows(i).Item("SUB_MENU_SEC").ToString.Trim.Length > 4 Then
                    If tbl_Menu.Rows(i).Item("SUB_MENU_SEC").ToString.Trim.Length > 6 Then
                        tbl_Level.Rows.Add(tbl_Menu.Rows(i).Item("MENU_SL"), lds_Leve_k, tbl_Menu.Rows(i).Item("MENU_DESC"), lds_Leve_i, tbl_Menu.Rows(i).Item("MENU_SL"), tbl_Menu.Rows(i).Item("SUB_MENU_SEC").ToString.Trim, tbl_Menu.Rows(i).Item("MENU_DESC_1").ToString.Trim, tbl_Menu.Rows(i).Item("MODULE_CODE").ToString.Trim)
                    Else
                        tbl_Level.Rows.Add(tbl_Menu.Rows(i).Item("MENU_SL"), lds_Leve_j, tbl_Menu.Rows(i).Item("MENU_DESC"), lds_Leve_i, tbl_Menu.Rows(i).Item("MENU_SL"), tbl_Menu.Rows(i).Item("SUB_MENU_SEC").ToString.Trim, tbl_Menu.Rows(i).Item("MENU_DESC_1").ToString.Trim, tbl_Menu.Rows(i).Item("MODULE_CODE").ToString.Trim)
                    End If
                Else
                    ' Before any 2-character row has been seen, lds_Level is still 0, so such rows
                    ' get parent 0, the same value the 2-character rows get.
                    tbl_Level.Rows.Add(tbl_Menu.Rows(i).Item("MENU_SL"), lds_Level, tbl_Menu.Rows(i).Item("MENU_DESC"), lds_Leve_i, tbl_Menu.Rows(i).Item("MENU_SL"), tbl_Menu.Rows(i).Item("SUB_MENU_SEC").ToString.Trim, tbl_Menu.Rows(i).Item("MENU_DESC_1").ToString.Trim, tbl_Menu.Rows(i).Item("MODULE_CODE").ToString.Trim)
                End If
                ' The last 4- and 6-character rows are remembered only after the current row is
                ' added, so a row never becomes its own parent.
                If tbl_Menu.Rows(i).Item("SUB_MENU_SEC").ToString.Trim.Length = 4 Then
                    lds_Leve_j = tbl_Menu.Rows(i).Item("MENU_SL")
                End If
                If tbl_Menu.Rows(i).Item("SUB_MENU_SEC").ToString.Trim.Length = 6 Then
                    lds_Leve_k = tbl_Menu.Rows(i).Item("MENU_SL")
                End If
            Next
            Row_val = tbl_Level.Rows.Count - 1
            tlMenuRights.KeyFieldName = "MENU_SL"
            tlMenuRights.ParentFieldName = "PREREQ_MENU_SL"
            tlMenuRights.DataSource = tbl_Level.DefaultView
            tlMenuRights.OptionsView.ShowCheckBoxes = True
            tlMenuRights.Columns.Item("MENU_DESC").Caption = "Menu Level"
            tlMenuRights.OptionsBehavior.Editable = False
            tlMenuRights.Columns.Item("MENU_DESC").AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
            tlMenuRights.Columns.Item("SECTION_FLG").Visible = False
            tlMenuRights.Columns.Item("MENU_LEVEL").Visible = False
            tlMenuRights.Columns.Item("MENU_SEC").Visible = False
            tlMenuRights.Columns.Item("SUB_MENU_SEC").Visible = False
            tlMenuRights.Columns.Item("MODULE_CODE").Visible = False
            ' Checkboxes are hidden in query mode, and cmdEdit_Click shows them; the check states
            ' set below are kept and appear at that point.
            tlMenuRights.OptionsView.ShowCheckBoxes = False
            tlMenuRights.ExpandAll()
            tlMenuRights.OptionsBehavior.AllowIncrementalSearch = True
            tlMenuRights.EndSort()
            tlMenuRights.OptionsBehavior.EnableFiltering = True
            ' Only root nodes are visited here; SetNodeCheckState applies the same SECTION_FLG
            ' rule to every descendant.
            For j = 0 To tlMenuRights.Nodes.Count - 1
                If tlMenuRights.Nodes(j).GetValue("SECTION_FLG") = "1" Then
                    tlMenuRights.Nodes(j).CheckState = CheckState.Checked
                Else
                    tlMenuRights.Nodes(j).CheckState = CheckState.Unchecked
                End If
                SetNodeCheckState(tlMenuRights.Nodes(j))
            Next
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Fill Menu Details"
    ''' <summary>
    ''' Loads the full menu list (mode 2, empty level argument) into the grid. On a null or empty
    ''' result the grid keeps its previous source. The grid is read-only here and becomes editable
    ''' only in cmdEdit_Click.
    ''' </summary>
    Private Sub FillMenuDetails()
        Dim lds_Query As String, lds_MenuDesc As String = ""
        Try
            lds_Query = objCCM.getuserMenulevel(cls_Common.UserCode, 2, "", cls_Common.CCNLicenseInfo)
            tbl_MenuDetails = cls_Common.ExecuteDataTable(lds_Query, cls_Common.CCNLicenseInfo)
            If Not tbl_MenuDetails Is Nothing Then
                If Not tbl_MenuDetails.Rows.Count <= 0 Then
                    grConMenuDetails.DataSource = tbl_MenuDetails
                    grvwMenuDetails.OptionsBehavior.Editable = False
                    cls_Common.LD_ReadOnly_GridView(grvwMenuDetails)
                    grvwMenuDetails.Columns("MENU_SL").OptionsColumn.ReadOnly = True
                    grvwMenuDetails.Columns("MENU_AUTH").ColumnEdit = ImgMenuAuth
                End If
            End If
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub
#End Region

#Region "For Checklevel"

    ''' <summary>
    ''' Sets each child's check from its own SECTION_FLG, depth first, so no node's state is derived
    ''' from its children here.
    ''' </summary>
    Private Sub SetNodeCheckState(ByVal node As TreeListNode)
        Try
            For i As Int32 = 0 To node.Nodes.Count - 1
                If node.Nodes(i).GetValue("SECTION_FLG") = "1" Then
                    node.Nodes(i).CheckState = CheckState.Checked
                Else
                    node.Nodes(i).CheckState = CheckState.Unchecked
                End If
                SetNodeCheckState(node.Nodes(i))
            Next
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Pushes one state to every descendant; AfterCheckNode uses it so that checking or unchecking
    ''' a node does the same to its whole subtree.
    ''' </summary>
    Private Sub CheckNodes(ByVal node As TreeListNode, ByVal nodeState As CheckState)
        Try
            For i As Int32 = 0 To node.Nodes.Count - 1
                node.Nodes(i).CheckState = nodeState
                CheckNodes(node.Nodes(i), nodeState)
            Next
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Walks upward. If any child of the parent differs from nodeState, the parent becomes
    ''' Indeterminate; otherwise it takes nodeState. The same test then repeats for the grandparent
    ''' with the original nodeState. For example, with children Checked and Unchecked and nodeState
    ''' Checked, the parent becomes Indeterminate.
    ''' </summary>
    Private Sub CheckParentNodes(ByVal node As TreeListNode, ByVal nodeState As CheckState)
        Try
            If node.ParentNode IsNot Nothing Then
                Dim checkedState As Boolean = False
                Dim state As CheckState
                For i As Int32 = 0 To node.ParentNode.Nodes.Count - 1
                    state = node.ParentNode.Nodes(i).CheckState
                    If Not nodeState.Equals(state) Then
                        checkedState = (Not checkedState)
                        Exit For
                    End If
                Next
                If checkedState Then
                    node.ParentNode.CheckState = CheckState.Indeterminate
                Else
                    node.ParentNode.CheckState = nodeState
                End If
                CheckParentNodes(node.ParentNode, nodeState)
            End If
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Only descendants of the checked node are changed here.
    ''' </summary>
    Private Sub tlMenuRights_AfterCheckNode(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.NodeEventArgs) Handles tlMenuRights.AfterCheckNode
        CheckNodes(e.Node, e.Node.CheckState)
    End Sub

    ''' <summary>
    ''' Runs only in query mode, so focusing a node while editing never overwrites unsaved grid
    ''' values. Every MENU_AUTH is first reset to N; then the mode-3 query for the node's MENU_LEVEL
    ''' supplies Y or N per MENU_SL, and menus the query omits stay N.
    ''' </summary>
    Private Sub tlMenuRights_FocusedNodeChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles tlMenuRights.FocusedNodeChanged
        Try
            If lds_FormName = FormMode.EDIT Then Exit Sub
            Dim lds_MenuSec As String = ""
            Dim lds_MenuSec_i As String = ""
            Dim lds_MenuAuth As String = ""
            Dim lds_Query As String
            ' This local table shadows the field; the grid's own source changes only through
            ' SetRowCellValue.
            Dim tbl_MenuDetails As New DataTable, lds_MenuDesc As String = ""
            For i As Integer = 0 To grvwMenuDetails.RowCount - 1
                grvwMenuDetails.SetRowCellValue(i, "MENU_AUTH", "N")
            Next
            lds_MenuSec = tlMenuRights.FocusedNode.GetValue("MENU_LEVEL")
            If lds_MenuSec Is Nothing Then
                Exit Sub
            Else
                grvwMenuDetails.ViewCaption = "Menu List as Applied in " & tlMenuRights.FocusedNode.GetValue("MENU_DESC")
                lds_Query = objCCM.getuserMenulevel(cls_Common.UserCode, 3, lds_MenuSec, cls_Common.CCNLicenseInfo)
                tbl_MenuDetails = cls_Common.ExecuteDataTable(lds_Query, cls_Common.CCNLicenseInfo)
                If Not tbl_MenuDetails Is Nothing Then
                    If Not tbl_MenuDetails.Rows.Count <= 0 Then
                        For i As Integer = 0 To tbl_MenuDetails.Rows.Count - 1
                            lds_MenuDesc = tbl_MenuDetails.Rows(i).Item("MENU_SL").ToString.Trim
                            lds_MenuAuth = tbl_MenuDetails.Rows(i).Item("MENU_AUTH").ToString.Trim
                            ' Matches on trimmed MENU_SL text and scans all grid rows for each
                            ' result row, so the work grows with the product of the two row
                            ' counts.
                            For j As Integer = 0 To grvwMenuDetails.RowCount - 1
                                If grvwMenuDetails.GetRowCellValue(j, "MENU_SL").ToString.Trim = lds_MenuDesc Then
                                    grvwMenuDetails.SetRowCellValue(j, "MENU_AUTH", lds_MenuAuth)
                                End If
                            Next
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Enters EDIT mode: tree checkboxes appear and the grid becomes editable. Of the three buttons
    ''' only Save stays enabled, and Exit remains disabled until query mode returns.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            lds_FormName = FormMode.EDIT
            tlMenuRights.OptionsView.ShowCheckBoxes = True
            grvwMenuDetails.OptionsBehavior.Editable = True
            tlMenuRights.FocusedColumn = tlMenuRights.Columns("MENU_DESC")
            Me.cmdSave.Enabled = True
            Me.cmdEdit.Enabled = False
            Me.cmdExit.Enabled = False
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Edit, FrmParent.mnuUserMenuSetting)
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Acts when focus leaves a MENU_AUTH cell in EDIT mode. Row 0 has no row above it and is
    ''' skipped. For focused row 3 whose row 2 holds Y, a Yes answer sets Y in row 3 and in every
    ''' row after it.
    ''' </summary>
    Private Sub grvwMenuDetails_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwMenuDetails.FocusedColumnChanged
        Try
            ' Not applies only to the comparison, so this exits outside EDIT mode or when the
            ' focused handle is negative.
            If Not lds_FormName = FormMode.EDIT Or grvwMenuDetails.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            If e.PrevFocusedColumn.FieldName = "MENU_AUTH" Then
                Dim lnt_CurrentRow As Integer = grvwMenuDetails.FocusedRowHandle
                If lnt_CurrentRow = 0 Then Exit Sub
                Dim val As String = grvwMenuDetails.GetRowCellValue((lnt_CurrentRow - 1), "MENU_AUTH").ToString.Trim
                Dim a As DialogResult = XtraMessageBox.Show("Do you want to copy last updated value ?", "Confirmation - " + Me.Text, MessageBoxButtons.YesNo)
                If a = Windows.Forms.DialogResult.Yes Then
                    For i As Integer = lnt_CurrentRow To grvwMenuDetails.RowCount - 1
                        grvwMenuDetails.SetRowCellValue(i, "MENU_AUTH", val)
                    Next
                End If
            End If
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Commits a cell that is still being edited, so its value is included in what gets
            ' written.
            grvwMenuDetails.CloseEditor()
            Dim result As DialogResult
            If tlMenuRights.DataSource Is Nothing Then
                result = XtraMessageBox.Show("No Menu Found for Saving" + ".", "Confirmation - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim cis As Integer
            ' Tree check states become SECTION_FLG values in tbl_Level, for roots here and for
            ' descendants through CheckChildState; an Indeterminate node counts as 0.
            For cis = 0 To tlMenuRights.Nodes.Count - 1
                If tlMenuRights.Nodes(cis).CheckState = CheckState.Checked Then
                    tlMenuRights.Nodes(cis).SetValue("SECTION_FLG", 1)
                Else
                    tlMenuRights.Nodes(cis).SetValue("SECTION_FLG", 0)
                End If
                CheckChildState(tlMenuRights.Nodes(cis))
            Next
            Dim lnt_result As Integer = 0
            Dim lnt_row As Integer
            For lnt_row = 0 To tbl_Level.Rows.Count - 1
                If tbl_Level.Rows(lnt_row).Item("SECTION_FLG").ToString.Trim = "1" Then
                    lnt_result = 1
                    Exit For
                End If
            Next
            ' At least one level must carry flag 1, or nothing is written.
            If lnt_result = 0 Then
                XtraMessageBox.Show("Not a single Menu is selected for Saving which is mandentory", "Confirmation - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            Dim sr As StreamWriter
            Dim path As String
            Dim ans As DialogResult
            ans = XtraMessageBox.Show("Can I save data ?", "Confirmation - " + Me.Text, MessageBoxButtons.YesNo)
            If ans = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            WaitForm.Instance("FrmParent", Me) = True
            tbl_Level.AcceptChanges()
            ' The name uses the current second, so it is one of 60 names such as usergrmenu7.sql;
            ' with append False, an existing file of that name is replaced.
            path = "UserGrMenu" & Now.Second & ".sql"
            path = path.ToLower
            sr = New StreamWriter(cls_Common.LogPath & "/" & path, False, Encoding.Default)
            Dim lds_Insert As String = ""
            ' Writes one line per checked level and grid row: level description, that row's
            ' MENU_AUTH, MENU_DESC_1 (stored as SUB_MENU_SEC), MENU_LEVEL, the level code,
            ' MODULE_CODE and the row's MENU_SL, each followed by ~. Three checked levels and 40
            ' grid rows give 120 lines, followed by Commit;.
            For lds_mL As Integer = 0 To tbl_Level.Rows.Count - 1
                If tbl_Level.Rows(lds_mL).Item("SECTION_FLG").ToString.Trim = "1" Then
                    For i As Integer = 0 To grvwMenuDetails.RowCount - 1
                        lds_Insert = lds_Insert & (tbl_Level.Rows(lds_mL).Item("MENU_DESC").ToString().Trim & "~" & grvwMenuDetails.GetRowCellValue(i, "MENU_AUTH") & "~" & tbl_Level.Rows(lds_mL).Item("SUB_MENU_SEC").ToString().Trim & "~" & tbl_Level.Rows(lds_mL).Item("MENU_LEVEL").ToString().Trim & "~" & tbl_Level.Rows(lds_mL).Item("MENU_SEC").ToString().Trim & "~" & tbl_Level.Rows(lds_mL).Item("MODULE_CODE").ToString().Trim & "~" & grvwMenuDetails.GetRowCellValue(i, "MENU_SL").ToString().Trim & "~")
                        sr.WriteLine(lds_Insert)
                        lds_Insert = ""
                    Next
                End If
            Next
            sr.WriteLine("Commit;")
            sr.Close()
            tlMenuRights.Columns.Item("SECTION_FLG").Visible = False
            tlMenuRights.Columns.Item("MENU_LEVEL").Visible = False
            tlMenuRights.Columns.Item("MENU_SEC").Visible = False
            ' The file is run from the log path; its name is then passed to the service together
            ' with the mode and LoggedInSupCode.
            Dim result1 As Boolean = cls_Common.LD_ExecuteFile(cls_Common.LogPath, path)
            Dim Arr As New ArrayList
            Arr.Add("UpdateMenuPrev")
            Arr.Add("STR_MDUL=" & lds_FormName)
            Arr.Add("STR_PGNM=" & path)
            Arr.Add("STR_PPID=" & cls_Common.LoggedInSupCode)
            Dim Result_ As String, str_Result() As String
            Cursor.Current = Cursors.WaitCursor
            Result_ = Exec_CCMService("INSTALL", Arr, cls_Common.sslpth, cls_Common.ServiceHost, cls_Common.fileopt(0), 1)
            WaitForm.Instance("FrmParent", Nothing) = False
            ' The reply's first two characters choose the branch. A reply not starting with F0
            ' shows its first ~ segment without those two characters and keeps the current data in
            ' query mode. An F0 reply shows the rest of the reply and reloads both views through
            ' txtExit.
            str_Result = Split(Result_, "~")
            If Not Result_.Substring(0, 2) = "F0" Then
                ' The form goes back to query mode, so the enabled Exit button works again.
                result = XtraMessageBox.Show(str_Result(0).Substring(2), "Confirmation - " + Me.Text, MessageBoxButtons.OK)
                lds_FormName = FormMode.QUERY
                cmdSave.Enabled = False
                cmdEdit.Enabled = True
                cmdExit.Enabled = True
                Cursor.Current = Cursors.Arrow
                Exit Sub
            Else
                result = XtraMessageBox.Show(Result_.Substring(2), "Confirmation - " + Me.Text, MessageBoxButtons.OK)
                txtExit()
            End If
            Cursor.Current = Cursors.Arrow
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, FrmParent.mnuUserMenuSetting)
        Catch ex As Exception
            ' The wait form is cleared on failure as well, since it was shown before the file was
            ' written.
            WaitForm.Instance("FrmParent", Nothing) = False
            CCMException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same SECTION_FLG copy as the root loop in cmdSave_Click, recursively to
    ''' descendants; SetValue writes through the tree into the bound tbl_Level rows.
    ''' </summary>
    Private Sub CheckChildState(ByVal node As TreeListNode)
        Try
            For i As Int32 = 0 To node.Nodes.Count - 1
                If node.Nodes(i).CheckState = CheckState.Checked Then
                    node.Nodes(i).SetValue("SECTION_FLG", 1)
                Else
                    node.Nodes(i).SetValue("SECTION_FLG", 0)
                End If
                CheckChildState(node.Nodes(i))
            Next
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub

#End Region

#Region "Text Exit"
    ''' <summary>
    ''' Returns to query mode and reloads the tree and grid from the database, discarding unsaved
    ''' checks and MENU_AUTH edits; it also clears the grid's filters and sorting.
    ''' </summary>
    Private Sub txtExit()
        Try
            lds_FormName = FormMode.QUERY
            cmdExit.Enabled = True
            cmdSave.Enabled = False
            cmdEdit.Enabled = True
            FillMenuLevel()
            FillMenuDetails()
            Call grvwMenuDetails.ClearColumnsFilter()
            grvwMenuDetails.ClearSorting()
            cmdExit.Enabled = True
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub

#End Region

End Class
