' Lets a user see and change which modules, keyed by operator code, belong to each user role,
' shown as a tick grid. Role names come from a list bound to a record navigator and from a lookup.
' Choosing a role by lookup, browse or navigator always goes through Fill_Grid, which loads every
' module and ticks those already granted. Toolbar clicks raise private events handled inside the
' form: Add enters edit mode by setting strseltransaction, Save writes the ticks to a text file
' for a stored procedure, and Escape undoes. The form closes only after the exit confirmation sets
' the flag that FormClosing checks.
Option Compare Text
Option Explicit On

Imports DevExpress.XtraEditors

Public Class FrmUserRole
    Implements IMenuDetails

#Region " Variable Declaration "

    'Declaration of Variables
    Private objToolbar As New LDToolBar
    ''' <summary>
    ''' Role list behind the navigator; column 1 holds the role name passed to Fill_Grid, so
    ''' navigator positions are row indexes here.
    ''' </summary>
    Private dtbusiness As New DataTable
    Private obj As New LDcommonFunctions
    ''' <summary>
    ''' Module rows shown in the grid; each row needs a "coperator" code and an "nselected" flag,
    ''' which Save writes out.
    ''' </summary>
    Private dtmod As New DataTable

    ''' <summary>
    ''' Operators already granted to the current role, keyed on column 0 so Fill_Grid can look up
    ''' each module's operator.
    ''' </summary>
    Private dbCancel As New DataTable
    ''' <summary>
    ''' Stays False until the exit confirmation is accepted; Frmclose cancels every other close
    ''' attempt while it is False.
    ''' </summary>
    Private nCondCanClose As Boolean

    Private strseltransaction As String

    Private objUtility As New TORVEDOR.clsUtility

#End Region

#Region "Delegate Events"

    ''' <summary>
    ''' Raised only by brMainMenu_ItemClick and handled by methods of this same form, so toolbar
    ''' dispatch stays in one place.
    ''' </summary>
    Private Event DeliAddFunc()
    Private Event DeliSaveFunc()
    Private Event DeliBrowseFunc()
    Private Event DeliCloseFunc()

#End Region

    Public Sub New()
        ' The wait form shown here is hidden at the end of FrmUserRole_Load.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

#Region "Device Events"

    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Items are matched by name; any other item, including "mnuundo", does nothing here.
            Select Case e.Item.Name
                Case "mnu_add"
                    RaiseEvent DeliAddFunc()
                Case "mnuSave"
                    RaiseEvent DeliSaveFunc()
                Case "mnu_query"
                    RaiseEvent DeliBrowseFunc()
                Case "mnu_exit"
                    RaiseEvent DeliCloseFunc()
            End Select
        Catch ex As Exception
            ShowErrorInfo(ex, Me)
        End Try
    End Sub

#End Region

