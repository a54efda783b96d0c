' Maintains risk reason records, each a code and a description, shown as a read-only grid list and
' as two text boxes for the current record. methodPopulateGrid loads the full list into
' rstRiskMaster and binds the navigator to it, methodFillGrid binds the grid to the same table,
' and methodControlFill reloads one record by code into the text boxes. Toolbar clicks raise
' private events, and each event is handled by one Tool method in this class. pForm_State is
' shared by all of them: during new or edit, the grid and navigator handlers do nothing, and
' Escape leads to cancel. Save and delete pass the form state, code and description to one stored
' routine, then reload the list and show a record again. The form can only be closed through the
' confirmed exit path, which sets pblnExitStatus.
Option Compare Text
Imports clsCommonFunction
Imports LDBase1
Imports LDBase
Imports LDBase.LDToolBar
Imports System.Text.RegularExpressions
Imports LDMasterDLL
Imports DevExpress.XtraEditors

Public Class frmRiskReasonMaster
    ''' <summary>
    ''' Toolbar helper that sets up the menu bar in Load and switches its enabled items between
    ''' modes in the new, edit, save and delete paths.
    ''' </summary>
    Dim objToolBar As New LDToolBar
    Dim LDconnection As New LDconnection
    ''' <summary>
    ''' Full list of records; column 0 holds the code passed to methodControlFill, and row indexes
    ''' here are used as navigator positions and grid data source row indexes. methodPopulateGrid
    ''' replaces this instance, so the grid keeps showing the old table's view until methodFillGrid
    ''' rebinds it.
    ''' </summary>
    Dim rstRiskMaster As New DataTable
    Dim LDcommonFunctions As New LDcommonFunctions
    ''' <summary>
    ''' Current mode, compared against STS_NEW, STS_EDT, STS_DEL and the FORM_STATE constants, and
    ''' sent to the save routine. It starts unset, which matches neither new nor edit, so grid and
    ''' navigation handlers are active from load.
    ''' </summary>
    Dim pForm_State As String
    ''' <summary>
    ''' False by default, so FormClosing cancels every close; only ToolExit sets it to True, just
    ''' before calling Close.
    ''' </summary>
    Dim pblnExitStatus As Boolean
    ''' <summary>
    ''' Builds the SQL text: mode 1 in methodPopulateGrid, mode 2 for one record by code, mode 3 for
    ''' the browse and search dialogs.
    ''' </summary>
    Dim objRiskMaster As New TORVEDOR.clsMasterother
    Public Sub New()
        ' The wait form is shown before the controls are built and hidden at the end of Load, on
        ' both the success path and the error path.
        WaitForm.Instance.visible(, Me) = True

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub frmSoaMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This blocks the user's close and any programmatic close alike, until ToolExit has set
        ' the flag.
        If pblnExitStatus = False Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' The state is set to normal before the cancel prompt, whatever the answer. In add or edit,
    ''' KeyDown handles Escape and suppresses this event.
    ''' </summary>
    Private Sub frmSoaMaster_KeyPress(ByVal sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            pForm_State = FORM_STATE_NORMAL
            RaiseEvent evToolCancel()
        End If

    End Sub

    Private Sub frmSoaMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The window's close button is disabled as well, so leaving goes through the toolbar exit
        ' item.
        LDcommonFunctions.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try


            ' Toolbar constants handed to LD_ToolBar together with this form, the bar manager and
            ' the bar.
            Dim pcHotValues As New ArrayList
            With pcHotValues
                .Add(TLB_SAV)
                .Add(TLB_EDT)
                .Add(TLB_DEL)
                .Add(TLB_CAN)
                .Add(TLB_FST)
                .Add(TLB_PRV)
                .Add(TLB_NXT)
                .Add(TLB_LST)
            End With
            objToolBar.LD_ToolBar(Me, brMainMenu, Bar1, pcHotValues)
            'call method to populate grid
            Call methodPopulateGrid()
            ' The first record is shown and the grid is bound only when the list has rows; an
            ' empty list leaves the boxes blank and the grid unbound.
            If rstRiskMaster.Rows.Count > 0 Then
                'call method to populate controls
                Call methodControlFill(rstRiskMaster.Rows(0).Item(0).ToString)
                'call method to bind grid
                Call methodFillGrid()
            End If
            ' Start in view mode: input controls locked, and every menu item enabled except the
            ' one tagged as save.
            LDcommonFunctions.LD_EnableChange(Me, False)
            For Each tItem In brMainMenu.Items
                If tItem.Tag = TBR_SAVE Then
                    tItem.Enabled = False
                Else
                    tItem.Enabled = True
                End If
            Next

            WaitForm.Instance.visible = False
        Catch ex As Exception
            WaitForm.Instance.visible = False

            ' iLineNumber stays 0 when the pattern is not found or matches at index 0. Otherwise
            ' the leading number in the text 6 characters past the match start is used.
            Dim iLineNumber As Integer
            If Regex.IsMatch(ex.StackTrace, cpLinePattern, RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, cpLinePattern, RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    iLineNumber = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, cpLinePattern, RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            ' The method name comes from reflection, so the message names the running handler. The
            ' line number is the value derived just above.
            Dim analysisSource As DialogResult = XtraMessageBox.Show(Me, "Following Error Occured.." & ex.Message & Chr(13) & "Function Name : " & System.Reflection.MethodBase.GetCurrentMethod().Name & Chr(13) & "Line Number :" & CStr(iLineNumber), ccModule)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the mode 1 list query into a new table and binds the navigator to it. Any failure is
    ''' only logged, leaving rstRiskMaster as it was before the call.
    ''' </summary>
    Private Sub methodPopulateGrid()
        Try
            Dim sql As String
            Dim pcErrMsg As String = ""
            sql = objRiskMaster.getRiskRejMaster(SchemaName, 1, "", Nothing)
            rstRiskMaster = GetDataTable(sql, AutoNumPortalHeader, UserId, ConnectionDetails(0), pcErrMsg, Nothing)
            DNFillDisplay.DataSource = rstRiskMaster.DefaultView
            'end of populate
        Catch ex As Exception
            LD_ActionLogs(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Shows one record by code by running the mode 2 query and copying the code and description
    ''' columns, read by name, into the two text boxes. Errors are reported in a message box rather
    ''' than raised, so callers continue after a failed lookup.
    ''' </summary>
    Private Sub methodControlFill(ByVal selectedCode As String)
        Try
            Dim sqlString As String = ""
            Dim _SearchFiledsList As String = ""
            ' An empty code returns at once and leaves the boxes untouched. In VB, vbNullString
            ' compares equal to an empty string.
            If selectedCode = vbNullString Then
                Exit Sub
            End If
            sqlString = objRiskMaster.getRiskRejMaster(SchemaName, 2, selectedCode.Trim, Nothing)

            ' The fourth argument receives a status string: its first two characters are a status
            ' code, and the rest is a message.
            Dim rsRisk As DataTable = GetDataTable(sqlString, AutoNumPortalHeader, UserId, ConnectionDetails(0), _SearchFiledsList, Nothing)
            ' A non-success status shows its message but does not stop the fill below. A status
            ' shorter than two characters makes Substring throw, which ends in the Catch.
            If _SearchFiledsList.Trim.Substring(0, 2) <> FMS_BC_NO_ERROR Then
                XtraMessageBox.Show(_SearchFiledsList.Substring(2).Trim, cpModule & Me.Text, MessageBoxButtons.OK)
            End If
            ' When no row comes back, both boxes keep whatever they held before.
            If rsRisk.Rows.Count > 0 Then
                ctxtRiskCode.Text = Trim(rsRisk.Rows(0).Item("CRISKREASONCODE").ToString)
                ctxtRiskDesc.Text = Trim(rsRisk.Rows(0).Item("CRISKREASONDESC").ToString)
            End If
        Catch ex As Exception

            Dim iLineNumber As Integer
            If Regex.IsMatch(ex.StackTrace, cpLinePattern, RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, cpLinePattern, RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    iLineNumber = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, cpLinePattern, RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            Dim analysisSource As DialogResult = XtraMessageBox.Show(Me, "Following Error Occured.." & ex.Message & Chr(13) & "Function Name : " & System.Reflection.MethodBase.GetCurrentMethod().Name & Chr(13) & "Line Number :" & CStr(iLineNumber), ccModule)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name to the private events; each event has a single handler
    ''' in this class, so the Tool method runs before this returns. Names not listed are ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal evt As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case evt.Item.Name
                Case TBR_NEW
                    RaiseEvent evToolProcess()
                Case TBR_EDIT
                    RaiseEvent evToolEdit()
                Case TBR_SAVE
                    RaiseEvent evToolSave()
                Case TBR_CANCEL
                    RaiseEvent evToolCancel()
                Case TLB_EXT
                    RaiseEvent evToolExit()
                Case TBR_DELETE
                    RaiseEvent evToolDel()
                Case TBR_BROWSE
                    RaiseEvent evToolBrowse()
                Case TBR_SEARCH
                    RaiseEvent evToolSearch()
                Case TLB_Print
                    RaiseEvent evToolPrint()

            End Select
        Catch ex As Exception
            Dim iLineNumber As Integer
            If Regex.IsMatch(ex.StackTrace, cpLinePattern, RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, cpLinePattern, RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    iLineNumber = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, cpLinePattern, RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            Dim analysisSource As DialogResult = XtraMessageBox.Show(Me, "Following Error Occured.." & ex.Message & Chr(13) & "Function Name : " & System.Reflection.MethodBase.GetCurrentMethod().Name & Chr(13) & "Line Number :" & CStr(iLineNumber), ccModule)
        End Try
    End Sub

    Private Event evToolProcess()
    Private Sub ToolNew() Handles Me.evToolProcess
        Try
            Dim pcBrowseFrmCap As String = FMS_FormName_RiskRejMaster
            Dim pcIniFile As String = "Risk Reason Master"
            ' Without the right, the method returns silently and the form state is not changed.
            If Not LD_IsRightPresent(pcBrowseFrmCap, pcIniFile) Then Exit Sub


            ' The boxes are cleared before the state is set to new, so the grid and navigator
            ' handlers stop refilling them while the user types.
            LDcommonFunctions.LD_ClearControls(Me)
            pForm_State = STS_NEW
            LDcommonFunctions.LD_EnableChange(Me, True)
            objToolBar.LD_EnableDisableToolBar(brMainMenu, TLB_MODE_NEW)
            ' After switching the toolbar to new mode, cancel and exit are disabled too. The
            ' Escape key, handled in KeyDown, still reaches ToolCancel.
            For Each tItem In brMainMenu.Items
                If tItem.Tag = TBR_CANCEL Or tItem.Tag = TLB_EXT Then
                    tItem.Enabled = False
                End If
            Next
        Catch ex As Exception
            Dim iLineNumber As Integer
            If Regex.IsMatch(ex.StackTrace, cpLinePattern, RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, cpLinePattern, RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    iLineNumber = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, cpLinePattern, RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Following Error Occured.." & ex.Message & Chr(13) & "Function Name : " & System.Reflection.MethodBase.GetCurrentMethod().Name & Chr(13) & "Line Number :" & CStr(iLineNumber), ccModule)
        End Try
    End Sub

    Private Event evToolBrowse()
    Private Sub ToolBrowse() Handles Me.evToolBrowse
        ' Browse dialog over the mode 3 query; the input string names the code column.
        Dim objBrowse As New FrmCommonBrowse
        Dim pcBrowQuery As String = objRiskMaster.getRiskRejMaster(SchemaName, 3, "", Nothing)
        objBrowse.pcBrowFormCap = ""
        objBrowse.pcColWidth = ""
        objBrowse.pcBrowQuery = pcBrowQuery
        objBrowse.pcBrowseInputString = "CRISKREASONCODE"
        objBrowse.ShowDialog(Me)
        ' An empty return string means nothing was picked. Otherwise, the chosen record is loaded,
        ' and the navigator and grid are both moved to the position the dialog returns.
        If objBrowse.pcBrowRetString <> String.Empty Then
            Call methodControlFill(objBrowse.pcBrowRetString)
            DNFillDisplay.Position = objBrowse.pnNetPosition
            grVwRiskMaster.FocusedRowHandle = objBrowse.pnNetPosition
        End If
        ' Disposed explicitly, because a form shown with ShowDialog is hidden on close, not
        ' disposed.
        objBrowse.Dispose()
    End Sub

    Private Event evToolDel()
    ''' <summary>
    ''' Deletes the shown record by sending state STS_DEL and the current code and description to
    ''' the same routine ToolSave uses. It needs the delete right, a non-empty list and a Yes
    ''' answer.
    ''' </summary>
    Private Sub ToolDel() Handles Me.evToolDel
        Dim pcBrowseFrmCap As String = FMS_FormName_RiskRejMasterDel
        Dim pcIniFile As String = "Risk Reason Master"
        If Not LD_IsRightPresent(pcBrowseFrmCap, pcIniFile) Then Exit Sub

        If rstRiskMaster.Rows.Count = 0 Then
            XtraMessageBox.Show("No records to add New Row..", cpModule & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Are you sure to Save?", cpModule & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            pForm_State = STS_DEL
            WaitForm.Instance.visible("", Me) = True
            ' Order of parameters: screen id, then form state, code and description, each a prefix
            ' constant joined to its value. The layout matches ToolSave.
            Dim [ParamArray] As New ArrayList
            With [ParamArray]
                .Add(PortalConst.ScreenIdRiskMaster)
                .Add(PortalSPNames.FormState & pForm_State)
                .Add(PortalSPNames.RiskReasonCode & ctxtRiskCode.Text.Trim)
                .Add(PortalSPNames.RiskReasonDesc & ctxtRiskDesc.Text.Trim)
            End With
            Dim pcRetvalue As String
            Dim sFetString() As String
            ' The returned string starts with a two-character status code. On failure, the text
            ' after the code and before ERROR_SEP is the message.
            pcRetvalue = GetProcDTString(PortalFunctionNames.RiskReasonMasterSaveEdit, [ParamArray], AutoNumPortalHeader, UserId, ConnectionDetails(0), 1)
            WaitForm.Instance.visible = False
            sFetString = Split(pcRetvalue, ERROR_SEP)
            ' On failure, the method returns with the state still STS_DEL and the boxes unchanged.
            If Not pcRetvalue.Substring(0, 2) = FMS_BC_NO_ERROR Then
                XtraMessageBox.Show(sFetString(0).Substring(2), cpModule & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The list is reloaded after the delete. For example, deleting the only record leaves
            ' zero rows, so the boxes are cleared and the grid's data source is set to Nothing.
            Call methodPopulateGrid()
            If pForm_State = STS_DEL Then
                XtraMessageBox.Show("", cpModule & Me.Text, MessageBoxButtons.OK)
            End If
            objToolBar.LD_EnableDisableToolBar(brMainMenu, TBR_SAVE)
            LDcommonFunctions.LD_ClearControls(Me)
            LDcommonFunctions.LD_EnableChange(Me, False)
            If rstRiskMaster.Rows.Count <> 0 Then
                Call methodControlFill(rstRiskMaster.Rows(0).Item(0).ToString)
                Call methodFillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConRiskMaster.DataSource = Nothing
            End If
        End If
    End Sub

    Private Event evToolEdit()
    ''' <summary>
    ''' Puts the shown record into edit mode, only when the list has rows. The code box is disabled
    ''' so the key sent on save stays the loaded one, and the navigator is disabled so the record
    ''' cannot change meanwhile.
    ''' </summary>
    Private Sub ToolEdit() Handles Me.evToolEdit
        Dim pcBrowseFrmCap As String = FMS_FormName_RiskRejMasterEdt
        Dim pcIniFile As String = "Risk Reason Master"
        If Not LD_IsRightPresent(pcBrowseFrmCap, pcIniFile) Then Exit Sub

        If rstRiskMaster.Rows.Count > 0 Then
            pForm_State = STS_EDT
            LDcommonFunctions.LD_EnableChange(Me, True)
            objToolBar.LD_EnableDisableToolBar(brMainMenu, TBR_EDIT)
            For Each tItem In brMainMenu.Items
                If tItem.Tag = TBR_CANCEL Or tItem.Tag = TLB_EXT Then
                    tItem.Enabled = False
                End If
            Next
            ctxtRiskCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtRiskDesc.Focus()
        Else
            XtraMessageBox.Show("No records to add New Row..", cpModule & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    Private Event evToolExit()
    ''' <summary>
    ''' The only place that sets pblnExitStatus, so Close here gets past FormClosing. On Yes it also
    ''' re-enables menu entries on frmMenu and records the exit action.
    ''' </summary>
    Private Sub ToolExit() Handles Me.evToolExit
        If XtraMessageBox.Show("Are you sure ?you want to Exit ?", cpModule & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            pblnExitStatus = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuRiskReasonMaster.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuRiskReasonMaster)
            End With
            Me.Close()
        End If
    End Sub

    Private Event evToolCancel()
    ''' <summary>
    ''' On Yes, the form returns to normal state, reloads the list, and shows the first record, not
    ''' the one that was being edited. On No, nothing is changed.
    ''' </summary>
    Private Sub ToolCancel() Handles Me.evToolCancel

        If XtraMessageBox.Show("Do you want to Cancel Operation?", cpModule & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            pForm_State = FORM_STATE_NORMAL
            LDcommonFunctions.LD_ClearControls(Me)
            LDcommonFunctions.LD_EnableChange(Me, False)
            For Each tItem In brMainMenu.Items
                If tItem.Tag = TBR_SAVE Then
                    tItem.Enabled = False
                Else
                    tItem.Enabled = True
                End If
            Next
            Call methodPopulateGrid()
            If rstRiskMaster.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                Call methodControlFill(rstRiskMaster.Rows(0).Item(0).ToString)
                Call methodFillGrid()
            End If
        End If
    End Sub

    Private Event evToolSave()
    ''' <summary>
    ''' A three-way prompt: Yes sends the record, No goes back to editing, and Cancel drops the
    ''' changes and returns to view mode.
    ''' </summary>
    Private Sub ToolSave() Handles Me.evToolSave
        ' The DialogResult is stored as its number in text. The comparisons below convert it back,
        ' so Yes gives "6", which equals vbYes (6); No is 7 and Cancel is 2 in both enums.
        Dim intClickedButton As String = XtraMessageBox.Show("", cpModule & Me.Text, MessageBoxButtons.YesNoCancel)
        Dim [ParamArray] As ArrayList
        Dim pcRetvalue As String
        Dim sFetString() As String
        If intClickedButton = vbYes Then
            WaitForm.Instance.visible("", Me) = True
            [ParamArray] = New ArrayList
            With [ParamArray]
                .Add(PortalConst.ScreenIdRiskMaster)
                .Add(PortalSPNames.FormState & pForm_State)
                .Add(PortalSPNames.RiskReasonCode & ctxtRiskCode.Text.Trim)
                .Add(PortalSPNames.RiskReasonDesc & ctxtRiskDesc.Text.Trim)
            End With
            pcRetvalue = GetProcDTString(PortalFunctionNames.RiskReasonMasterSaveEdit, [ParamArray], AutoNumPortalHeader, UserId, ConnectionDetails(0), 1)
            WaitForm.Instance.visible = False
            sFetString = Split(pcRetvalue, ERROR_SEP)
            ' On failure, the form stays in its current mode with the typed values, so the user
            ' can correct them and save again.
            If Not pcRetvalue.Substring(0, 2) = FMS_BC_NO_ERROR Then
                XtraMessageBox.Show(sFetString(0).Substring(2), cpModule & Me.Text, MessageBoxButtons.OK)
            Else
                ' On success, the text after the status code is shown, the list is reloaded, and
                ' the record is refilled from the code still in the box. This works for a new
                ' record and an edited one alike.
                XtraMessageBox.Show(pcRetvalue.Substring(2), cpModule & Me.Text, MessageBoxButtons.OK)
                Call methodPopulateGrid()
                Call methodControlFill(ctxtRiskCode.Text)
                Call methodFillGrid()
                ' The grid is rebound only after methodPopulateGrid, because that call replaces
                ' the table the grid was showing.
                objToolBar.LD_EnableDisableToolBar(brMainMenu, TBR_SAVE)
                LDcommonFunctions.LD_EnableChange(Me, False)
                pForm_State = FORM_STATE_VIEW
                DNFillDisplay.Enabled = True
            End If
        ElseIf intClickedButton = vbNo Then
            LDcommonFunctions.LD_EnableChange(Me, True)
            ' The code field becomes editable again only while a new record is being added.
            ctxtRiskCode.Enabled = IIf(pForm_State = STS_NEW, True, False)
        ElseIf intClickedButton = vbCancel Then
            ' Like ToolCancel, but it keeps the grid's focused record when there is one, instead
            ' of jumping to the first record.
            pForm_State = FORM_STATE_VIEW
            LDcommonFunctions.LD_ClearControls(Me)
            LDcommonFunctions.LD_EnableChange(Me, False)
            For Each tItem In brMainMenu.Items
                If tItem.Tag = TBR_SAVE Then
                    tItem.Enabled = False
                Else
                    tItem.Enabled = True
                End If
            Next
            Call methodPopulateGrid()
            If rstRiskMaster.Rows.Count > 0 Then
                ' Read before methodFillGrid rebinds the grid. With no focused row (-1), the first
                ' record is shown and the navigator is set to 0.
                Dim iRow As Integer = grVwRiskMaster.GetFocusedDataSourceRowIndex()
                If iRow >= 0 Then
                    DNFillDisplay.Position = grVwRiskMaster.GetFocusedDataSourceRowIndex()
                    Call methodControlFill(rstRiskMaster.Rows(iRow).Item(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    Call methodControlFill(rstRiskMaster.Rows(0).Item(0).ToString)
                End If
                Call methodFillGrid()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    Private Event evToolPrint()
    Private Sub ToolPrint() Handles Me.evToolPrint
        ' Prints the grid view as it is currently bound.
        LD_PrintGrid(grVwRiskMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    Private Event evToolSearch()
    ''' <summary>
    ''' Runs only when the code box has text. It opens the search dialog over the mode 3 query and
    ''' loads the record whose code is the first SEARCH_DELIMIT-separated field of the result.
    ''' </summary>
    Private Sub ToolSearch() Handles Me.evToolSearch
        Try
            If ctxtRiskCode.Text.Trim <> "" Then
                Using objSearch As New frmCommonSearch
                ' The state is set to search before the dialog opens and stays so afterward. That
                ' is neither new nor edit, so grid and navigator handling stays active.
                pForm_State = FORM_STATE_SEARCH
                Dim sResult() As String
                Dim pcSearchQuery As String = objRiskMaster.getRiskRejMaster(SchemaName, 3, "", Nothing)
                With objSearch
                    gcSearchResult = ""
                    .Text = ""
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = ""
                    .SearchSQL = pcSearchQuery
                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = ""
                    .ShowDialog()
                    ' Exit Sub inside Using still disposes the dialog.
                    If .ResultList.Trim = "" Then Exit Sub
                    sResult = Split(objSearch.pcSearchRetString, SEARCH_DELIMIT)
                    Call methodControlFill(sResult(0).ToString)
                    DNFillDisplay.Position = objSearch.pnNetPosition
                    grVwRiskMaster.FocusedRowHandle = objSearch.pnNetPosition
                End With
                End Using
            Else
                XtraMessageBox.Show("", cpModule & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            LD_ActionLogs(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the target index from the button type, then refills only when the index lies
    ''' within the list. For example, with 5 rows at position 4, Next gives 5, so nothing is
    ''' reloaded or audited.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim iPosition As Integer = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    iPosition = 0
                Case "Last"
                    iPosition = rstRiskMaster.Rows.Count - 1
                Case "Next"
                    iPosition = iPosition + 1
                Case "Prev"
                    iPosition = iPosition - 1
            End Select
            ' Other button types keep the current position, so they reload the current record and
            ' record a navigate action.
            If iPosition >= 0 And iPosition <= rstRiskMaster.Rows.Count - 1 Then
                Call methodControlFill(rstRiskMaster.Rows(iPosition).Item(0).ToString)
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuRiskReasonMaster)
            End If
        Catch ex As Exception
            LD_ActionLogs(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to the current table's view and makes it read-only. It must follow
    ''' methodPopulateGrid, because the grid otherwise stays on the replaced table.
    ''' </summary>
    Private Sub methodFillGrid()
        grConRiskMaster.DataSource = rstRiskMaster.DefaultView
        grVwRiskMaster.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' During new or edit, Escape is suppressed here, so the form's KeyPress handler does not see
    ''' it, and the cancel prompt runs instead. In other states, P and N press the navigator's Prev
    ''' and Next buttons.
    ''' </summary>
    Private Sub frmSoaMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If pForm_State = STS_NEW Or pForm_State = STS_EDT Then
                If e.KeyCode = Keys.Escape Then
                    e.SuppressKeyPress = True
                    RaiseEvent evToolCancel()
                End If
            Else
                If e.KeyCode = Keys.P Then
                    Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Next)
                End If
            End If

        Catch ex As Exception
            LD_ActionLogs(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Ignored during new or edit. Otherwise, the record for the grid's focused data row is loaded
    ''' and the navigator is moved to the same index.
    ''' </summary>
    Private Sub Grid2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConRiskMaster.KeyDown
        Try
            If pForm_State = STS_NEW Or pForm_State = STS_EDT Then Exit Sub

            Dim iRow As Integer
            iRow = grVwRiskMaster.GetFocusedDataSourceRowIndex()
            If iRow < 0 Then

                Exit Sub
            End If
            Call methodControlFill(rstRiskMaster.Rows(iRow).Item(0).ToString)
            DNFillDisplay.Position = iRow
        Catch ex As Exception
            LD_ActionLogs(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same refill as the key handler, triggered by a mouse click on the grid; nothing happens when
    ''' no row is focused.
    ''' </summary>
    Private Sub Grid2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConRiskMaster.Click
        If pForm_State = STS_NEW Or pForm_State = STS_EDT Then Exit Sub
        Dim iRow As Integer
        iRow = grVwRiskMaster.GetFocusedDataSourceRowIndex()
        If iRow >= 0 Then
            DNFillDisplay.Position = grVwRiskMaster.GetFocusedDataSourceRowIndex()
            Call methodControlFill(rstRiskMaster.Rows(iRow).Item(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the boxes and navigator in step with the focused grid row. It is skipped during new or
    ''' edit so the values being typed are not overwritten.
    ''' </summary>
    Private Sub grVwRiskMaster_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwRiskMaster.FocusedRowChanged
        If pForm_State = STS_NEW Or pForm_State = STS_EDT Then Exit Sub
        Dim iRow As Integer
        iRow = grVwRiskMaster.GetFocusedDataSourceRowIndex()
        If iRow >= 0 Then
            DNFillDisplay.Position = iRow
            Call methodControlFill(rstRiskMaster.Rows(iRow).Item(0).ToString)
        End If
    End Sub
End Class
