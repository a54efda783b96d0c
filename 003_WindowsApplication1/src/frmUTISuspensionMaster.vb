' Maintains the rows of CCMS_SUSPENSION_MASTER, each a suspension code, a reason and an active
' flag, through a navigator, a read-only grid and edit controls. Load fills gdtbData with every
' row; the navigator and the grid are both bound to its DefaultView, so one row index serves both.
' Toolbar clicks raise private events, and a handler in this class answers each one. gcAction
' holds the current mode, and in add or edit mode keys and grid clicks stop changing the displayed
' row. Save and delete send "NAME=value" pairs to gfExecuteProcedure and reload on success. With
' Option Compare Text, string "=" ignores case, including the "true" test for CACTIVE.
Option Compare Text

Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors

Public Class frmUTISuspensionMaster

    ''' <summary>
    ''' Builds the toolbar from the category list on Load, then switches its items between browse,
    ''' add and edit states.
    ''' </summary>
    Dim goToolBar As New LDToolBar
    Dim goConnection As New LDconnection
    ''' <summary>
    ''' All rows ordered by code. Its row indexes match the navigator position and the grid's data
    ''' source row index. FillData replaces the whole table, so the grid must be rebound through
    ''' FillGrid afterwards.
    ''' </summary>
    Dim gdtbData As New DataTable
    Dim goCommonFunctions As New LDcommonFunctions
    ''' <summary>
    ''' Holds the current mode. While it is add or edit, grid clicks, focus changes and the P and N
    ''' keys do nothing, and Escape asks to cancel.
    ''' </summary>
    Dim gcAction As String       '' To Hold Action
    ''' <summary>
    ''' Stays False until CloseForm sets it, so FormClosing refuses every other close attempt.
    ''' </summary>
    Dim mbFormCloseFlag As Boolean

    ''' <summary>
    ''' The wait form is shown before the controls are built. Load hides it again, either at its end
    ''' or in its error handler.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance(gcWaitFormCaption, Me) = True
        InitializeComponent()
    End Sub

#Region "FORM CONTROL EVENTS"

    ''' <summary>
    ''' Cancelling here blocks the window's own close route as well, so CloseForm's confirmation is
    ''' the only way out.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbFormCloseFlag = False Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Escape outside add or edit mode clears the mode before the cancel prompt appears, so the
    ''' mode is none even if the user answers No. Escape inside those modes is handled by KeyDown.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) AndAlso gcAction <> CCMConst.gkActionAdd AndAlso gcAction <> CCMConst.gkActionEdit Then
            gcAction = gkActionNone
            RaiseEvent LD_CancelClicked()
        End If
    End Sub

    ''' <summary>
    ''' P and N act like the navigator's Prev and Next buttons, but only when the form is not in add
    ''' or edit mode.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If gcAction = CCMConst.gkActionAdd Or gcAction = CCMConst.gkActionEdit Then
                If e.KeyCode = Keys.Escape Then
                    RaiseEvent LD_CancelClicked()
                End If
            ElseIf e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If
        Catch ex As Exception
            LD_ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: the toolbar is built first, then the data is loaded. The first row is
    ''' shown and the grid is bound only when rows exist. Finally editing is locked and every
    ''' toolbar item except Save is enabled.
    ''' </summary>
    Private Sub frmUTISuspensionMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        goCommonFunctions.LD_DisableCloseButton(Handle)
        Me.Top = 0
        Me.Left = 0
        Dim tot_loading As Integer
        Try
            Dim llstRibbonCategories As New ArrayList
            With llstRibbonCategories
                .Add("New")
                .Add("Edit")
                .Add("Save")
                .Add("Cancel")
                .Add(CCMConst.mccbtnDelete)
                .Add(CCMConst.mccbtnFind)
                .Add(CCMConst.mccbtnSearch)
                .Add(CCMConst.mccbtnExit)
            End With
            goToolBar.LD_ToolBar(Me, brMainMenu, Bar1, llstRibbonCategories) 'Call Tool Bar
            FillData()
            If gdtbData.Rows.Count > 0 Then
                DisplayData(gdtbData.Rows(0).Item(0).ToString())
                FillGrid()
            End If
            goCommonFunctions.LD_EnableChange(Me, False)

            For Each item As Object In brMainMenu.Items
                If item.Name = CCMConst.mccbtnSave Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next
            WaitForm.Instance(gcWaitFormCaption, Nothing) = False
        Catch ex As Exception
            WaitForm.Instance(gcWaitFormCaption, Nothing) = False
            ' The leading number of the text starting six characters after the gcVal match in the
            ' stack trace is converted to the Integer line number. It stays 0 when there is no match or the match
            ' is at index 0. The one-second timeout bounds how long the match can run.
            If Regex.IsMatch(ex.StackTrace, gcVal, RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, gcVal, RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    tot_loading = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, gcVal, RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Message: " & ex.Message & vbCrLf & "Method Name:" & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "LineNoAt:" & tot_loading, gcMessageHead)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Works out the target index from the button type: First gives 0, Last gives count-1, and Next
    ''' or Prev gives the current position ±1. Any other button keeps the current position. A target
    ''' outside the table is ignored. For example, Next on the last of 5 rows gives 5, which fails
    ''' the range test, so nothing is shown or audited.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim lnPosition As Integer = DNFillDisplay.Position
            Dim lcButtonType As String = e.Button.ButtonType.ToString()
            Select Case lcButtonType
                Case "First"
                    lnPosition = 0
                Case "Last"
                    lnPosition = gdtbData.Rows.Count - 1
                Case "Next"
                    lnPosition = lnPosition + 1
                Case "Prev"
                    lnPosition = lnPosition - 1
            End Select
            If lnPosition >= 0 And lnPosition <= gdtbData.Rows.Count - 1 Then
                DisplayData(gdtbData.Rows(lnPosition).Item(0).ToString())
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuUTISuspensionMaster)
            End If
        Catch ex As Exception
            LD_ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the focused data source row index to index gdtbData directly. This works because the
    ''' grid is bound to that table's view.
    ''' </summary>
    Private Sub grConSuspensionMaster_Click(sender As Object, e As System.EventArgs) Handles grConSuspensionMaster.Click
        If gcAction = CCMConst.gkActionAdd Or gcAction = CCMConst.gkActionEdit Then Exit Sub
        Dim lnRow As Integer = grVwSuspensionMaster.GetFocusedDataSourceRowIndex
        If lnRow >= 0 Then
            DNFillDisplay.Position = grVwSuspensionMaster.GetFocusedDataSourceRowIndex
            DisplayData(gdtbData.Rows(lnRow).Item(0).ToString())
        End If
    End Sub

    ''' <summary>
    ''' Keeps the navigator and the edit controls in step with keyboard or code-driven focus moves,
    ''' including FocusedRowHandle being set by the browse and search dialogs.
    ''' </summary>
    Private Sub grVwSuspensionMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwSuspensionMaster.FocusedRowChanged
        If gcAction = CCMConst.gkActionAdd Or gcAction = CCMConst.gkActionEdit Then Exit Sub
        Dim lnRow As Integer = grVwSuspensionMaster.GetFocusedDataSourceRowIndex
        If lnRow >= 0 Then
            DNFillDisplay.Position = lnRow
            DisplayData(gdtbData.Rows(lnRow).Item(0).ToString())
        End If
    End Sub

    ''' <summary>
    ''' Same effect as a click. A negative index, such as no focused data row, leaves the display
    ''' unchanged.
    ''' </summary>
    Private Sub grConSuspensionMaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grConSuspensionMaster.KeyDown
        Try
            If gcAction = CCMConst.gkActionAdd Or gcAction = CCMConst.gkActionEdit Then Exit Sub
            Dim lnRow As Integer = grVwSuspensionMaster.GetFocusedDataSourceRowIndex
            If lnRow < 0 Then
                Exit Sub
            End If
            DisplayData(gdtbData.Rows(lnRow).Item(0).ToString())
            DNFillDisplay.Position = lnRow
        Catch ex As Exception
            LD_ShowErrorMessage(ex, Me)
        End Try
    End Sub