#Region "Delegate Functions"

    'This function executes when user closes the form from the main menu
    Private Sub deliClose() Handles Me.DeliCloseFunc
        Try
            ' Answering No leaves the form open with nCondCanClose still False.
            If XtraMessageBox.Show(ClsMsg.InfoSave, ClsMsg.Caption & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                nCondCanClose = True
                ' These main-menu items are turned back on so the user can open this or related
                ' forms again.
                FrmMain.mnucompparameter.Enabled = True
                FrmMain.mnCompany.Enabled = True
                FrmMain.mnumandatory.Enabled = True
                FrmMain.mnuResetDisplay.Enabled = True
                FrmMain.mnuuserrole.Enabled = True

                obj = Nothing
                objToolbar = Nothing
                GC.Collect()
                GC.SuppressFinalize(Me)

                ' Close Control               
                Me.Dispose()
                ' Close succeeds because nCondCanClose was set just above; otherwise Frmclose
                ' would cancel it.
                Me.Close()
            End If
        Catch ex As Exception
            ShowErrorInfo(ex, Me)
        End Try
    End Sub

#End Region

#Region "   Form Load     "

    Private Sub FrmUserRole_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With the window close button disabled, the toolbar exit item is the only way out.
        obj.LD_DisableCloseButton(Me.Handle)

        Me.Top = 0 : Me.Left = 0
        Dim objArrayList As ArrayList
        Try
            objArrayList = New ArrayList

            objArrayList.Add("mnu_add")
            objArrayList.Add("mnuSave")
            objArrayList.Add("mnuundo")
            objArrayList.Add("mnu_query")
            objToolbar.LD_ToolBar(Me, brMainMenu, Bar1, objArrayList)
            ' The form opens in view mode: every toolbar item except Save is enabled.
            For Each ObjItem As Object In Me.brMainMenu.Items
                If ObjItem.Name = "mnuSave" Then ObjItem.Enabled = False Else ObjItem.Enabled = True
            Next

            FillData()
            ' Shows the first role's modules at once. With no roles the grid stays unbound until
            ' one is chosen.
            If dtbusiness.Rows.Count > 0 Then Fill_Grid(dtbusiness.Rows(0)(1).ToString())
            ' Ticks are stored as decimal 1 and 0; grayed and null cells both count as 0, so
            ' "nselected" always holds 0 or 1 for Save and the toggle handler.
            RepoItemCheckEdit.ValueChecked = 1D
            RepoItemCheckEdit.ValueUnchecked = 0D
            RepoItemCheckEdit.ValueGrayed = 0D
            RepoItemCheckEdit.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            RepoItemCheckEdit.NullText = 0D
            WaitForm.Instance("Loading...", Nothing) = False

        Catch ex As Exception
            ShowErrorInfo(ex, Me)
        End Try
    End Sub

#End Region

#Region "   Fill Data    "
    'Fill Data in Dataset
    Private Sub FillData()
        Try
            Dim strQry As String
            Dim stmpmsg As String = ""
            ' Query type 1 returns the role list; each getuserrole type number selects a different
            ' query used in this form.
            strQry = objUtility.getuserrole(gnCompany, 1, CStr(gnlganguageid(16)), gcUser)
            dtbusiness = LD_RecordSet(strQry, gcConstr, gnSaveexec, gnSaveUserName(0), stmpmsg, gcUser)

            ' The status message starts with "OK" on success; otherwise the text after its first
            ' two characters is shown. A status shorter than two characters makes Substring throw,
            ' which the Catch reports.
            If stmpmsg.Trim.Substring(0, 2) = "OK" Then
                If dtbusiness.Rows.Count > 0 Then
                    ' The navigator is bound only when rows exist, so an empty result leaves its
                    ' previous source in place.
                    DNFillDisplay.DataSource = dtbusiness.DefaultView
                End If
            Else
                Dim ndecission As DialogResult
                ndecission = XtraMessageBox.Show(stmpmsg.Substring(2).Trim, ClsMsg.Caption & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

        Catch ex As Exception
            ShowErrorInfo(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the role id from the name (type 2), every module (type 3) and the role's granted
    ''' operators (type 4), then ticks each module whose operator appears in the granted set.
    ''' </summary>
    Private Sub Fill_Grid(ByVal userrole As String)
        Try
            Dim strQry As String
            Dim userroleid As String = ""
            Dim dtuserrole As DataTable
            Dim stmpmsg As String = ""

            strQry = objUtility.getuserrole(gnCompany, 2, CStr(userrole).Trim, gcUser)
            dtuserrole = LD_RecordSet(strQry, gcConstr, gnSaveexec, gnSaveUserName(0), stmpmsg, gcUser)
            If dtuserrole.Rows.Count > 0 Then
                ' If the name matches no role, userroleid stays empty and the granted-operators
                ' query runs with an empty id.
                userroleid = Trim(dtuserrole(0)(0).ToString())
            End If

            strQry = objUtility.getuserrole(gnCompany, 3, "", gcUser)
            dtmod = LD_RecordSet(strQry, gcConstr, gnSaveexec, gnSaveUserName(0), stmpmsg, gcUser)
            If Not dtmod Is Nothing Then
                If dtmod.Rows.Count > 0 Then
                    grConUserRole.DataSource = dtmod.DefaultView
                    grVwUserRole.OptionsBehavior.Editable = False
                End If
            End If

            strQry = objUtility.getuserrole(gnCompany, 4, userroleid.Trim, gcUser)
            dbCancel = LD_RecordSet(strQry, gcConstr, gnSaveexec, gnSaveUserName(0), stmpmsg, gcUser)

            ' Only the message left after the granted-operators query is checked; on failure the
            ' grid keeps the unticked module list bound above.
            If stmpmsg.Trim.Substring(0, 2) <> "OK" Then
                Dim ndecission As DialogResult
                ndecission = XtraMessageBox.Show(stmpmsg.Substring(2).Trim, ClsMsg.Caption & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Setting column 0 as the key lets Rows.Find look up operators; duplicate operator
            ' codes in this result would make that assignment throw.
            dbCancel.PrimaryKey = New DataColumn() {dbCancel.Columns(0)}
            Dim objRow As DataRow
            Dim TObjRow As String
            For i As Long = 0 To dtmod.Rows.Count - 1
                TObjRow = dtmod.Rows(i)("coperator")
                objRow = dbCancel.Rows.Find(TObjRow)
                ' Only matches are set to 1; unmatched rows keep whatever "nselected" the module
                ' query returned.
                If Not objRow Is Nothing Then
                    dtmod.Rows(i)("nselected") = 1
                End If
            Next
            If Not dtmod Is Nothing Then
                grConUserRole.DataSource = dtmod.DefaultView
                grVwUserRole.OptionsBehavior.Editable = False
                LD_WidthSetting(Me.grVwUserRole)
            End If

            ' Setting the lookup text can raise EditValueChanged, which calls Fill_Grid again for
            ' the same role.
            leUserRole.Text = userrole.Trim()
        Catch ex As Exception
            ShowErrorInfo(ex, Me)
        End Try

    End Sub
#End Region

#Region "    Save    "
    'Save Data
    Private Sub DeliSave1() Handles Me.DeliSaveFunc
        Try
            Dim objResult As String
            Dim strval As String = "User Role"
            Dim stmpmsg As String = "User Role can not be blank"

            ' MovetoNext is given the field caption and its blank message; returning False stops
            ' the save before anything is written.
            If MovetoNext(strval, stmpmsg) = False Then Exit Sub
            If leUserRole.Text = "" Then
                Dim nDecision As DialogResult
                nDecision = XtraMessageBox.Show("User Role cannot be blank", ClsMsg.Caption & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Commits any cell still being edited so its tick reaches dtmod before the file is
            ' written.
            grVwUserRole.CloseEditor()

            objResult = XtraMessageBox.Show(ClsMsg.Infosave, ClsMsg.Caption & Me.Text, MessageBoxButtons.YesNo)
            If objResult = vbYes Then

                WaitForm.Instance("Saving...", Me) = True

                Dim FileName As String = "loginfo.txt"

                Dim TextLine As String
                Dim FullName As String = "\" & FileName

                ' Overwrites the file each save (append is False) using the system default
                ' encoding.
                Using objWriter As New System.IO.StreamWriter(gcFilePath & "\" & FullName, False, System.Text.Encoding.Default)
                TextLine = ""

                For i As Integer = 0 To dtmod.Rows.Count - 1
                    ' One line per module: operator code, then 1 if "nselected" is nonzero, else
                    ' 0, each followed by a semicolon. Operator "A1" ticked gives "A1;1;".
                    TextLine = TextLine & (dtmod.Rows(i)("coperator").ToString & ";" & IIf(dtmod.Rows(i)("nselected"), "1", "0") & ";")
                    objWriter.WriteLine(TextLine)
                    TextLine = ""
                Next
                objWriter.WriteLine("")
                objWriter.Close()
                End Using

                Dim intPos As Integer
                ' Saved now so the navigator can return to the same role after the save resets the
                ' form.
                intPos = DNFillDisplay.Position

                ' If the file cannot be found the save stops quietly after hiding the wait form,
                ' and the procedure is not called.
                If LD_FilesExist(gcFilePath, "\" & FileName) = False Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    Exit Sub
                End If

                Dim objArrayListtext As ArrayList
                objArrayListtext = New ArrayList()

                ' Each entry is a parameter name with its value appended; the procedure reads the
                ' ticks from the named file rather than from the grid.
                objArrayListtext.Add("@seloptiontype")
                objArrayListtext.Add("@modulename" & strseltransaction)
                objArrayListtext.Add("@userrole" & leUserRole.EditValue)
                objArrayListtext.Add("@userrolefilepath" & FileName)
                objArrayListtext.Add("@userid" & gcUserId)

                Dim strQuery As String
                strQuery = LD_PassParaMeterProcedure("selcc_p_userrole", objArrayListtext, gcConstr, gnSaveexec, gnSaveUserName(0), 1)

                WaitForm.Instance("Loading...", Nothing) = False

                ' As with the queries, the result begins with "OK" on success and the rest is the
                ' message shown either way.
                If strQuery.Substring(0, 2) <> "OK" Then

                    Dim nDecision As DialogResult
                    nDecision = XtraMessageBox.Show(strQuery.Substring(2), ClsMsg.Caption & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else

                    Dim nDecision As DialogResult
                    nDecision = XtraMessageBox.Show(strQuery.Substring(2), ClsMsg.Caption & Me.Text, MessageBoxButtons.OK)

                    ' After a successful save the form returns to view mode: editing is off, the
                    ' navigator is back on, and strseltransaction is cleared.
                    objToolbar.LD_EnableDisableToolBar(brMainMenu, "mnuSave")
                    obj.LD_EnableChange(Me, False)
                    leUserRole.Enabled = True
                    leUserRole.Focus()
                    DNFillDisplay.Enabled = True
                    DNFillDisplay.Position = intPos
                    strseltransaction = ""
                    grVwUserRole.OptionsBehavior.Editable = False
                    grVwUserRole.Columns(0).OptionsColumn.AllowEdit = False
                    grVwUserRole.Columns(1).OptionsColumn.AllowEdit = False

                End If
            Else
                Exit Sub

            End If
        Catch ex As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            ShowErrorInfo(ex, Me)
        End Try


    End Sub
#End Region

#Region " Validations "
    ''' <summary>
    ''' Runs when the lookup's handle is created and fills its list only once, guarded by the null
    ''' data source check. Type 5 returns roles with a display name and an id.
    ''' </summary>
    Private Sub leUserRole_form_valueChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leUserRole.HandleCreated
        Try

            Dim strQry As String
            Dim stmpmsg As String = ""

            If leUserRole.Properties.DataSource Is Nothing Then
                strQry = objUtility.getuserrole(gnCompany, 5, CStr(gnlganguageid(16)), gcUser)
                leUserRole.Properties.DataSource = LD_RecordSet(strQry, gcConstr, gnSaveexec, gnSaveUserName(0), stmpmsg, gcUser).DefaultView
                leUserRole.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("userrole", 25, "User Role"))
                leUserRole.Properties.DisplayMember = "userrole"
                leUserRole.Properties.ValueMember = "userroleid"
                leUserRole.Properties.ShowPopupShadow = False
                leUserRole.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leUserRole.Properties.BestFit()
            End If


        Catch ex As Exception
            ShowErrorInfo(ex, Me)

        End Try

    End Sub

    Private Sub Browse() Handles Me.DeliBrowseFunc
        Try
            Dim strCommonBrowse As New FrmCommonBrowse
            ' Type 6 feeds the shared browse dialog; it returns the chosen role name and its
            ' position in the list.
            Dim strQry As String = objUtility.getuserrole(gnCompany, 6, "", gcUser)

            strCommonBrowse.pcBrowFormCap = ClsMsg.BrowHeader & Me.Text
            strCommonBrowse.pcColWidth = "25"
            strCommonBrowse.pcBrowQuery = strQry
            strCommonBrowse.pcBrowseInputString = "User Role"
            Dim objresult As DialogResult
            objresult = strCommonBrowse.ShowDialog(Me)

            ' An empty return means nothing was chosen, so grid and navigator stay as they were.
            If strCommonBrowse.pcBrowRetString = String.Empty Then
                Exit Sub
            Else
                Fill_Grid(strCommonBrowse.pcBrowRetString)

            End If

            ' Fill_Grid has already set the lookup text; the navigator is then moved to the
            ' browsed row so both agree.
            DNFillDisplay.Position = strCommonBrowse.pnNetPosition
            leUserRole.Text = strCommonBrowse.pcBrowRetString

        Catch ex As Exception
            ShowErrorInfo(ex, Me)

        End Try

    End Sub

    Private Sub Frmclose(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If nCondCanClose = False Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fires on any lookup change, including ones made in code, and reloads the grid by the
    ''' displayed role name.
    ''' </summary>
    Private Sub leUserRole_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles leUserRole.EditValueChanged
        Try
            Dim userrole As String
            userrole = leUserRole.Text
            Fill_Grid(userrole)
            DNFillDisplay.Position = leUserRole.ItemIndex

        Catch ex As Exception
            ShowErrorInfo(ex, Me)
        End Try

    End Sub

#End Region

#Region "   Navigator   "

    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim intpos As Integer

            intpos = DNFillDisplay.Position
            ' Buttons are matched by type name. NextPage jumps to the first row and PrevPage to
            ' the last; Prev and Next move one row.
            Select Case e.Button.ButtonType.ToString
                Case "NextPage"
                    intpos = 0
                Case "PrevPage"
                    intpos = dtbusiness.Rows.Count - 1
                Case "Prev"
                    intpos = intpos - 1
                Case "Next"
                    intpos = intpos + 1
            End Select
            ' Out-of-range moves, such as Next on the last of five rows giving 5, skip the reload
            ' but are still audited below.
            If intpos >= 0 And intpos < dtbusiness.Rows.Count Then
                Fill_Grid(dtbusiness.Rows(intpos)(1).ToString())

                If (e.Button.ButtonType.ToString = "Next") Then
                    ' The position is derived from the lookup's index after Fill_Grid set its
                    ' text, shifted one row in the direction of travel.
                    DNFillDisplay.Position = leUserRole.ItemIndex + 1
                Else
                    DNFillDisplay.Position = leUserRole.ItemIndex - 1
                End If
            End If

            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, FrmMain.mnuuserrole)

        Catch ex As Exception
            ShowErrorInfo(ex, Me)
        End Try

    End Sub

#End Region

#Region "   Add     "
    Private Sub deliControls() Handles Me.DeliAddFunc
        Try
            Dim stritemp As String = "User Role"
            Dim strcitemp As String = "User Role"
            ' The same validation gate as Save must pass before edit mode starts.
            If MovetoNext(stritemp, strcitemp) = False Then Exit Sub

            strseltransaction = "Add"
            obj.LD_EnableChange(Me, True)
            objToolbar.LD_EnableDisableToolBar(brMainMenu, "mnu_add")
            For Each objitem As Object In Me.brMainMenu.Items
                If objitem.Name = "Add" Or objitem.Name = "mnu_exit" Then
                    objitem.Enabled = False
                End If
            Next
            DNFillDisplay.Enabled = False
            ' Only the second column, the tick, can be edited; the first stays read-only.
            grVwUserRole.OptionsBehavior.Editable = True
            grVwUserRole.Columns(0).OptionsColumn.AllowEdit = False
            grVwUserRole.Columns(1).OptionsColumn.AllowEdit = True

        Catch ex As Exception
            ShowErrorInfo(ex, Me)
        End Try
    End Sub

    Private Sub RepoItemCheckEdit_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepoItemCheckEdit.CheckStateChanged
        Try
            ' Outside edit mode check changes are ignored, so view-mode rows keep their loaded
            ' ticks.
            If strseltransaction = "" Then Exit Sub
            ' Flips the focused row's value between 0 and 1 directly in the view, relying on the
            ' 1/0 check values set at load.
            If grVwUserRole.GetRowCellValue(grVwUserRole.FocusedRowHandle, "nselected") = 0 Then
                grVwUserRole.SetRowCellValue(grVwUserRole.FocusedRowHandle, "nselected", 1)
            Else
                grVwUserRole.SetRowCellValue(grVwUserRole.FocusedRowHandle, "nselected", 0)
            End If
        Catch ex As Exception
            ShowErrorInfo(ex, Me)
        End Try
    End Sub
#End Region

#Region "   Undo    "
    ''' <summary>
    ''' Reached only from the Escape key handler. It leaves edit mode, clears controls, reloads the
    ''' role list and shows the first role again.
    ''' </summary>
    Private Sub DeliUndoFunc()
        Try
            If strseltransaction = "" Then Exit Sub
            strseltransaction = ""
            obj.LD_ClearControls(Me)
            obj.LD_EnableChange(Me, False)
            For Each objItem As Object In Me.brMainMenu.Items
                If objItem.Name = "mnuSave" Then
                    objItem.Enabled = False
                Else
                    objItem.Enabled = True
                End If
            Next
            FillData()
            If dtbusiness.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                Fill_Grid(dtbusiness.Rows(0)(1).ToString())
                leUserRole.Text = dtbusiness.Rows(0)(1).ToString()
                leUserRole.Enabled = True
                leUserRole.Focus()
            End If
        Catch ex As Exception
            ShowErrorInfo(ex, Me)
        End Try


    End Sub

    Private Sub Field_KeyDown_frmUserRole(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' In view mode this handler does nothing, so F1 help on the form itself works only
            ' while editing.
            If strseltransaction = "" Then Exit Sub
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Do you want to undo the changes?", ClsMsg.Caption & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then DeliUndoFunc()
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ClsMain.chm", HelpNavigator.TopicId, "21134")
            End If

        Catch ex As Exception
            ShowErrorInfo(ex, Me)
        End Try
    End Sub

    Private Sub leUserRole_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leUserRole.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\ClsMain.chm", HelpNavigator.TopicId, "21134")
        End If
    End Sub

    ''' <summary>
    ''' F1 on the grid opens the help topic matching the focused column; other columns get no help.
    ''' </summary>
    Private Sub Field_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwUserRole.KeyDown
        If e.KeyCode = Keys.F1 Then
            Select Case grVwUserRole.FocusedColumn.FieldName
                Case "modulename"
                    Help.ShowHelp(Me, Application.StartupPath & "\ClsMain.chm", HelpNavigator.TopicId, "20175")
                Case "nselected"
                    Help.ShowHelp(Me, Application.StartupPath & "\ClsMain.chm", HelpNavigator.TopicId, "21118")
            End Select
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Gives callers the main-menu item tied to this form, the same item that is re-enabled on
    ''' close and named in the navigation audit.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return FrmMain.mnuuserrole
        End Get
    End Property

End Class
