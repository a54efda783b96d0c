' Maintains beneficiary details on a form that steps through the rows of dtSearchResults. The load
' handler shows the first row, and the navigator, the account grid and the firm grid each refill
' the controls through FillControls and FillGrid when their position or focus changes. The save
' handler confirms with the user, validates the inputs, checks the beneficiary against every firm
' ticked as a client, and only then calls Savedata. Toolbar clicks are turned into the form's
' events, and F2 in the beneficiary ID box opens a browse dialog. Option Compare Text makes every
' string comparison here, including the navigator button names, ignore case.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class FrmLdBeneficiaryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When empty, saving checks each ticked firm and F2 browsing filters by CmbFirmName; otherwise
    ''' F2 browsing uses firmNumber and the per-firm check is skipped.
    ''' </summary>
    Public pcClientName As String
    Public firmNumber As String
    ''' <summary>
    ''' Read by grid row index in ValidateAndSave, so its row order must match the rows shown in
    ''' grVwFirmNumber.
    ''' </summary>
    Public dtFirmNumbers As DataTable
    ''' <summary>
    ''' Each row needs firm_number, benef_id and beneff_codex; a row index here is also a navigator
    ''' position.
    ''' </summary>
    Public dtSearchResults As DataTable
    Public dtBeneficiaryAccounts As DataTable

    ''' <summary>
    ''' Raised without arguments by LDBarManager_ItemClick, one event per toolbar button name.
    ''' </summary>
    Public Event NewRecordRequested As NewRecordHandler
    Public Event CancelRequested As CancelHandler
    Public Event DeleteRecordRequested As DeleteRecordHandler
    Public Event EditRecordRequested As EditRecordHandler
    Public Event FirstRecordRequested As FirstRecordHandler
    Public Event ExitFormRequested As ExitFormHandler
    Public Event LastRecordRequested As LastRecordHandler
    Public Event NextRecordRequested As NextRecordHandler

    ''' <summary>
    ''' Runs only after the user answers Yes. Each failed check shows a tooltip, moves focus to the
    ''' field and returns before Savedata.
    ''' </summary>
    Private Sub ValidateAndSave() Handles Me.SaveRequested
        Try
            If XtraMessageBox.Show("Do you want to save the beneficiary details?", "Beneficiary Master", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                If pcClientName = "" Then
                    If cTxtBeneficiaryId.Text = "" Then
                        ToolTipHelper.ShowToolTip(cTxtBeneficiaryId, "Please enter the Beneficiary ID", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                        cTxtBeneficiaryId.Focus()
                        Exit Sub
                    End If
                    Dim qry As String = ""
                    Dim firmList As String = ""
                    Dim firms() As String
                    ' Builds a comma-terminated list of firms whose is_client is 1, for example
                    ' "01,03,", which splits into "01", "03" and "".
                    For rowIndex As Integer = 0 To grVwFirmNumber.RowCount - 1
                        If grVwFirmNumber.GetRowCellValue(rowIndex, "is_client") = 1 Then firmList = firmList & dtFirmNumbers.Rows(rowIndex)("firm_number").ToString & ","
                    Next
                    firms = firmList.Split(","c)
                    For Each firm As String In firms
                        Dim ds As New DataTable
                        Dim errMsg As String = ""
                        ' Skips the empty entry that the trailing comma leaves after the split.
                        If firm <> "" Then
                            ' Query mode 5 looks up this beneficiary ID for a single firm.
                            qry = getLDBeneficiary(glBrokerNumber, 5, "", firm, cTxtBeneficiaryId.Text, glDatabaseType)
                            ds = DbAccess.FillDataTable(qry, glConnectionString, glProviderName, glServerNames(0), errMsg, glDatabaseType)
                            ' The first firm with no matching row stops the save, so nothing is
                            ' written for any firm.
                            If ds Is Nothing OrElse ds.Rows.Count = 0 Then
                                Dim result As DialogResult = XtraMessageBox.Show("Beneficiary is not available for firm " & firm & ".", "Beneficiary Master")
                                Exit Sub
                            End If
                        End If
                    Next
                End If
                ' Code and description are required on both the client and firm paths.
                If cTxtBenCode.Text = "" Then
                    ToolTipHelper.ShowToolTip(cTxtBenCode, "Please enter the Beneficiary Code", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                    cTxtBenCode.Focus()
                    Exit Sub
                End If
                If cTxtAccDescription.Text = "" Then
                    ToolTipHelper.ShowToolTip(cTxtAccDescription, "Please enter the Account Description", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                    cTxtAccDescription.Focus()
                    Exit Sub
                End If
                Call Savedata()
            End If
        Catch ex As Exception
            ' Errors are logged and not rethrown, so the caller sees a normal return.
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub

#Region "Keydown Events"
    Private Sub FrmLdBeneficiaryMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Call LD_Cancel()
            End If
        Catch ex As Exception
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the margin exchange list once the control's window handle exists.
    ''' </summary>
    Private Sub LeMarginExchange_HandleCreated(sender As Object, e As EventArgs) Handles LeMarginExchange.HandleCreated
        Call FillMarginExchange()
    End Sub

