' Drives the CTCL terminal form's record navigation, keystroke filtering, focus routing between
' tab pages and required-field checks. The navigator buttons and the firm grid's focused row both
' feed DisplayRecord, which loads a firm number and CTCL ID into the form; the navigator also
' refreshes the firm grid through GetFirmNumberGrid. Most Validating handlers follow one pattern.
' When a field is empty and mcUserAct is not "R", they show an exclamation tooltip through
' moCcmToolTip and set e.Cancel, which keeps focus on the field. Several Leave and
' EditValueChanged handlers move the user from connection mode to tab page 2, and from a
' six-character permanent pincode to tab page 3. Option Compare Text makes every string comparison
' here case-insensitive, so an mcUserAct of "r" skips validation just as "R" does.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraBars.Helpers
Imports System.Windows.Forms
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Utils.DragDrop
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls.Internal
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.Wizards3.Templates
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid.Items

Partial Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' mnCount is seeded from the navigator's current Position so that Next and Prev step
            ' from the shown record. First and Last overwrite it, and any other button leaves it
            ' at Position. mnCount is a form field, so its value outlives this handler.
            mnCount = dnFillDisplay.Position
            If e.Button.ButtonType = NavigatorButtonType.First Then
                mnCount = 0
            ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
                ' With zero rows this gives -1, which the range check below rejects.
                mnCount = moDataNavigator.Rows.Count - 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then
                mnCount = mnCount + 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
                mnCount = mnCount - 1
            End If
            ' Worked case: with 5 rows and Position 4, Next gives 5, which fails "< 5", so nothing
            ' is reloaded. Prev from 0 gives -1 and is skipped the same way.
            If mnCount >= 0 And mnCount < moDataNavigator.Rows.Count Then
                ' The "Firm Number" and "CTCL ID" columns are read by name from the same
                ' moDataNavigator row, so a table without them throws and lands in
                ' CatchOperations.
                DisplayRecord(moDataNavigator.Rows(mnCount)("Firm Number").ToString(), moDataNavigator.Rows(mnCount)("CTCL ID").ToString())
                GetFirmNumberGrid(moDataNavigator.Rows(mnCount)("CTCL ID").ToString(), Nothing)
            End If
        Catch ex As Exception
            ' Errors are reported through CatchOperations with this form instead of propagating to
            ' the navigator.
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cTxtAPDPermntPincode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtAPDPermntPincode.KeyPress
        Dim ovalidator As New clsValidate.CustomValidationRule
        ' The rule applied is selected by the Tag held in the sender's Properties, read through
        ' late binding, so the sender must be an editor exposing Properties.Tag. "Validation" and
        ' False are passed through unchanged.
        Dim blIsValid As Boolean = ovalidator.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
        If Not blIsValid Then
            ' A rejected key has its character overwritten. There is no Try here, so an exception
            ' from Validate is not routed to CatchOperations, unlike the fax and e-mail handlers.
            e.KeyChar = ""
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Same keystroke filter as the permanent pincode, applied to the residential pincode editor.
    ''' </summary>
    Private Sub cTxtAPDPincode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtAPDPincode.KeyPress
        Dim ovalidator As New clsValidate.CustomValidationRule
        Dim blIsValid As Boolean = ovalidator.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
        If Not blIsValid Then
            e.KeyChar = ""
            Exit Sub
        End If
    End Sub

    Private Sub grVwFirm_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grVwFirm.FocusedRowChanged
        Try
            ' Only handles of zero and above reach DisplayRecord. Negative handles (no focused
            ' row, group or new-item rows) are passed over.
            If grVwFirm.FocusedRowHandle >= 0 Then
                ' This pairs the focused grid row's FirmNumber with whatever CTCL number is
                ' currently in cTxtODCtclNo, whereas the navigator takes both values from one row.
                DisplayRecord(grVwFirm.GetFocusedRowCellValue("FirmNumber"), cTxtODCtclNo.Text)
                ' GetRowCellValue returns Object, so this is a late-bound comparison. Only rows
                ' whose Select value equals 1 push their trimmed Firm text into CmbFirmNumber;
                ' other rows only refresh the display.
                If grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "Select") = 1 Then
                    CmbFirmNumber.Text = grVwFirm.GetFocusedRowCellValue("Firm").ToString.Trim
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cTxtUserID_EditValueChanged(sender As Object, e As EventArgs) Handles cTxtUserID.EditValueChanged

    End Sub
    Private Sub cTxtUserID_Leave(sender As Object, e As EventArgs) Handles cTxtUserID.Leave
        ' Leaving the user ID sends focus to the first address line.
        cTxtAddress1.Focus()
    End Sub

    ''' <summary>
    ''' Same rule lookup as the pincode filters, but wrapped in Try so validator failures reach
    ''' CatchOperations.
    ''' </summary>
    Private Sub cTxtFaxNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtFaxNo.KeyPress
        Try
            Dim ovalidator As New clsValidate.CustomValidationRule
            Dim blIsValid As Boolean = ovalidator.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
            If Not blIsValid Then
                e.KeyChar = ""
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub cTxtEmailID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtEmailID.KeyPress
        Try
            Dim ovalidator As New clsValidate.CustomValidationRule
            Dim blIsValid As Boolean = ovalidator.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
            If Not blIsValid Then
                e.KeyChar = ""
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Attached to the same Leave event as cTxtUserID_Leave, so both handlers run and both focus
    ''' cTxtAddress1.
    ''' </summary>
    Private Sub cTxtUserID_Properties_Leave(sender As Object, e As EventArgs) Handles cTxtUserID.Leave
        cTxtAddress1.Focus()
    End Sub

    Private Sub CboConnectionMode_Properties_Leave(sender As Object, e As EventArgs) Handles CboConnectionMode.Leave
        ' Whatever mode was chosen, leaving the combo jumps to tab page 2 and its first field.
        XtraTabControl1.SelectedTabPage = XtraTabPage2
        cTxtAPSName.Focus()
    End Sub

    Private Sub cTxtAPDPermntPincode_Properties_Leave(sender As Object, e As EventArgs) Handles cTxtAPDPermntPincode.Leave
        Try
            ' Worked case: "56001" (5 characters) stays on this page, while "560001" moves to tab
            ' page 3 and the relationship combo.
            If cTxtAPDPermntPincode.Text <> "" And cTxtAPDPermntPincode.Text.Length = 6 Then
                XtraTabControl1.SelectedTabPage = XtraTabPage3
                CboODRelationship.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Shares the Validating event with CmbFirmNumber_Validating. A non-empty value moves focus to
    ''' LblMarketSegment, and this handler never cancels.
    ''' </summary>
    Private Sub CmbFirmNumber_Properties_Validating(sender As Object, e As CancelEventArgs) Handles CmbFirmNumber.Validating
        If CmbFirmNumber.Text <> "" Then
            LblMarketSegment.Focus()
        End If
    End Sub

    Private Sub CmbFirmNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbFirmNumber.KeyDown
        ' Space opens the dropdown instead of typing a space; the other KeyDown handlers below
        ' repeat this for their own editors.
        If e.KeyCode = Keys.Space Then
            CmbFirmNumber.ShowPopup()
        End If
    End Sub

    Private Sub CboMarketSegment_KeyDown(sender As Object, e As KeyEventArgs) Handles CboMarketSegment.KeyDown
        If e.KeyCode = Keys.Space Then
            CboMarketSegment.ShowPopup()
        End If
    End Sub

    Private Sub CboConnectionMode_KeyDown(sender As Object, e As KeyEventArgs) Handles CboConnectionMode.KeyDown
        If e.KeyCode = Keys.Space Then
            CboConnectionMode.ShowPopup()
        End If
    End Sub

    Private Sub CboODRelationship_KeyDown(sender As Object, e As KeyEventArgs) Handles CboODRelationship.KeyDown
        If e.KeyCode = Keys.Space Then
            CboODRelationship.ShowPopup()
        End If
    End Sub

    Private Sub CmbODStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbODStatus.KeyDown
        If e.KeyCode = Keys.Space Then
            CmbODStatus.ShowPopup()
        End If
    End Sub

    Private Sub CboODPurpose_KeyDown(sender As Object, e As KeyEventArgs) Handles CboODPurpose.KeyDown
        If e.KeyCode = Keys.Space Then
            CboODPurpose.ShowPopup()
        End If
    End Sub

    Private Sub grConCTCLTerminal_Load(sender As Object, e As EventArgs) Handles grConCTCLTerminal.Load
        ' Puts focus on the grid as soon as the grid control loads.
        grConCTCLTerminal.Focus()
    End Sub

    Private Sub LeCTCLState_KeyDown(sender As Object, e As KeyEventArgs) Handles LeCTCLState.KeyDown
        If e.KeyCode = Keys.Space Then
            LeCTCLState.ShowPopup()
        End If
    End Sub
    Private Sub LeCTCLState_Validating(sender As Object, e As CancelEventArgs) Handles LeCTCLState.Validating
        Try
            ' Both operands of And are evaluated, and because of Option Compare Text the mode test
            ' is case-insensitive. An empty state in any mode other than "R" cancels validation,
            ' holding focus here.
            If LeCTCLState.Text = "" And mcUserAct <> "R" Then
                ' Every validator uses this same call shape: the field as anchor, its message, an
                ' exclamation icon, and placement at LeftBottom.
                moCcmToolTip.ShowToolTip(LeCTCLState, "State Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                e.Cancel = True
            End If
        Catch ex As System.Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub CboConnectionMode_EditValueChanged(sender As Object, e As EventArgs) Handles CboConnectionMode.EditValueChanged
        ' Fires on every value change, so picking a mode moves on to tab page 2 without waiting
        ' for Leave.
        XtraTabControl1.SelectedTabPage = XtraTabPage2
        cTxtAPSName.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every edit, and switches tabs only once the pincode has the six characters
    ''' that the Leave handler also checks for.
    ''' </summary>
    Private Sub cTxtAPDPermntPincode_EditValueChanged(sender As Object, e As EventArgs) Handles cTxtAPDPermntPincode.EditValueChanged
        ' The test is for a length of exactly 6. Typing or pasting the sixth character jumps at
        ' once, while 5 or 7 characters stay put.
        If cTxtAPDPermntPincode.Text.Length = 6 Then
            XtraTabControl1.SelectedTabPage = XtraTabPage3
            CboODRelationship.Focus()
        End If
    End Sub

    Private Sub LeCity_HandleCreated(sender As Object, e As EventArgs) Handles LeCity.HandleCreated
        ' The city lookup is filled when the editor's native handle is created. If the handle is
        ' ever recreated, GetCity runs again.
        GetCity()
    End Sub

    Private Sub LeCity_KeyDown(sender As Object, e As KeyEventArgs) Handles LeCity.KeyDown
        If e.KeyCode = Keys.Space Then
            LeCity.ShowPopup()
        End If
    End Sub
    Private Sub LeCity_Validating(sender As Object, e As CancelEventArgs) Handles LeCity.Validating
        ' Same empty-and-not-"R" rule as the state lookup.
        If LeCity.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(LeCity, "City Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub
    Private Sub cTxtAPSCity_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPSCity.Validating
        If cTxtAPSCity.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtAPSCity, "Residential Address City Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub
    Private Sub CmbFirmNumber_Validating(sender As Object, e As CancelEventArgs) Handles CmbFirmNumber.Validating
        ' An empty firm number shows a tooltip and refocuses the combo. It leaves e.Cancel unset
        ' and ignores mcUserAct, so it applies in "R" mode too.
        If CmbFirmNumber.Text = "" Then
            moCcmToolTip.ShowToolTip(CmbFirmNumber, "Firm Number cannot be left Blank.", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            CmbFirmNumber.Focus()
        Else
        End If
    End Sub
    Private Sub cTxtLeasedLineID_Validating(sender As Object, e As CancelEventArgs) Handles cTxtLeasedLineID.Validating
        If cTxtLeasedLineID.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtLeasedLineID, "VSAT/Leased Line ID Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub
    Private Sub cTxtUserID_Validating(sender As Object, e As CancelEventArgs) Handles cTxtUserID.Validating
        Try
            ' A blank user ID blocks leaving; a filled one sends focus straight on to
            ' cTxtAddress1.
            If cTxtUserID.Text = "" And mcUserAct <> "R" Then
                moCcmToolTip.ShowToolTip(cTxtUserID, "User ID cannot be left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                e.Cancel = True
            Else
                cTxtAddress1.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub cTxtAddress1_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAddress1.Validating
        If cTxtAddress1.Text = "" And mcUserAct <> "R" And CmbFirmNumber.Text <> "" Then
            moCcmToolTip.ShowToolTip(cTxtAddress1, "Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub
    Private Sub cTxtAddress2_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAddress2.Validating
        If cTxtAddress2.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtAddress2, "Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub
    Private Sub cTxtAddress3_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAddress3.Validating
        If cTxtAddress3.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtAddress3, " Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Both the empty check and the length check are skipped in "R" mode, as in
    ''' cTxtAPDPincode below.
    ''' </summary>
    Private Sub cTxtPinCode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtPinCode.Validating
        Try
            ' Worked case: "5600" is not empty but has length 4 < 6, so the second message shows.
            ' Seven or more characters pass, since only shortness is checked.
            If cTxtPinCode.Text = "" And mcUserAct <> "R" Then
                moCcmToolTip.ShowToolTip(cTxtPinCode, "Pincode Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                e.Cancel = True
            ElseIf cTxtPinCode.Text.Length < 6 And mcUserAct <> "R" Then
                moCcmToolTip.ShowToolTip(cTxtPinCode, "PinCode should be 6 digit long", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cTxtTelephone_Validating(sender As Object, e As CancelEventArgs) Handles cTxtTelephone.Validating
        If cTxtTelephone.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtTelephone, "Telephone No Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub
    Private Sub cTxtContactPerson_Validating(sender As Object, e As CancelEventArgs) Handles cTxtContactPerson.Validating
        If cTxtContactPerson.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtContactPerson, "Contact Person Name Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub cTxtAPSName_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPSName.Validating
        If cTxtAPSName.Text = "" And CmbFirmNumber.Text <> "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtAPSName, "Approved Person Using CTCL Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub
    Private Sub cTxtAPSFatherName_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPSFatherName.Validating
        If cTxtAPSFatherName.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtAPSFatherName, "Approved Person's Father Name cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub DtAPSDOF_Validating(sender As Object, e As CancelEventArgs) Handles DtAPSDOF.Validating
        ' Checks the displayed text of the date editor, not a parsed date value.
        If DtAPSDOF.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(DtAPSDOF, "Approved Person's date Of Birth Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub
    Private Sub cTxtAPSResidential_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPSResidential.Validating
        If cTxtAPSResidential.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtAPSResidential, "Residential Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub cTxtAPSAdderess1_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPSAdderess1.Validating
        If cTxtAPSAdderess1.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtAPSAdderess1, "Residential Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub
    Private Sub cTxtAPSAddress2_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPSAddress2.Validating
        If cTxtAPSAddress2.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtAPSAddress2, "Residential Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub


    Private Sub cTxtAPDPincode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPDPincode.Validating
        Try
            ' The "R" test is made once and guards both the empty check and the length check.
            If mcUserAct <> "R" Then
                If cTxtAPDPincode.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPDPincode, "Residential Address  Pincode Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    e.Cancel = True
                ElseIf cTxtAPDPincode.Text.Length < 6 Then
                    moCcmToolTip.ShowToolTip(cTxtAPDPincode, "Residential Address  Pincode should be 6 digit long ", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub cTxtAPDPermanentAdd1_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPDPermanentAdd1.Validating
        If cTxtAPDPermanentAdd1.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtAPDPermanentAdd1, "Permanent Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub cTxtPermanentAdd2_Validating(sender As Object, e As CancelEventArgs) Handles cTxtPermanentAdd2.Validating
        If cTxtPermanentAdd2.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtPermanentAdd2, "Permanent Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub cTxtAPDPermanentAdd3_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPDPermanentAdd3.Validating
        If cTxtAPDPermanentAdd3.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtAPDPermanentAdd3, "Permanent Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub cTxtAPDPermCity_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPDPermCity.Validating
        If cTxtAPDPermCity.Text = "" And mcUserAct <> "R" Then
            moCcmToolTip.ShowToolTip(cTxtAPDPermCity, "Permanent Address City Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub cTxtAPDPermntPincode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPDPermntPincode.Validating
        Try
            If mcUserAct <> "R" Then
                ' Both checks also require a firm number. With CmbFirmNumber empty, any permanent
                ' pincode passes here, even a blank one.
                If cTxtAPDPermntPincode.Text = "" And CmbFirmNumber.Text <> "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPDPermntPincode, "Permanent Address Pincode Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    e.Cancel = True
                ElseIf cTxtAPDPermntPincode.Text.Length < 6 And CmbFirmNumber.Text <> "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPDPermntPincode, "Permanent Address Pincode should be 6 digit long", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
