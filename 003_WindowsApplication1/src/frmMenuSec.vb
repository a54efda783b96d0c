' Lets a user load one operator's menu tree, tick or untick its items, and send the resulting menu
' rights to the server. Refresh runs a query, rebuilds the shared table dt from flat rows (the
' length of each row's menulevel string gives its depth), binds dt to a tree list, and copies each
' row's use_menu flag into the node check boxes. Save walks the tree the other way, writing check
' states back into dt, writes dt to a uniquely named text file, uploads that file, then calls a
' stored procedure that is given the file name. ScreenState is ADD before a refresh, with the
' inputs open, and EDIT after it, with them locked; ClearScreen returns the form to ADD. The form
' closes only through the Exit button, because FormClosing cancels every other close.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports TORVEDOR
Imports LDErrorSaving
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports DevExpress.Utils.WXPaint

Public Class frmMenuSec
    Private ToolBar As New LDToolBar
    Private dtmenu As New DataTable
    ''' <summary>
    ''' Menu table filled by cmdRefresh_Click and bound to tlMenuRights; cmdSave_Click reads it back
    ''' to write the rights file.
    ''' </summary>
    Private dt As New DataTable
    Dim Comfunc As New LDcommonFunctions
    ''' <summary>
    ''' Holds gc_SCREEN_STATE_ADD until a refresh succeeds and gc_SCREEN_STATE_EDIT afterwards; both
    ''' Validating handlers do nothing while it is ADD.
    ''' </summary>
    Private ScreenState As String
    ''' <summary>
    ''' FormIsClosing is set only by a confirmed Exit, and FormClosing checks it to let that close
    ''' through.
    ''' </summary>
    Private FormIsClosing, CloseByCrossClick As Boolean

    ''' <summary>
    ''' Set to dt.Rows.Count - 1 after each refresh, so it is -1 when the query returns no rows.
    ''' </summary>
    Private TotalRow As Integer

    Dim objUtil As New TORVEDOR.clsUtility

    Public Sub New()
        ' The loading message is set before InitializeComponent, and the Load handler hides the
        ' wait form once setup is done.
        WaitForm.Instance.SetLoadingMsg = "Loading"
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub frmMenuSec_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close that does not come from cmdExit_Click, such as Alt+F4 or closing the owner, is
        ' cancelled here, since only that handler sets FormIsClosing.
        If FormIsClosing = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmMenuSec_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Dim ExitKey As Object = Keys.ControlKey
            If e.KeyCode = Keys.Escape Then
                ' On Yes, Escape only resets the screen through ClearScreen; FormIsClosing is not
                ' set, so the form stays open.
                If XtraMessageBox.Show("This will Exit the Form ", gc_MSG_SDES & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    ClearScreen()
                End If
            Else
                If e.KeyCode = Keys.F1 Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\help.chm", HelpNavigator.TopicId, "9045")
                End If
            End If
        Catch ex As Exception
            DBException(ex, Me)
        End Try
    End Sub

    Private Sub frmMenuSec_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(18), Chr(19) and Chr(24) are the characters produced by Ctrl+R, Ctrl+S and Ctrl+X,
        ' so these keys act as shortcuts for the Refresh, Save and Exit buttons.
        If e.KeyChar = Chr(18) Then
            cmdRefresh.PerformClick()
        ElseIf e.KeyChar = Chr(19) Then
            cmdSave.PerformClick()
        ElseIf e.KeyChar = Chr(24) Then
            CloseByCrossClick = True
            cmdExit.PerformClick()
        End If
    End Sub

    Private Sub frmMenuSec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With the window's close button disabled as well, cmdExit is the normal way out.
        Call Comfunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        ctxtOperator.Focus()
        cmdSave.Enabled = False
        ScreenState = gc_SCREEN_STATE_ADD
        WaitForm.Instance.Visible = False
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If XtraMessageBox.Show("This will Exit the Form " & Me.Text, gc_MSG_SDES, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            ' This flag has to be set before Me.Close below, or FormClosing would cancel the
            ' close.
            FormIsClosing = True

            ' Enables the main-form menu items and the quick-launch button for this screen when
            ' the form exits.
            frmMain.mnucompparameter.Enabled = True
            frmMain.mnCompany.Enabled = True
            frmMain.mnumandatory.Enabled = True
            frmMain.mnuResetDisplay.Enabled = True
            frmMain.mnusetmenulevel.Enabled = True
            frmQuickLaunch.BtnMenuLevel.Enabled = True

            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMain.mnusetmenulevel)
            GC.Collect()
            GC.SuppressFinalize(Me)
            Me.Dispose(True)
            Me.Close()
            ' Disposes the shared gDbConnection connection object as the last step of exiting.
            gDbConnection.gcConn.Dispose()
        End If
    End Sub

    Private Sub cmdExit_MouseEnter(sender As Object, e As System.EventArgs) Handles cmdExit.MouseEnter
        CloseByCrossClick = True
    End Sub

    Private Sub cmdExit_MouseLeave(sender As Object, e As System.EventArgs) Handles cmdExit.MouseLeave
        CloseByCrossClick = False
    End Sub

    Public Function UserCodeExist(ByVal cUserCode As String) As Boolean
        Dim dtUser As DataTable
        Dim ErrorText As String = ""
        ' Mode 1 of getMenusec is used here with only the code to check; any returned row counts
        ' as the user existing.
        Dim strQuery As String = objUtil.getMenusec(gDbConnection, 1, cUserCode, "", "", gUserSession)
        dtUser = LD_ExecuteQuery(strQuery, gcConn, gcDbProvider, gcQueryTypes(0), ErrorText, gUserSession)

        ' The error message is shown here, so callers only need to move focus when this returns
        ' False.
        If dtUser.Rows.Count = 0 Then
            Dim dlgResult As DialogResult = XtraMessageBox.Show("User Code does not exist...", gc_DIALOG_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' The operator is required; the user box may be empty and is passed on trimmed.
        If ctxtOperator.Text.Trim = "" Then
            Dim dlgResult As DialogResult = XtraMessageBox.Show("Please Select Operator...", gc_DIALOG_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtOperator.Focus()
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        Dim dtRight As New DataTable
        Dim ErrorText As String = ""

        Dim cOperator As String = ctxtOperator.Text
        cmdSave.Enabled = True
        TotalRow = 0
        ' Mode 2 returns the operator's menu rows; the loop below expects them ordered so that
        ' every parent row comes before its children.
        Dim strQuery As String = objUtil.getMenusec(gDbConnection, 2, cOperator.Trim, ctxtUser.Text.Trim, CStr(gParamValues(16)), gUserSession)
        dtRight = LD_ExecuteQuery(strQuery, gcConn, gcDbProvider, gcQueryTypes(0), ErrorText, gUserSession)
        dt = New DataTable
        Dim c1 As DataColumn = dt.Columns.Add("menu_id", GetType(Int32))
        dt.Columns.Add("parentid", GetType(Int32))
        Dim c2 As DataColumn = dt.Columns.Add("menu_name", GetType(String))
        Dim c3 As DataColumn = dt.Columns.Add("use_menu", GetType(Int32))
        dt.Columns.Add("has_children", GetType(Int32))
        dt.Columns.Add("nodelevel", GetType(String))
        dt.Columns.Add("exename", GetType(String))
        dt.Columns.Add("remarks", GetType(String))
        Dim level1Main, level2Main, level3Main As Integer
        For i As Integer = 0 To dtRight.Rows.Count - 1
            Dim CheckValue As Integer
            ' Option Compare Text makes this comparison case-insensitive, so "True" and "true"
            ' both give CheckValue 1.
            If dtRight.Rows(i)("useid") = "True" Then
                CheckValue = 1
            Else
                CheckValue = 0
            End If
            ' Depth comes from the trimmed menulevel length: 2 is a root with parentid 0, lengths
            ' 5 and 6 attach to level2Main, longer ones attach to level3Main, and every other
            ' length attaches to level1Main. For example, "01" with id 10 gets parent 0, "0101"
            ' with id 11 gets parent 10, "010101" with id 12 gets parent 11, and "01010101" with
            ' id 13 gets parent 12.
            If dtRight.Rows(i)("menulevel").ToString().Trim().Length = 2 Then
                level1Main = dtRight.Rows(i)("menu_id")
                ' Column order is menu_id, parentid, menu_name, use_menu, has_children, nodelevel,
                ' exename, remarks, so has_children receives the row's menu_id and exename
                ' receives Description.
                dt.Rows.Add(dtRight.Rows(i)("menu_id"), 0, dtRight.Rows(i)("menu_name"), CheckValue, dtRight.Rows(i)("menu_id"),
                dtRight.Rows(i)("menulevel").ToString().Trim(), dtRight.Rows(i)("Description").ToString().Trim(), dtRight.Rows(i)("remarks").ToString().Trim())
            ElseIf dtRight.Rows(i)("menulevel").ToString().Trim().Length > 4 Then
                If dtRight.Rows(i)("menulevel").ToString().Trim().Length > 6 Then 'level3
                    Dim dRow As DataRow = dt.Rows.Add(dtRight.Rows(i)("menu_id"), level3Main, dtRight.Rows(i)("menu_name"), CheckValue, dtRight.Rows(i)("menu_id"),
                    dtRight.Rows(i)("menulevel").ToString().Trim(), dtRight.Rows(i)("Description").ToString().Trim(), dtRight.Rows(i)("remarks").ToString().Trim())
                Else
                    dt.Rows.Add(dtRight.Rows(i)("menu_id"), level2Main, dtRight.Rows(i)("menu_name"), CheckValue, dtRight.Rows(i)("menu_id"),
                    dtRight.Rows(i)("menulevel").ToString().Trim(), dtRight.Rows(i)("Description").ToString().Trim(), dtRight.Rows(i)("remarks").ToString().Trim())
                End If
            Else
                Dim dRow As DataRow = dt.Rows.Add(dtRight.Rows(i)("menu_id"), level1Main, dtRight.Rows(i)("menu_name"), CheckValue, dtRight.Rows(i)("menu_id"),
                    dtRight.Rows(i)("menulevel").ToString().Trim(), dtRight.Rows(i)("Description").ToString().Trim(), dtRight.Rows(i)("remarks").ToString().Trim())
            End If
            ' These parent trackers are updated after the row is added, so a row never becomes its
            ' own parent and its later descendants pick it up.
            If dtRight.Rows(i)("menulevel").ToString().Trim().Length = 4 Then
                level2Main = dtRight.Rows(i)("menu_id")
            End If
            If dtRight.Rows(i)("menulevel").ToString().Trim().Length = 6 Then
                level3Main = dtRight.Rows(i)("menu_id")
            End If
        Next
        TotalRow = dt.Rows.Count - 1
        ' The tree list builds its hierarchy by matching each row's parentid to another row's
        ' menu_id; rows with parentid 0 become roots when no menu_id is 0.
        tlMenuRights.KeyFieldName = "menu_id"
        tlMenuRights.ParentFieldName = "parentid"
        tlMenuRights.DataSource = dt.DefaultView
        tlMenuRights.OptionsView.ShowCheckBoxes = True
        tlMenuRights.Columns.Item("menu_name").Caption = "Sub Menu"
        tlMenuRights.Columns.Item("menu_name").OptionsColumn.ReadOnly = True
        tlMenuRights.Columns.Item("menu_name").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

        tlMenuRights.Columns.Item("use_menu").Visible = False
        tlMenuRights.Columns.Item("has_children").Visible = False
        tlMenuRights.Columns.Item("nodelevel").Visible = False
        tlMenuRights.Columns.Item("exename").Visible = False
        tlMenuRights.Columns.Item("remarks").Visible = False
        ' Expanding first makes every level's nodes exist before the check states are set
        ' recursively.
        tlMenuRights.ExpandAll()
        For i = 0 To tlMenuRights.Nodes.Count - 1
            ' use_menu is an Int32 compared with the string "1"; the comparison is done as a
            ' late-bound conversion between the two.
            If tlMenuRights.Nodes(i).GetValue("use_menu") = "1" Then
                tlMenuRights.Nodes.Item(i).CheckState = CheckState.Checked
            Else
                tlMenuRights.Nodes.Item(i).CheckState = CheckState.Unchecked
            End If
            Call CheckMenuLStatus(tlMenuRights.Nodes(i))
        Next
        cmdSave.Enabled = True
        ' Refresh is disabled and the inputs locked, so the loaded tree stays tied to this
        ' operator until Save succeeds or ClearScreen runs.
        cmdRefresh.Enabled = False
        ScreenState = gc_SCREEN_STATE_EDIT
        ctxtOperator.Enabled = False
        ctxtUser.Enabled = False
        Cursor.Current = Cursors.Arrow
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMain.mnusetmenulevel)
    End Sub

    ''' <summary>
    ''' Applies each descendant's use_menu value to its check box depth-first; the root loop in
    ''' cmdRefresh_Click handles the top level and calls this for each root.
    ''' </summary>
    Private Sub CheckMenuLStatus(ByVal Parent As DevExpress.XtraTreeList.Nodes.TreeListNode)
        For i = 0 To Parent.Nodes.Count - 1
            If Parent.Nodes(i).GetValue("use_menu") = "1" Then
                Parent.Nodes.Item(i).CheckState = CheckState.Checked
            Else
                Parent.Nodes.Item(i).CheckState = CheckState.Unchecked
            End If
            Call CheckMenuLStatus(Parent.Nodes(i))
        Next
    End Sub
    ''' <summary>
    ''' The parameter named CheckState hides the enum of the same name inside this method; every
    ''' descendant, at any depth, receives the same state.
    ''' </summary>
    Private Sub SetChildMenuStatus(ByVal Parent As DevExpress.XtraTreeList.Nodes.TreeListNode, ByVal CheckState As CheckState)
        Dim cnt As Integer = Parent.Nodes.Count
        For i = 0 To cnt - 1
            Parent.Nodes(i).CheckState = CheckState
            Call SetChildMenuStatus(Parent.Nodes(i), CheckState)
        Next i
    End Sub
    ''' <summary>
    ''' Compares the node's parent's children, including the node itself, against the given state:
    ''' if any differs, the parent becomes Indeterminate, otherwise it takes the state, and the walk
    ''' repeats one level up. For example, checking one of two children whose sibling is unchecked
    ''' makes the parent Indeterminate, and the grandparent then also sees a child that differs.
    ''' </summary>
    Private Sub SetParentMenuStatus(ByVal Parent As DevExpress.XtraTreeList.Nodes.TreeListNode, ByVal CheckState As CheckState)
        Dim flag As Boolean = False
        Dim Child As DevExpress.XtraTreeList.Nodes.TreeListNode
        If Parent.ParentNode IsNot Nothing Then
            Dim cnt As Integer = Parent.ParentNode.Nodes.Count
            For i = 0 To cnt - 1
                Child = Parent.ParentNode.Nodes(i)
                Dim currentstate As CheckState = Child.CheckState
                If Not CheckState.Equals(currentstate) Then
                    flag = Not flag
                    Exit For
                End If
            Next i
            If flag Then
                ' The enum is written out in full because CheckState in this method refers to the
                ' parameter.
                Parent.ParentNode.CheckState = System.Windows.Forms.CheckState.Indeterminate
            Else
                Parent.ParentNode.CheckState = CheckState
            End If
            SetParentMenuStatus(Parent.ParentNode, CheckState)
        End If
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If ctxtOperator.Text.Trim = "" Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show("Please Select Operator...", gc_DIALOG_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' ClearScreen sets DataSource to Nothing, so this catches a save attempted before any
            ' refresh.
            If tlMenuRights.DataSource Is Nothing Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show("No records to save..", gc_DIALOG_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If XtraMessageBox.Show("Are you sure you want to Save the changes?..", gc_DIALOG_MESSAGE_TITLE & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            WaitForm.Instance.Visible = True
            ' The tree is expanded and the hidden columns shown before the check states are
            ' written back through SetValue, and those columns are hidden again after the file is
            ' written.
            tlMenuRights.ExpandAll()
            tlMenuRights.Columns.Item("use_menu").Visible = True
            tlMenuRights.Columns.Item("has_children").Visible = True
            tlMenuRights.Columns.Item("nodelevel").Visible = True

            For i = 0 To tlMenuRights.Nodes.Count - 1
                If tlMenuRights.Nodes.Item(i).CheckState() = CheckState.Checked Then
                    ' SetValue writes into the bound dt row, which is how check changes reach the
                    ' file written from dt below.
                    tlMenuRights.Nodes.Item(i).SetValue("use_menu", 1)
                Else
                    tlMenuRights.Nodes.Item(i).SetValue("use_menu", 0)
                End If
                Call InSertMenuLastStatus(tlMenuRights.Nodes(i))
            Next
            WaitForm.Instance.SetLoadingMsg = "Saving.."
            ' Commits the edited use_menu values in dt before the rows are read out.
            dt.AcceptChanges()
            Dim strpath As String
            Dim strfilename As String
            Dim sw As System.IO.StreamWriter
            Dim str As String
            ' The name carries a new GUID, so each save writes a file of its own. The False
            ' argument means an existing file with that name is overwritten.
            strfilename = "rights" + System.Guid.NewGuid().ToString("N") + ".txt"
            strfilename = strfilename.ToLower()
            strpath = gTextFilePath + "\"
            sw = New System.IO.StreamWriter(strpath + strfilename, False, System.Text.Encoding.Default)
            str = ""
            For i = 0 To dt.Rows.Count - 1
                ' Each line holds menu_name, True or False from use_menu, exename, has_children,
                ' nodelevel and remarks, each followed by a comma, including a trailing one, for
                ' example "Reports,True,rpt,12,0101,,".
                str &= dt.Rows(i)("menu_name").ToString().Trim() & "," & IIf(dt.Rows(i)("use_menu").ToString().Trim() = "1", "True", "False") & "," & dt.Rows(i)("exename").ToString().Trim() & "," & dt.Rows(i)("has_children").ToString().Trim() & "," & dt.Rows(i)("nodelevel").ToString().Trim() & "," & dt.Rows(i)("remarks").ToString().Trim() & ","
                sw.WriteLine(str)
                str = ""
            Next
            ' A final line "99" follows the last row, so a reader can detect the end of the file.
            sw.WriteLine("99")
            sw.Close()

            tlMenuRights.Columns.Item("use_menu").Visible = False
            tlMenuRights.Columns.Item("has_children").Visible = False
            tlMenuRights.Columns.Item("nodelevel").Visible = False

            WaitForm.Instance.SetLoadingMsg = "Applying Rights"
            ' The procedure call below only sends the file name, so it is made only after the
            ' upload reports success.
            Dim ret As Boolean = WriteAllTextToFtpServer(gTextFilePath, strfilename)
            If Not ret Then
                WaitForm.Instance.Visible = False
                XtraMessageBox.Show("Rights file could not be uploaded...", gc_DIALOG_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Cursor.Current = Cursors.Arrow
                Exit Sub
            End If
            WaitForm.Instance.SetLoadingMsg = "Saving.."
            Dim ParameterList As New ArrayList
            ' Parameters are passed as name=value strings; menu_ref carries the current
            ' ScreenState, which is EDIT after a refresh.
            Dim retindex_ As Integer = ParameterList.Add("mod_nmodid" & "=" & gc_nModId_MENUSEC)
            Dim retindex__ As Integer = ParameterList.Add("menu_ref" & "=" & ScreenState)
            Dim retindex___ As Integer = ParameterList.Add("user_rights" & "=" & ctxtOperator.Text.ToString().Trim())
            ParameterList.Add("strfilename" & "=" & strfilename)
            Dim retindex____ As Integer = ParameterList.Add("user_code" & "=" & gUsercode)
            Cursor.Current = Cursors.WaitCursor
            Dim RetStr
            RetStr = LD_ExecuteStoredProc("LPADMIN.LP_LOGIN_SEC_BULKMENUSEC", ParameterList, gcConn, gcDbProvider, gcQueryTypes(0), 1)
            WaitForm.Instance.Visible = False
            ' The reply starts with a two-character status code; on failure, the text after the
            ' code and before the first "##" is shown.
            Dim strDoubleDotArr() As String = Split(RetStr, "##", , CompareMethod.Text)
            If RetStr.Substring(0, 2) <> gc_SP_RESULT_OK Then
                XtraMessageBox.Show(strDoubleDotArr(0).Substring(2), gc_DIALOG_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK)
                ' On failure, Save is disabled and Refresh and the operator box are re-enabled, so
                ' the user has to reload before saving again.
                cmdSave.Enabled = False
                cmdRefresh.Enabled = True
                ctxtOperator.Enabled = True
                Cursor.Current = Cursors.Arrow
                Exit Sub
            End If
            ' On success, everything after the two-character code is shown, and the screen is
            ' reset for the next operator.
            Dim dlgSaved As DialogResult = XtraMessageBox.Show(CStr(RetStr.Substring(2)), gc_DIALOG_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK)
            Call ClearScreen()
            Cursor.Current = Cursors.Arrow
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMain.mnusetmenulevel)
        Catch ex As Exception
            DBException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors CheckMenuLStatus in the other direction, copying each descendant's check state into
    ''' its use_menu value depth-first.
    ''' </summary>
    Private Sub InSertMenuLastStatus(ByVal Parent As DevExpress.XtraTreeList.Nodes.TreeListNode)
        For i = 0 To Parent.Nodes.Count - 1
            If Parent.Nodes.Item(i).CheckState() = CheckState.Checked Then
                Parent.Nodes.Item(i).SetValue("use_menu", 1)
            Else
                Parent.Nodes.Item(i).SetValue("use_menu", 0)
            End If
            Call InSertMenuLastStatus(Parent.Nodes(i))
        Next
    End Sub

    Private Sub ClearScreen()
        ' Returns the form to the state Load leaves it in: ADD mode, Save disabled, inputs empty
        ' and enabled, and the tree unbound.
        ScreenState = gc_SCREEN_STATE_ADD
        cmdExit.Enabled = True
        cmdSave.Enabled = False
        cmdRefresh.Enabled = True
        tlMenuRights.DataSource = Nothing
        ctxtOperator.Enabled = True
        ctxtUser.Enabled = True
        ctxtOperator.Text = ""
        ctxtUser.Text = ""
        Dim ctxtFocus As Boolean = ctxtOperator.Focus()
    End Sub

    'Searching User code
    Private Sub ctxtOperator_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtOperator.KeyDown, ctxtUser.KeyDown
        Dim frm As New frmCommonSearch
        If e.KeyCode = Keys.F2 Then
            ' The search form receives its query through the global gSQLString, which is cleared
            ' again after the dialog closes.
            gSQLString = "SELECT userid, username " & _
                             " FROM vmv_user_info order by userid"
            Dim dlgResult As DialogResult = frm.ShowDialog(Me)
            gSQLString = ""
            If Not frm.pcSearchRetString = "" Then
                ' The search result holds fields separated by Chr(127); only the first field, the
                ' user id, is put into the text box.
                Dim sep_arr As String() = Split(frm.pcSearchRetString, Chr(127), , CompareMethod.Text)
                sender.Text = sep_arr(0).ToString
            End If
        End If
    End Sub


    Private Sub ctxtOperator_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtOperator.Validating
        ' In ADD mode, before any refresh, validation is skipped, so the operator box can be left
        ' or cleared freely.
        If ScreenState = gc_SCREEN_STATE_ADD Then
            Exit Sub
        End If
        If sender.Text = "" Then
            Dim dlgResulttxt As DialogResult = XtraMessageBox.Show("Please Select User..", gc_DIALOG_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            sender.Focus()
            e.Cancel = True
        Else
            ' An unknown code only moves focus back; unlike the empty case, the Validating event
            ' is not cancelled.
            If Not UserCodeExist(sender.Text) Then
                sender.Focus()
            End If
        End If
    End Sub

    Private Sub ctxtUser_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtUser.Validating
        If ScreenState = gc_SCREEN_STATE_ADD Then
            Exit Sub
        End If
        ' Skipped during a confirmed exit, so leaving the user box then raises no message.
        If FormIsClosing = True Then
            Exit Sub
        End If
        If ctxtOperator.Text = "" Then
            Dim dlgResulttxt As DialogResult = XtraMessageBox.Show("Please Select Operator.", gc_DIALOG_MESSAGE_TITLE & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim ctxtFocus As Boolean = ctxtOperator.Focus()
            e.Cancel = True
            Exit Sub
        End If
        ' The user code is optional; only a non-empty value is looked up.
        If ctxtUser.Text.Trim <> "" AndAlso Not UserCodeExist(ctxtUser.Text) Then
            Dim ctxtFocus As Boolean = ctxtUser.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub frmMenuSec_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the main form's logo and motto controls are sent behind
        ' other controls; the other window states need no action.
        If Me.WindowState = FormWindowState.Maximized Then
            frmMain.PicApexLogo.SendToBack()
            frmMain.PnlCntrApexlogo.SendToBack()
            frmMain.lblapexMoto.SendToBack()
            frmMain.PnlApexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

        End If
    End Sub
End Class