#End Region

    ''' <summary>
    ''' Needs at least one row in dtSearchResults. With none, Rows(0) throws, the error is logged,
    ''' and the later steps, including hiding WaitForm, are skipped.
    ''' </summary>
    Private Sub FrmLdBeneficiaryMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ToolbarButtons As New ArrayList
            Me.Left = 0
            Me.Top = 0
            ToolbarButtons.Add(ButtonEventsClass.B_FirstRecord)
            ToolbarButtons.Add(ButtonEventsClass.B_PreviousRecord)
            ToolbarButtons.Add(ButtonEventsClass.B_NextRecord)
            ToolbarButtons.Add(ButtonEventsClass.B_LastRecord)
            ToolbarButtons.Add(ButtonEventsClass.B_AddNewRecord)
            ToolbarButtons.Add(ButtonEventsClass.B_EditRecord)
            ToolbarButtons.Add(ButtonEventsClass.B_DeleteRecord)
            ToolbarButtons.Add(ButtonEventsClass.B_Save)
            Call LD_ToolBar(Me, LDBarManager, Bar1, ToolbarButtons)
            Call LD_frmEvents()
            Call LD_fillComboEvents()
            Call LD_ShowToolTip()

            ' FillControls takes the firm first, while FillGrid below takes benef_id first.
            Call FillControls(dtSearchResults.Rows(0)("firm_number"), dtSearchResults.Rows(0)("benef_id"), dtSearchResults.Rows(0)("beneff_codex"))
            ' Opens in read-only mode until the edit button is used.
            Call LD_EnableChange(Me, False)

            Call LD_EnableDisableToolBar(LDBarManager, ButtonEventsClass.B_EditRecord)
            Call FillGrid(dtSearchResults.Rows(0)("benef_id"), dtSearchResults.Rows(0)("firm_number"))
            CType(Me.grVwFirmNumber.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = False
            WaitForm.Instance.Visible = False
        Catch ex As Exception
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub




#Region "Toolbar Events"

    ''' <summary>
    ''' Toolbar item names with no Case below raise nothing from this handler.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            Select Case e.Item.Name
                Case ButtonEventsClass.B_AddNewRecord
                    RaiseEvent NewRecordRequested()
                Case ButtonEventsClass.B_Cancel
                    RaiseEvent CancelRequested()
                Case ButtonEventsClass.B_DeleteRecord
                    RaiseEvent DeleteRecordRequested()
                Case ButtonEventsClass.B_EditRecord
                    RaiseEvent EditRecordRequested()
                Case ButtonEventsClass.B_FirstRecord
                    RaiseEvent FirstRecordRequested()
                Case ButtonEventsClass.B_ExitForm
                    RaiseEvent ExitFormRequested()
                Case ButtonEventsClass.B_LastRecord
                    RaiseEvent LastRecordRequested()
                Case ButtonEventsClass.B_NextRecord
                    RaiseEvent NextRecordRequested()
            End Select
        Catch ex As Exception
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub
#End Region


    Private Sub LeProductCategory_GotFocus(sender As Object, e As EventArgs) Handles LeProductCategory.GotFocus
        Call LD_ShowToolTip()
    End Sub


    ''' <summary>
    ''' Works out the target row from the current position. For example, with Position 2 and Next,
    ''' intnav becomes 3; with three rows, 3 is past the last index 2, so nothing is refilled.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim intnav As Integer = dnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "NavigationButtonType.Next"
                    intnav += 1
                Case "NavigationButtonType.Prev"
                    intnav -= 1
                Case "NavigationButtonType.First"
                    intnav = 0
                Case "NavigationButtonType.Last"
                    intnav = dtSearchResults.Rows.Count - 1
            End Select
            ' The audit entry is recorded only for moves that stay in range.
            If intnav >= 0 And intnav <= dtSearchResults.Rows.Count - 1 Then
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, My.Forms.FrmMain.mnuldBenefiaryMaster)
                Call FillControls(dtSearchResults.Rows(intnav)("firm_number"), dtSearchResults.Rows(intnav)("benef_id"), dtSearchResults.Rows(intnav)("beneff_codex"))
                Call FillGrid(dtSearchResults.Rows(intnav)("benef_id"), dtSearchResults.Rows(intnav)("firm_number"))
            End If


            ' This line is outside the range check, so an out-of-range intnav makes Rows(intnav)
            ' throw, and that error is logged.
            grVwBenefiaryAcc.FocusedRowHandle = grVwBenefiaryAcc.LocateByValue("beneff_codex", dtSearchResults.Rows(intnav)("beneff_codex"))
        Catch ex As Exception
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub

    Private Sub grVwFirmNumber_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grVwFirmNumber.FocusedRowChanged
        Try
            ' Negative handles, such as group or new-item rows, are ignored.
            If (grVwFirmNumber.FocusedRowHandle >= 0) Then
                ' Reloads the controls for the focused firm while keeping the current text of
                ' cTxtBenCode and cTxtBenefID.
                Call FillControls(grVwFirmNumber.GetFocusedRowCellValue("firm_number"), cTxtBenCode.Text, cTxtBenefID.Text)
                ' The firm name is copied into CmbFirmName only for firms flagged as clients.
                If (grVwFirmNumber.GetRowCellValue(grVwFirmNumber.FocusedRowHandle, "is_client") = 1) Then
                    CmbFirmName.Text = grVwFirmNumber.GetRowCellValue(grVwFirmNumber.FocusedRowHandle, "firm_name").ToString
                End If
            End If
        Catch ex As Exception
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub
    Private Sub grVwBenefiaryAcc_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grVwBenefiaryAcc.FocusedRowChanged
        Try
            If Not (grVwBenefiaryAcc.FocusedRowHandle < 0) Then
                ' Keeps the navigator in step, which assumes grid row handles match
                ' dtSearchResults indexes.
                dnFillDisplay.Position = grVwBenefiaryAcc.FocusedRowHandle
                Call FillControls(grVwBenefiaryAcc.GetRowCellValue(grVwBenefiaryAcc.FocusedRowHandle, "firm_number"), grVwBenefiaryAcc.GetRowCellValue(grVwBenefiaryAcc.FocusedRowHandle, "benef_id"), grVwBenefiaryAcc.GetRowCellValue(grVwBenefiaryAcc.FocusedRowHandle, "beneff_codex"))
                ' Values are trimmed before being passed to FillGrid, but they are passed
                ' untrimmed to FillControls.
                Call FillGrid(grVwBenefiaryAcc.GetRowCellValue(grVwBenefiaryAcc.FocusedRowHandle, "benef_id").ToString.Trim, grVwBenefiaryAcc.GetRowCellValue(grVwBenefiaryAcc.FocusedRowHandle, "firm_number").ToString.Trim)
            End If
        Catch ex As Exception
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub

    Private Sub cTxtBeneficiaryId_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtBeneficiaryId.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim frmBrowse As New FrmCommonBrowse
                Dim filName As String = ""
                Dim filVal As String = ""
                Dim pcFirmNumber As String = ""
                Dim filcount As Integer = 0
                ' Appends a trailing comma so both branches below can treat the value as a list.
                If (pcClientName = "") Then
                    pcFirmNumber = CmbFirmName.EditValue & ","
                Else
                    pcFirmNumber = firmNumber & ","
                End If
                If filcount > 1 Then
                    Dim filstr As String = String.Format("{0}", Replace(pcFirmNumber, ",", "','", 1, -1, CompareMethod.Text))
                    filVal = getLDBeneficiary(glBrokerNumber, 6, "", "", filstr, glDatabaseType)
                Else
                    ' Strips the trailing comma, for example "07," becomes "07", which is passed
                    ' to query mode 6 as the firm filter.
                    Dim filstr As String = String.Format("{0}", pcFirmNumber.Substring(0, pcFirmNumber.Length - 1))
                    filVal = getLDBeneficiary(glBrokerNumber, 6, "", "", filstr, glDatabaseType)
                End If

                With frmBrowse
                    .pcBrowFormCap = "Browse for Beneficiary"
                    .StartPosition = FormStartPosition.CenterParent
                    .pcBrowQuery = filVal
                    .pcColWidth = 500
                    Dim result As DialogResult = .ShowDialog()
                End With

                ' Whatever pcBrowRetString holds is written to the box, whatever the dialog result
                ' was.
                Dim pcBrowRetValue As String = frmBrowse.pcBrowRetString
                cTxtBeneficiaryId.Text = pcBrowRetValue
                frmBrowse.Dispose()

            End If
        Catch ex As Exception
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub

End Class
