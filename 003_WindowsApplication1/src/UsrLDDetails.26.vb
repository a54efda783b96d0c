' Event handlers for a DevExpress user control that holds client segment and service details, all
' working through the shared objFrmClientMaster form object. Most handlers return at once while
' objFrmClientMaster.gClientAccessType is empty. The three segment text boxes pass their text to
' objFrmClientMaster.ValidateEntry and then read its isSuccess, isConfirm, isWarning and
' isInformation flags, so that call must run before the flags are tested. Check boxes switch which
' related fields can be edited, including fields on the CDSL details control reached through the
' same form object. Option Compare Text makes the string comparisons in this file, such as the
' empty-string checks, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' A public UsrGenInfo reference; the dummy-record check in
    ''' chkenablewapservices_CheckStateChanged reads objFrmClientMaster.loUsrGenInfo, not this
    ''' field.
    ''' </summary>
    Public loUsrGenInfo As UsrGenInfo

    Private Sub ctxtldcashsegment_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldcashsegment.Validating
        Try
            ' With an empty access type nothing is validated and the box keeps whatever was typed.
            If objFrmClientMaster.gClientAccessType = "" Then Exit Sub
            ' The handler also stops when the sender's parent has an empty name; sender is typed
            ' Object, so this member access is late-bound.
            If sender.parent.name = "" Then Exit Sub

            ' The full field-description collection is passed with the entered text and three
            ' empty strings, and the outcome is read from the form's status flags below.
            objFrmClientMaster.ValidateEntry(objFrmClientMaster.gClientMasterXML.AllfieldDesc, ctxtldcashsegment.Text, "", "", "")

            ' And, not AndAlso, evaluates all four flags; the entry is rejected only when none is
            ' True, so isWarning alone being True lets the text stand.
            If objFrmClientMaster.isSuccess = False And objFrmClientMaster.isConfirm = False And objFrmClientMaster.isWarning = False And objFrmClientMaster.isInformation = False Then
                XtraMessageBox.Show("Invalid Cash Segment No.", gblMessageHeading)
                ' Clearing the text and calling Focus returns the user to an empty box; e.Cancel
                ' is left unchanged.
                ctxtldcashsegment.Text = ""
                ctxtldcashsegment.Focus()
            End If
        Catch ex As Exception
            ' Exceptions are handed to CatchException instead of escaping the event handler.
            CatchException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same flag-based check as the cash segment box, applied to the futures segment text.
    ''' </summary>
    Private Sub ctxtldfuturestrades_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldfuturestrades.Validating
        Try
            If objFrmClientMaster.gClientAccessType = "" Then Exit Sub
            If sender.parent.name = "" Then Exit Sub

            objFrmClientMaster.ValidateEntry(objFrmClientMaster.gClientMasterXML.AllfieldDesc, ctxtldfuturestrades.Text, "", "", "")

            If objFrmClientMaster.isSuccess = False And objFrmClientMaster.isConfirm = False And objFrmClientMaster.isWarning = False And objFrmClientMaster.isInformation = False Then
                Dim lsMsgBoxResponse As DialogResult = XtraMessageBox.Show("Invalid Future Segment No.", gblMessageHeading)
                ctxtldfuturestrades.Text = ""
                ctxtldfuturestrades.Focus()
            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same flag-based check as the cash segment box, applied to the options segment text.
    ''' </summary>
    Private Sub ctxtldoptiontrades_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldoptiontrades.Validating
        Try
            If objFrmClientMaster.gClientAccessType = "" Then Exit Sub
            If sender.parent.name = "" Then Exit Sub

            objFrmClientMaster.ValidateEntry(objFrmClientMaster.gClientMasterXML.AllfieldDesc, ctxtldoptiontrades.Text, "", "", "")

            If objFrmClientMaster.isSuccess = False And objFrmClientMaster.isConfirm = False And objFrmClientMaster.isWarning = False And objFrmClientMaster.isInformation = False Then
                XtraMessageBox.Show("Invalid Option Segment No.", gblMessageHeading)
                ctxtldoptiontrades.Text = ""
                ctxtldoptiontrades.Focus()
            End If

        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only a change to Checked is examined; unchecking passes through with no message.
    ''' </summary>
    Private Sub chktaxesallincl_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chktaxesallincl.CheckStateChanged
        Try
            If objFrmClientMaster.gClientAccessType = "" Then Exit Sub
            If chktaxesallincl.CheckState = CheckState.Checked Then
                ' Or means the box stays checked if either the institutional text is empty or the
                ' trimmed FII text is blank; the institutional text is not trimmed, so spaces
                ' count as filled. Only when both hold values is the message shown and the box
                ' unchecked.
                If ctxtinstitutionalclient.Text = "" Or ctxtfiiclient.Text.Trim = "" Then
                    chktaxesallincl.CheckState = CheckState.Checked
                Else
                    Dim lsMsgBoxResponse As DialogResult = XtraMessageBox.Show("All Brokerage % should be Zero(0) other than Insto. Client.", gblMessageHeading)
                    ' Setting Unchecked raises CheckStateChanged again, and that second call does
                    ' nothing because the new state is not Checked.
                    chktaxesallincl.CheckState = CheckState.Unchecked
                    Exit Sub

                End If
            End If

        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    Private Sub chkenablewapservices_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkenablewapservices.CheckStateChanged
        Try
            ' While the general-info dummy-record box is checked, the WAP fields are left as they
            ' are.
            If objFrmClientMaster.loUsrGenInfo.chkcreatedummyrecord.CheckState = CheckState.Checked Then Exit Sub
            Select Case chkenablewapservices.CheckState
                Case CheckState.Checked
                    ' Enabling WAP clears both password boxes, unlocks them and the three incoming
                    ' numbers, and resets stock prices to unchecked but editable, while company
                    ' reports stays disabled.
                    grpldverificationnos.Enabled = True
                    ctxtwappassword.Text = ""
                    ctxtreconfirmwappassword.Text = ""
                    ctxtwappassword.Enabled = True
                    ctxtreconfirmwappassword.Enabled = True
                    ctxtincomiingno1.Enabled = True
                    ctxtincomiingno2.Enabled = True
                    ctxtincomiingno3.Enabled = True
                    chkldsendstockprices.CheckState = CheckState.Unchecked
                    chkldsendstockprices.Enabled = True
                    chkenablecompanyreports.Enabled = False
                ' Any other state, Unchecked or Indeterminate, also clears the three incoming
                ' numbers and locks every WAP field, while the verification group remains enabled.
                Case Else
                    grpldverificationnos.Enabled = True
                    ctxtwappassword.Text = ""
                    ctxtreconfirmwappassword.Text = ""
                    ctxtincomiingno1.Text = ""
                    ctxtincomiingno2.Text = ""
                    ctxtincomiingno3.Text = ""
                    ctxtwappassword.Enabled = False
                    ctxtreconfirmwappassword.Enabled = False
                    ctxtincomiingno1.Enabled = False
                    ctxtincomiingno2.Enabled = False
                    ctxtincomiingno3.Enabled = False
                    chkldsendstockprices.CheckState = CheckState.Unchecked
                    chkldsendstockprices.Enabled = False
                    chkenablecompanyreports.Enabled = False
            End Select
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    Private Sub chkldomgeoclient_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkldomgeoclient.CheckedChanged
        Try
            ' Indeterminate falls into Case Else, so the acronym box is editable only when the box
            ' is fully Checked.
            Select Case chkldomgeoclient.CheckState
                Case CheckState.Checked
                    ctxtldomgeoacronym.Enabled = True
                Case Else
                    ctxtldomgeoacronym.Enabled = False
            End Select
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    Private Sub chkldnriacflag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkldnriacflag.CheckedChanged
        Try
            ' This handler does not consult the access type until here, so without one no fields
            ' are toggled.
            If objFrmClientMaster.gClientAccessType = "" Then
                Exit Sub
            End If

            Select Case chkldnriacflag.CheckState
                Case CheckState.Checked
                    ' Checked locks the CDSL dividend bank fields and currency and unlocks the
                    ' charges and taxes box, then enables the NRI fields; any other state reverses
                    ' each of these settings.
                    objFrmClientMaster.loUsrCDSLDetails.ctxtcdsldivibankmicr.Enabled = False
                    objFrmClientMaster.loUsrCDSLDetails.ctxtcdsldivibankacnumber.Enabled = False
                    objFrmClientMaster.loUsrCDSLDetails.ctxtcdsldivibankecsflag.Enabled = False
                    objFrmClientMaster.loUsrCDSLDetails.ctxtcdsldivibankid.Enabled = False
                    objFrmClientMaster.loUsrCDSLDetails.ctxtcdsldividendflag.Enabled = False
                    objFrmClientMaster.loUsrCDSLDetails.lecdsldivibankactype.Enabled = False
                    objFrmClientMaster.loUsrCDSLDetails.lecdslcurrency.Enabled = False
                    objFrmClientMaster.loUsrCDSLDetails.lblcdsldivibankname.Enabled = False
                    objFrmClientMaster.loUsrLDDetails.ctxtchargestttaxes.Enabled = True

                    Enable_Disable_NRI_Fields(True)
                Case Else
                    objFrmClientMaster.loUsrCDSLDetails.ctxtcdsldivibankmicr.Enabled = True
                    objFrmClientMaster.loUsrCDSLDetails.ctxtcdsldivibankacnumber.Enabled = True
                    objFrmClientMaster.loUsrCDSLDetails.ctxtcdsldivibankecsflag.Enabled = True
                    objFrmClientMaster.loUsrCDSLDetails.ctxtcdsldivibankid.Enabled = True
                    objFrmClientMaster.loUsrCDSLDetails.ctxtcdsldividendflag.Enabled = True
                    objFrmClientMaster.loUsrCDSLDetails.lecdsldivibankactype.Enabled = True
                    objFrmClientMaster.loUsrCDSLDetails.lecdslcurrency.Enabled = True
                    objFrmClientMaster.loUsrCDSLDetails.lblcdsldivibankname.Enabled = True
                    objFrmClientMaster.loUsrLDDetails.ctxtchargestttaxes.Enabled = False

                    Enable_Disable_NRI_Fields(False)
            End Select

        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    Private Sub lelddematstatusquo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lelddematstatusquo.Validated
        Try
            If objFrmClientMaster.gClientAccessType = "" Then Exit Sub
            ' Only a non-blank status is pushed, so clearing the lookup leaves the grid's earlier
            ' value in place.
            If lelddematstatusquo.Text.Trim <> "" Then
                ' Writes to the first row of the product grid, under the field name of the third
                ' column (index 2).
                Me.grvwldproductinformation.SetRowCellValue(0, grvwldproductinformation.Columns(2).FieldName, lelddematstatusquo.Text)
            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try

    End Sub

End Class