#End Region

#Region "FORM EVENTS"

    ''' <summary>
    ''' Reloads every row ordered by code and rebinds the navigator only. Callers that also show the
    ''' grid call FillGrid afterwards.
    ''' </summary>
    Private Sub FillData()
        Dim gcSQLCommand As String
        Dim lpErr As String = ""
        Try
            gcSQLCommand = "Select "
            gcSQLCommand = gcSQLCommand & "CSUSPENSIONCODE,CREASON,CACTIVE"
            gcSQLCommand = gcSQLCommand & " from CCMS_SUSPENSION_MASTER"
            gcSQLCommand = gcSQLCommand & " Order By CSUSPENSIONCODE"
            gdtbData = gfcn_ExecuteQry(gcSQLCommand, gcDbType, gcDbName, gcConnectionStrings(0), lpErr, Nothing)

            DNFillDisplay.DataSource = gdtbData.DefaultView
        Catch ex As Exception
            LD_ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the grid to the freshly loaded view and keeps it read-only, so changes only happen
    ''' through the edit controls.
    ''' </summary>
    Private Sub FillGrid()
        grConSuspensionMaster.DataSource = gdtbData.DefaultView
        grVwSuspensionMaster.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Reads the row from the database again by code instead of from gdtbData. Nothing and an empty
    ''' string both exit early, because VB treats "" as equal to Nothing here. If no row matches,
    ''' the controls keep their old values.
    ''' </summary>
    Private Sub DisplayData(pcSuspensionCode As String)
        Dim gcSQLCommand As String
        Dim dtTable As DataTable
        Dim lpErr As String = ""
        Dim tot_loading As Integer
        Try
            gcSQLCommand = ""
            If pcSuspensionCode = Nothing Then
                Exit Sub
            End If
            gcSQLCommand = "Select "
            gcSQLCommand = gcSQLCommand & "CSUSPENSIONCODE,CREASON,CACTIVE"
            gcSQLCommand = gcSQLCommand & " From CCMS_SUSPENSION_MASTER"
            ' The code is trimmed and each single quote is doubled. For example, O'K becomes
            ' 'O''K' inside the literal.
            gcSQLCommand = gcSQLCommand & " Where CSUSPENSIONCODE='" & pcSuspensionCode.Trim.Replace("'", "''") & "'"
            dtTable = gfcn_ExecuteQry(gcSQLCommand, gcDbType, gcDbName, gcConnectionStrings(0), lpErr, Nothing)
            ' lpErr carries a status prefix. Anything other than "-1" shows the text that follows
            ' the first two characters.
            If lpErr.Trim.Substring(0, 2) <> "-1" Then
                XtraMessageBox.Show(lpErr.Substring(2).Trim, gkAuthentication & Me.Text, MessageBoxButtons.OK)
            End If
            If dtTable.Rows.Count > 0 Then
                ctxtSuspensionCode.Text = Trim(dtTable.Rows(0).Item("CSUSPENSIONCODE").ToString())
                ctxtReason.Text = Trim(dtTable.Rows(0).Item("CREASON").ToString())
                ' Because of Option Compare Text, "TRUE" or "True" also checks the box. Any other
                ' value unchecks it.
                If dtTable.Rows(0).Item("CACTIVE").ToString() = "true" Then
                    chkActive.CheckState = CheckState.Checked
                Else
                    chkActive.CheckState = CheckState.Unchecked
                End If
            End If
        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, gcVal, RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, gcVal, RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    tot_loading = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, gcVal, RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Message: " & ex.Message & vbCrLf & "Method Name:" & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "LineNoAt:" & tot_loading, gcMessageHead)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Turns a toolbar item name into the matching private event. Names that match none of the
    ''' listed constants are ignored.
    ''' </summary>
    Private Sub ToolBarClicked(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Dim tot_loading As Integer
        Try
            Select Case e.Item.Name
                Case CCMConst.mccbtnAdd
                    RaiseEvent LD_AddClicked()
                Case CCMConst.mccbtnEdit
                    RaiseEvent LD_EditClicked()
                Case CCMConst.mccbtnSave
                    RaiseEvent LD_SaveClicked()
                Case CCMConst.mccbtnCancel
                    RaiseEvent LD_CancelClicked()
                Case CCMConst.mccbtnExit
                    RaiseEvent LD_ExitClicked()
                Case CCMConst.mccbtnDelete
                    RaiseEvent LD_DeleteClicked()
                Case CCMConst.mccbtnSearch
                    RaiseEvent LD_SearchClicked()
                Case CCMConst.mccbtnFind
                    RaiseEvent LD_FindClicked()
                Case CCMConst.mccbtnExecute
                    RaiseEvent LD_ExecuteClicked()
            End Select
        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, gcVal, RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, gcVal, RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    tot_loading = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, gcVal, RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Message: " & ex.Message & vbCrLf & "Method Name:" & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "LineNoAt:" & tot_loading, gcMessageHead)
        Finally

        End Try
    End Sub

    Private Event LD_AddClicked()

    ''' <summary>
    ''' LD_Message acts as a gate: a False result leaves the form unchanged. Cancel and Exit are
    ''' then disabled. This leaves two ways out of add mode: Save's Cancel answer, or the Escape
    ''' key.
    ''' </summary>
    Private Sub AddData() Handles Me.LD_AddClicked
        Dim tot_loading As Integer
        Try
            If LD_Message(_Msg_002, "UTI Suspension Master") = False Then Exit Sub
            goCommonFunctions.LD_ClearControls(Me)
            gcAction = CCMConst.gkActionAdd
            goCommonFunctions.LD_EnableChange(Me, True)
            goToolBar.LD_EnableDisableToolBar(brMainMenu, Cmd_Add)
            For Each item As Object In brMainMenu.Items
                If item.Name = CCMConst.mccbtnCancel Or item.Name = CCMConst.mccbtnExit Then
                    item.Enabled = False
                End If
            Next
        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, gcVal, RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, gcVal, RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    tot_loading = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, gcVal, RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Message: " & ex.Message & vbCrLf & "Method Name:" & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "LineNoAt:" & tot_loading, gcMessageHead)
        Finally

        End Try
    End Sub

    Private Event LD_SearchClicked()

    ''' <summary>
    ''' An empty return from the browse dialog leaves the form as it was. Otherwise the returned
    ''' code is shown, and both the navigator and the grid move to the position the dialog reports.
    ''' </summary>
    Private Sub BrowseForm() Handles Me.LD_SearchClicked
        Using objBrowseHelp As New FrmCommonBrowse
        Dim gcSearchString As String = ""
        gcSearchString = gcSearchString & "SELECT CSUSPENSIONCODE,CREASON"
        gcSearchString = gcSearchString & " FROM CCMS_SUSPENSION_MASTER"
        gcSearchString = gcSearchString & " Order By CSUSPENSIONCODE"
        objBrowseHelp.pcBrowFormCap = "UTI Suspension Master"
        objBrowseHelp.pcColWidth = "200,400"
        objBrowseHelp.pcBrowQuery = gcSearchString
        objBrowseHelp.pcBrowseInputString = ""
        objBrowseHelp.ShowDialog(Me)
        If objBrowseHelp.pcBrowRetString = String.Empty Then
            Exit Sub
        End If
        DisplayData(objBrowseHelp.pcBrowRetString)
        DNFillDisplay.Position = CInt(objBrowseHelp.pnNetPosition)
        grVwSuspensionMaster.FocusedRowHandle = CInt(objBrowseHelp.pnNetPosition)
        End Using
    End Sub

    Private Event LD_DeleteClicked()

    ''' <summary>
    ''' The values sent come from the edit controls, so the record deleted is the one currently
    ''' displayed. It is not necessarily the navigator's row.
    ''' </summary>
    Private Sub DeleteData() Handles Me.LD_DeleteClicked
        Dim cEy As String
        cEy = "101106"
        If LD_Message(cEy, "UTI Suspension Master") = False Then Exit Sub

        If gdtbData.Rows.Count = 0 Then
            XtraMessageBox.Show(_NrmSfmDt, gkAuthentication & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        ' The list must begin with gcSessionAudit, followed by CACTION and the column pairs, in
        ' the same layout SaveData sends.
        If XtraMessageBox.Show(_DelstrQr, gkAuthentication & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            gcAction = CCMConst.gkActionDelete
            WaitForm.Instance(gcWaitFormSaving, Me) = True
            Dim paSessionAuditList As New ArrayList
            With paSessionAuditList
                .Add(CCMConst.gcSessionAudit)
                .Add("CACTION=" & gcAction)
                .Add("CSUSPENSIONCODE=" & ctxtSuspensionCode.Text.Trim())
                .Add("CREASON=" & ctxtReason.Text.Trim())
                .Add("CACTIVE=" & IIf(chkActive.Checked, "true", "false"))
            End With
            WaitForm.Instance(gcWaitFormCaption, Nothing) = False
            Dim liRes As String = gfExecuteProcedure(CCMConst.gcUTISuspensionMasterTableName, paSessionAuditList, gcDbType, gcDbName, gcConnectionStrings(0), 1)
            Dim rres() As String
            rres = Split(liRes, gprsSep, -1, CompareMethod.Text)
            ' A result that does not begin with "-1" is a failure. The text of its first gprsSep
            ' segment, after the two-character prefix, is shown, and nothing is reloaded.
            If liRes.Substring(0, 2) <> "-1" Then
                XtraMessageBox.Show(rres(0).Substring(2), gkAuthentication & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            FillData()
            If gcAction = CCMConst.gkActionDelete Then
                XtraMessageBox.Show(_DelSuccess, gkAuthentication & Text, MessageBoxButtons.OK)
            End If
            goToolBar.LD_EnableDisableToolBar(brMainMenu, CCMConst.mccbtnSave)
            goCommonFunctions.LD_ClearControls(Me)
            goCommonFunctions.LD_EnableChange(Me, False)
            ' After a delete, the first remaining row is shown. If the table is now empty, the
            ' grid is unbound so it does not keep showing the deleted row.
            If gdtbData.Rows.Count <> 0 Then
                DisplayData(gdtbData.Rows(0).Item(0).ToString)
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConSuspensionMaster.DataSource = Nothing
            End If
        End If
    End Sub

    Private Event LD_EditClicked()

    ''' <summary>
    ''' Edit needs at least one loaded row. The code box is disabled because the code identifies the
    ''' row sent with CACTION. The navigator is disabled so the row being edited cannot change
    ''' underneath.
    ''' </summary>
    Private Sub EditData() Handles Me.LD_EditClicked
        Dim cEy As String
        cEy = "101105"
        If LD_Message(cEy, "UTI Suspension Master") = False Then Exit Sub

        If gdtbData.Rows.Count > 0 Then
            gcAction = CCMConst.gkActionEdit
            goCommonFunctions.LD_EnableChange(Me, True)
            goToolBar.LD_EnableDisableToolBar(brMainMenu, CCMConst.mccbtnEdit)
            For Each item As Object In brMainMenu.Items
                If item.Name = CCMConst.mccbtnCancel Or item.Name = CCMConst.mccbtnExit Then
                    item.Enabled = False
                End If
            Next
            ctxtSuspensionCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtReason.Focus()
        Else
            XtraMessageBox.Show(_NrmSfmDt, gkAuthentication & Text, MessageBoxButtons.OK)
        End If
    End Sub

    Private Event LD_ExitClicked()

    ''' <summary>
    ''' The flag is set before Close so that FormClosing lets this close through. The menu entries
    ''' are re-enabled for use after the form is gone.
    ''' </summary>
    Private Sub CloseForm() Handles Me.LD_ExitClicked
        If XtraMessageBox.Show(_ClsFrm, gkAuthentication & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mbFormCloseFlag = True
            frmMenu.mnucompparameter.Enabled = True
            frmMenu.mnCompany.Enabled = True
            frmMenu.mnumandatory.Enabled = True
            frmMenu.mnuResetDisplay.Enabled = True
            frmMenu.mnuUTISuspensionMaster.Enabled = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuUTISuspensionMaster)
            Me.Close()
        End If
    End Sub

    Private Event LD_CancelClicked()

    ''' <summary>
    ''' After confirmation, all edits are dropped, the table is reloaded and the first row is shown.
    ''' The grid binding is not refreshed here.
    ''' </summary>
    Private Sub CancelData() Handles Me.LD_CancelClicked
        If XtraMessageBox.Show(_msgtCaCh, gkAuthentication & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            gcAction = gkActionNone
            goCommonFunctions.LD_ClearControls(Me)
            goCommonFunctions.LD_EnableChange(Me, False)
            For Each item As Object In brMainMenu.Items
                If item.Name = CCMConst.mccbtnSave Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next
            FillData()
            If gdtbData.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayData(gdtbData.Rows(0).Item(0).ToString)
            End If
        End If
    End Sub

    Private Event LD_SaveClicked()

    ''' <summary>
    ''' Yes saves in the current mode, add or edit. No carries on editing. Cancel drops the edits
    ''' and goes back to browsing.
    ''' </summary>
    Private Sub SaveData() Handles Me.LD_SaveClicked
        Dim answer As String = XtraMessageBox.Show(_Msg_Add, gkAuthentication & Me.Text, MessageBoxButtons.YesNoCancel)
        Select Case answer
            Case vbYes
                WaitForm.Instance(gcWaitFormSaving, Me) = True
                Dim paSessionAuditList As New ArrayList
                With paSessionAuditList
                    .Add(CCMConst.gcSessionAudit)
                    .Add("CACTION=" & gcAction)
                    .Add("CSUSPENSIONCODE=" & ctxtSuspensionCode.Text.Trim())
                    .Add("CREASON=" & ctxtReason.Text.Trim())
                    .Add("CACTIVE=" & IIf(chkActive.Checked, "true", "false"))
                End With
                WaitForm.Instance(gcWaitFormCaption, Nothing) = False
                ' On success, the text after the "-1" prefix is shown. The saved code is then
                ' displayed again from the reloaded data, and the form is locked. On failure, the
                ' form stays in its mode so the user can correct the input.
                Dim llRes As String = gfExecuteProcedure(CCMConst.gcUTISuspensionMasterTableName, paSessionAuditList, gcDbType, gcDbName, gcConnectionStrings(0), 1)
                Dim rres() As String
                rres = Split(llRes, gprsSep, -1, CompareMethod.Text)
                If llRes.Substring(0, 2) <> "-1" Then
                    XtraMessageBox.Show(rres(0).Substring(2), gkAuthentication & Text, MessageBoxButtons.OK)
                Else
                    XtraMessageBox.Show(llRes.Substring(2), gkAuthentication & Text, MessageBoxButtons.OK)
                    FillData()
                    DisplayData(ctxtSuspensionCode.Text)
                    FillGrid()
                    goToolBar.LD_EnableDisableToolBar(brMainMenu, CCMConst.mccbtnSave)
                    goCommonFunctions.LD_EnableChange(Me, False)
                    DNFillDisplay.Enabled = True
                    gcAction = gkActionNone
                End If
            Case vbNo
                goCommonFunctions.LD_EnableChange(Me, True)
                ' The code stays editable only when adding. When editing, it identifies the row
                ' being saved.
                ctxtSuspensionCode.Enabled = IIf(gcAction = CCMConst.gkActionAdd, True, False)
            Case vbCancel
                gcAction = CCMConst.gkActionCancel
                goCommonFunctions.LD_ClearControls(Me)
                goCommonFunctions.LD_EnableChange(Me, False)
                For Each item As Object In brMainMenu.Items
                    If item.Name = CCMConst.mccbtnSave Then
                        item.Enabled = False
                    Else
                        item.Enabled = True
                    End If
                Next

                FillData()
                If gdtbData.Rows.Count > 0 Then
                    ' The focus is read from the grid before it is rebound. With no focused row,
                    ' the display falls back to row 0.
                    Dim lnfocus As Integer = grVwSuspensionMaster.GetFocusedDataSourceRowIndex
                    If lnfocus >= 0 Then
                        DNFillDisplay.Position = grVwSuspensionMaster.GetFocusedDataSourceRowIndex
                        DisplayData(gdtbData.Rows(lnfocus).Item(0).ToString())
                    Else
                        DNFillDisplay.Position = 0
                        DisplayData(gdtbData.Rows(0).Item(0).ToString())
                    End If
                    FillGrid()
                End If
                DNFillDisplay.Enabled = True
        End Select
    End Sub

    Private Event LD_ExecuteClicked()

    ''' <summary>
    ''' Exports the grid's current view through LD_GridExport. This is the handler for the toolbar's
    ''' Execute item.
    ''' </summary>
    Private Sub ExportGrid() Handles Me.LD_ExecuteClicked
        LD_GridExport(grVwSuspensionMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    Private Event LD_FindClicked()

    ''' <summary>
    ''' A code must already be in the code box, or the user is asked to enter one. The mode stays
    ''' Search after the dialog closes, even when nothing is picked.
    ''' </summary>
    Private Sub SearchRecord() Handles Me.LD_FindClicked
        Try
            If ctxtSuspensionCode.Text.Trim() <> "" Then
                Using objSearch As New frmCommonSearch
                gcAction = CCMConst.gkActionSearch
                Dim lcResult() As String
                Dim lcSearchSQL As String = ""
                lcSearchSQL = lcSearchSQL & "SELECT CSUSPENSIONCODE,CREASON"
                lcSearchSQL = lcSearchSQL & " FROM CCMS_SUSPENSION_MASTER"
                With objSearch
                    gcSearchRetString = ""
                    .Text = "UTI Suspension Master"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "CSUSPENSIONCODE,CREASON"
                    .SearchSQL = lcSearchSQL
                    .OrderBy = " Order By CSUSPENSIONCODE"
                    .ShowDialog()
                    If .ResultList.Trim() = "" Then Exit Sub
                    ' The search result is a comma-separated string whose first field is the
                    ' suspension code. The navigator and grid then move to the position the dialog
                    ' returns.
                    lcResult = Split(objSearch.pcSearchRetString, ",", -1, CompareMethod.Text)
                    DisplayData(lcResult(0).ToString())
                    DNFillDisplay.Position = objSearch.pnNetPosition
                    grVwSuspensionMaster.FocusedRowHandle = objSearch.pnNetPosition
                End With
                End Using
            Else
                XtraMessageBox.Show(_Msg_EnterCode, gkAuthentication & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            LD_ShowErrorMessage(ex, Me)
        End Try
    End Sub

#End Region

End Class
