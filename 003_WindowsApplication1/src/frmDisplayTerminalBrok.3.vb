' Drives a terminal-brokerage master form: it validates the required entries, loads one broker
' record and its firm rows from the database into the editors and grids, and switches the form
' between new, edit and view states. DisplayRecord is the central path: it picks a broker from the
' row at a given index of moDataTable, builds the query through moLdMasterDetail, fills the text
' boxes, then rebuilds the firm list and firm grid. Grid events react differently by the state in
' mCucat, and DBOperationAfterSave reads the user's answer in mnuBarAutomate.msgBoxResult. Option
' Compare Text makes string "=" comparisons below case-insensitive, such as the firm match in
' DisplayRecord.
Option Compare Text

Partial Public Class frmDisplayTerminalBrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

#Region "Class Level Variable Declaration "
    ''' <summary>
    ''' Source of the display query text for a broker, built in DisplayRecord from company, broker
    ''' code, user and connection string.
    ''' </summary>
    Private moLdMasterDetail As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Shared helper for the rate and range checks in ValidateTerminalBrok and for grid key
    ''' handling.
    ''' </summary>
    Private ValidateInstance As Validator
#End Region


#Region "Validations"

    ''' <summary>
    ''' Ctl is late bound through Object, so any control with a Text property can be passed.
    ''' String.Equals is an ordinal comparison, so only the exact text "ALL" is rejected and Option
    ''' Compare Text does not apply here; "all" passes. On failure the message is shown as a tooltip
    ''' beside the control.
    ''' </summary>
    Private Function IsValidate(ByVal Ctl As Object, ByVal cErrMsg As String) As Boolean
        If Ctl.Text.Trim.Equals(String.Empty) Or Ctl.Text.Trim.Equals("ALL") Then
            moCcmTooltip.ShowToolTip(Ctl, cErrMsg, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            IsValidate = False
            Exit Function
        End If
        IsValidate = True
    End Function

    Private Function ValidateTerminalBrok() As Boolean

        ' Set first so that reaching End Function after every check passes returns True.
        ValidateTerminalBrok = True

        ' Checks run in order and stop at the first failure, so only one tooltip or message is
        ' shown at a time: firm, broker code, terminal, then the grid and range checks.
        If (Not (IsValidate(chkCboEditFirmNo, DisplayMessage(2810318)))) Then Return False
        If (Not (IsValidate(ctxtBrokCode, DisplayMessage(4929972)))) Then Return False
        If (Not (IsValidate(ctxtTerminal, DisplayMessage(4933966)))) Then Return False

        If (Not (ValidateInstance.IsValidScripValueEdit(TRUE, DBTBFLD_rATE, True))) Then Return False
        If (Not (ValidateInstance.ValidateTextBoxLostFocus("Terminal", "The Broker Code Should Not be Null", "RptBroker", True))) Then Return False

        If (Not (ValidateInstance.ValidateRange(TRUE, 999999999.9999, "RptBroker"))) Then Return False
        If (Not (ValidateInstance.ValidateSpecialChars(TRUE, TRUE, 3817657, "MinBroker"))) Then Return False

    End Function
#End Region
    ''' <summary>
    ''' Lnstr is a row index into moDataTable, with -1 meaning the first row; pFirmNo, when given,
    ''' chooses which fetched firm row fills the editors and which grid row gets focus.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = -1, Optional pFirmNo As String = Nothing)
        ' Rows.Count compared with Nothing is a comparison with 0, so an empty table leaves the
        ' form unchanged.
        If moDataTable.Rows.Count = Nothing Then
            Exit Sub
        End If

        Dim lcStrSQL As String = GetDisplayQuery(2)
        Dim lcRecordSet As DataTable = Nothing
        ' The pending search text is cleared before FindIndex runs, so a later call to
        ' DisplayRecord takes the normal path instead of searching again.
        If IsAutoSearchTransNo AndAlso (Not pcTermBrok.Equals(String.Empty)) Then
            Dim uFirmNos As String = pcTermBrok
            pcTermBrok = String.Empty
            FindIndex(String.Format(DisplayMessage(5406), uFirmNos), Nothing, True, True)
            Exit Sub
        End If

        If Lnstr.Equals(-1) Then Lnstr = 0

        If Not (moDataTable.Rows.Count > 0) Then
            GoTo ClearCheckedListBox
        End If

        ' The broker code of the chosen row decides the query; an empty code runs it with no
        ' broker and no user filter.
        Dim value As String = moDataTable.Rows(Lnstr)(DBTBFLD_BROK).ToString()

        If value = String.Empty Then
            lcStrSQL = moLdMasterDetail.getDisplayTerminalBrok(Cm_Co, 1, "", "", "", Cm_conStr)
        Else
            lcStrSQL = moLdMasterDetail.getDisplayTerminalBrok(Cm_Co, 1, value, "", Cm_User, Cm_conStr)
        End If

ClearCheckedListBox:
        ' Editors and the firm list are cleared before the reload so that nothing from the
        ' previous record remains when the query returns fewer fields.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        ClearCheckedListBox(chkCboEditFirmNo)
        lcRecordSet = GetDataTable(lcStrSQL, Cm_conStr)
        ' Zero fetched rows leaves the form cleared; this exit is before the Try, so no disposal
        ' is needed yet.
        If lcRecordSet.Rows.Count = Nothing Then Exit Sub
        Try
            Dim nCnt As Integer = 0
            If Not pFirmNo Is Nothing Then
                ' Takes the first row whose firm value equals pFirmNo. With no
                ' match, nCnt stays 0 and the first row is shown.
                Dim results = lcRecordSet.Rows.Cast(Of Object)().Where(Function(R) R(DBTBFLD_FIRM).ToString().Trim() = pFirmNo.Trim()).Select(Function(R) R).ToList
                ' IndexOf maps the matched row back to its position, e.g. a match in the third row
                ' gives nCnt = 2.
                If results.Count > 0 Then nCnt = lcRecordSet.Rows.IndexOf(results(0))
            End If

            'Broker Code TextBox 
            ctxtBrokCode.Text = NullToValue(Of String)(lcRecordSet.Rows(nCnt)(DBTBFLD_BROK))

            'Terminal Text Box
            ctxtTerminal.Text = NullToValue(Of String)(lcRecordSet.Rows(nCnt)(DBTBFLD_TERMINAL))

            'Minbrok Text Box
            dtxtMinBrok.Text = NullToValue(Of String)(lcRecordSet.Rows(nCnt)(DBTBFLD_MINBROK))

            'MakeBy Text Box
            ctxtMaker.Text = NullToValue(Of String)(lcRecordSet.Rows(nCnt)(DBTBFLD_MAKER))

            'Checker Text Box
            ctxtChecker.Text = NullToValue(Of String)(lcRecordSet.Rows(nCnt)(DBTBFLD_CHECK))

            'Status Text Box
            ctxtStatus.Text = NullToValue(Of String)(lcRecordSet.Rows(nCnt)(DBTBFLD_STATUS))

            'Is Default
            IsDefault = NullToValue(Of String)(lcRecordSet.Rows(nCnt)(DBTBFLD_ISDEFAULT))

            'TerminalBrok Contract Text Box
            ntxtFARContractBrok.Text = NullToValue(Of String)(lcRecordSet.Rows(nCnt)(DBTBFLD_FARBROK))

            'Minbrok Contract Text Box
            ntxtMinBrokContract.Text = NullToValue(Of String)(lcRecordSet.Rows(nCnt)(DBTBFLD_MINBROKFARCONTRCT))

            'Minimum Applicable
            CmbMinApplicable.Text = NullToValue(Of String)(lcRecordSet.Rows(nCnt)(DBTBFLD_TERMMINBROK))
            'Is Default 
            chkIsBrokDefault.Checked = CBool(IsDefault)
            'firmNo CheckComBo box
            Dim dTerminalBrokFirmNo As String = lcRecordSet.Rows(nCnt)(DBTBFLD_TERMMINBROK).ToString().Trim()

            ' Firm numbers of the chosen row, used below to preselect entries in the firm
            ' drop-down.
            Dim dFirmNos As String = lcRecordSet.Rows(nCnt)(DBTBFLD_FIRM).ToString().Trim()

            ' The firm list is refilled and refreshed before preselection, because SetEditValue
            ' can only pick entries already in it.
            FillFirmDetails(Nothing, Nothing)
            chkCboEditFirmNo.RefreshEditValue()

            ' The stored firms are applied only when the list contains them, so an unknown firm
            ' leaves the selection empty.
            If ChkContainFirm(dFirmNos, chkCboEditFirmNo) Then
                chkCboEditFirmNo.SetEditValue(dFirmNos)
            End If

            ' Scrips are rebound for the shown broker and the firms now selected, then the firm
            ' grid rows are marked from the fetched record set.
            CmbFirmNoBindScrips(ctxtBrokCode.Text, chkCboEditFirmNo.EditValue)
            SetSelect(lcRecordSet, grVwFirmDetails)

            If Not (pFirmNo Is Nothing) Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If

            ' Moves the navigator to the shown index, so next and previous steps continue from
            ' this record.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr

        Catch ex As Exception
            Call ExceptionMgr(ex, Me)
        Finally
            ' The fetched table is disposed on both success and failure once its values have been
            ' copied to the controls.
            If Not lcRecordSet Is Nothing Then
                lcRecordSet.Dispose()
                lcRecordSet = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Tab and the arrow keys are flagged for preview handling; the grid's own key logic runs only
    ''' in view or new state.
    ''' </summary>
    Private Sub grVwTerminalbrok_KeyDown(sender As Object, e As KeyEventArgs) Handles grVwTerminalbrok.KeyDown
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Left Then
            IsPreviewKeyDown = (True)
        End If

        If Not mCucat.Equals(ViewState) AndAlso Not mCucat.Equals(NewState) Then
            Exit Sub
        Else
            CheckEditable(e)
            ValidateInstance.DevExpressGrGridKeyDown(e)

        End If
    End Sub

    Private Sub grVwTerminalbrok_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwTerminalbrok.FocusedColumnChanged

        CellDisplayTextChanged(e)

    End Sub

    ''' <summary>
    ''' Row clicks are ignored in view and new state, on negative row handles and on trade group
    ''' rows; otherwise the record is searched again for the current broker with the clicked row's
    ''' firm.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If mCucat = ViewState Or mCucat = NewState Then
            Exit Sub
        Else
            If (e.RowHandle < 0) Then Exit Sub
            If (grVwFirmDetails.GetRowCellValue(e.RowHandle, DBTBFLD_GROUPS)).Equals(DISPFLD_SMGROUP_TRADE) Then Exit Sub
            Dim nRowData = (grVwFirmDetails.GetRowCellValue(e.RowHandle, DBTBFLD_FIRM))
            Dim value As String = ctxtBrokCode.Text
            FindIndex(String.Format(DisplayMessage(5406), value), nRowData, False, True)
        End If
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    ''' <summary>
    ''' The form opens maximized at the top-left corner before its display resources are
    ''' initialized.
    ''' </summary>
    Private Sub TerminalBrok_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .Top = 0
            .Left = 0
            .WindowState = FormWindowState.Maximized
        End With
        IntializeDisplayResource()
    End Sub

    ''' <summary>
    ''' Closing the firm drop-down returns focus to the broker code box, the next field to fill.
    ''' </summary>
    Private Sub cbofirmBrokNo_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed

        Call ctxtBrokCode.Focus()
    End Sub

    ' F1 help for each field
    Private Sub ctxtETFCM_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtxtMinBrok.KeyDown, chkCboEditFirmNo.KeyDown, ctxtTerminal.KeyDown, ctxtBrokCode.KeyDown, chkIsBrokDefault.KeyDown
        If (e.KeyCode = Keys.F1) Then
            Select Case (sender.name)
                Case "chkCboEditFirmNo"
                    Help.ShowHelp(Me, Application.StartupPath & DBTBNAME_HELP, HelpNavigator.TopicId, "120402")
                Case "ctxtBrokCode"
                    Help.ShowHelp(Me, Application.StartupPath & DBTBNAME_HELP, HelpNavigator.TopicId, "120403")
                Case "ctxtTerminal"
                    Help.ShowHelp(Me, Application.StartupPath & DBTBNAME_HELP, HelpNavigator.TopicId, "120404")
                Case "dtxtMinBrok"
                    Help.ShowHelp(Me, Application.StartupPath & DBTBNAME_HELP, HelpNavigator.TopicId, "120405")
                Case "chkIsBrokDefault"
                    Help.ShowHelp(Me, Application.StartupPath & DBTBNAME_HELP, HelpNavigator.TopicId, "120406")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Form-level F1 opens the general topic for the whole form.
    ''' </summary>
    Private Sub frmTerminalBrok_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & DBTBNAME_HELP, HelpNavigator.TopicId, "120407")
        End If
    End Sub

    ''' <summary>
    ''' Only a change in the rate column matters; it sets the start of the next band just above this
    ''' row's RptBroker value. Example: RptBroker 500 gives AmtFrom 500.0001 on the row below. An
    ''' empty RptBroker leaves the next row unchanged.
    ''' </summary>
    Private Sub grVwTerminalbrok_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwTerminalbrok.CellValueChanged
        If e.Column.FieldName <> DBTBFLD_rATE Then Exit Sub
        Dim focused = grVwTerminalbrok.GetFocusedRow

        If focused("RptBroker").ToString.Trim.Equals(String.Empty) Then Exit Sub

        ' Val reads the leading numeric part of the cell, so "500abc" gives 500.
        Dim max = CDec(Val(focused("RptBroker")).ToString.Trim)
        Dim rateMin As Double = CDbl(max) + 0.0001

        grVwTerminalbrok.SetRowCellValue(e.RowHandle + 1, DBTBFLD_AMTFROM, rateMin)
    End Sub

    ''' <summary>
    ''' Prepares a new record: controls enabled, firm grid emptied, default unchecked, firm
    ''' drop-down enabled and focused, and scrips rebound with no broker or firm.
    ''' </summary>
    Private Sub SetDefaultValues()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        EnableDisplayAfterNewSave(TRUE, TRUE, FALSE, FALSE, FALSE)
        grconFirmDetails.DataSource = Nothing
        chkIsBrokDefault.Checked = False
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        Call chkCboEditFirmNo.Focus()
        CmbFirmNoBindScrips(Nothing, Nothing)
        grVwTerminalbrok.OptionsBehavior.Editable = True
    End Sub
    ''' <summary>
    ''' Edit state keeps both grids editable but locks the firm drop-down, so the firms of the
    ''' loaded record stay fixed while it is changed.
    ''' </summary>
    Private Sub EditDefaultValues()
        EnableDisplayAfterNewSave(False, False, False, False, False)
        'to make all the fields enable
        grVwFirmDetails.OptionsBehavior.Editable = True
        grVwTerminalbrok.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
    End Sub

    ''' <summary>
    ''' The message text that CommonAfterEditMsg leaves in lcMsg, if any, is shown after the grid
    ''' update.
    ''' </summary>
    Private Overloads Sub CommonAfterOperation()
        Dim lcMsg As String = String.Empty
        If CommonAfterEditMsg(lcMsg) Then CommonAfterOperation(grVwFirmDetails)
        If Not lcMsg.Equals(String.Empty) Then
            Dim lcResult As DialogResult = LDMsgBox(lcMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    ''' <summary>
    ''' Acts on the user's earlier answer: Yes posts the pending grid edit so validation sees it,
    ''' validates, then reports and refreshes; No refreshes without validating; Cancel does nothing.
    ''' </summary>
    Private Sub DBOperationAfterSave()
        Dim lcMsgPost As String
        lcMsgPost = String.Empty
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            Dim Post = grVwTerminalbrok.PostEditor()
            If Not ValidateTerminalBrok() Then Exit Sub
            lcMsgPost = String.Empty
            If Not CommonAfterEditMsg(lcMsgPost) Then Exit Sub

            ' The text from CommonAfterEditMsg is shown when present, otherwise the standard saved
            ' message.
            Dim lcMsg As DialogResult = LDMsgBox(IIf(lcMsgPost.Equals(String.Empty), DisplayMessage(4613692), lcMsgPost), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
        End If

    End Sub

End Class
