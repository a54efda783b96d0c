' Event handlers on the LD details panel copy what the user enters into the matching fields of the
' CDSL and NSDL detail panels, reached through loNormalInputFromCBU. Every handler does nothing
' while loNormalInputFromCBU.gloAccNo is empty, so copying starts only once an account number is
' set. For the address and guardian handlers, gloacdpcode picks the target: 2 or 3 updates the
' CDSL panel, 4 or 5 the NSDL panel, and 6 or 7 both. Other codes copy nothing. Option Compare
' Text makes the string comparisons here, such as the checks against "", compare as text without
' regard to case.
Option Compare Text

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Maps the chosen LD occupation to the NSDL occupation editor, setting both its Text and
    ''' EditValue from paired constants. It runs only when an account number is set, the account
    ''' type is 5 or 7, and the chosen value is not blank.
    ''' </summary>
    Private Sub leldoccupation_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leldoccupation.Validating
        If loNormalInputFromCBU.gloAccNo <> "" Then
            If ((loNormalInputFromCBU.leAcType.EditValue = 5) Or (loNormalInputFromCBU.leAcType.EditValue = 7)) Then
                If sender.EditValue.ToString <> "" Then
                    ' A value that matches none of these cases leaves the NSDL occupation as it
                    ' was.
                    Select Case sender.EditValue
                        Case Constants.cOccupationGovt
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.Text = Constants.cOccupationGovtText
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.EditValue = Constants.cOccupationGovtvVal
                        Case Constants.cOccupationBussiness
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.Text = Constants.cOccupationBussinessText
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.EditValue = Constants.cOccupationBussinessVal
                        Case Constants.cOccupationLabour
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.Text = Constants.cOccupationLabour
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.EditValue = Constants.cOccupationLabourVal
                        Case Constants.cOccupationOccult
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.Text = Constants.cOccupationOccultText
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.EditValue = Constants.cOccupationOccultVal
                        Case Constants.cOccupationAgri
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.Text = Constants.cOccupationAgriText
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.EditValue = Constants.cOccupationAgriVal
                        Case Constants.cOccupationOthername
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.Text = Constants.cOccupationOthernameText
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.EditValue = Constants.cOccupationOthernameVal
                        Case Constants.cOccupationDoctor
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.Text = Constants.cOccupationDoctorText
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.EditValue = Constants.cOccupationDoctorVal
                        Case Constants.cOccupationIndividual
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.Text = Constants.cOccupationIndividualText
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.EditValue = Constants.cOccupationIndividualVal
                        Case Constants.cOccupationStudent
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.Text = Constants.cOccupationStudentText
                            loNormalInputFromCBU.loUsrNSDLDetails.lensdloccupation.EditValue = Constants.cOccupationStudentVal
                    End Select
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the whole remark as the tooltip on hover, so text wider than the box can still be
    ''' read. The tooltip text is refreshed on each hover from the current Text.
    ''' </summary>
    Private Sub ctxtlduserdefinedremarks_MouseHover(sender As Object, e As EventArgs) Handles ctxtlduserdefinedremarks.MouseHover
        sender.ShowToolTips = True
        sender.ToolTip = sender.Text
    End Sub

    ''' <summary>
    ''' Syncs the shareholder's third address line to the depository panels when the line is not
    ''' blank.
    ''' </summary>
    Private Sub ctxtldshaddress3_Validated(sender As Object, e As EventArgs) Handles ctxtldshaddress3.Validated
        If loNormalInputFromCBU.gloAccNo = "" Then Exit Sub
        If sender.EditValue.ToString <> "" Then
            If ctxtldshaddress2.Text.Trim = "" Then
                Dim MsgResult = XtraMessageBox.Show("Do you want to auto Claculate ?", "Attention", System.Windows.Forms.MessageBoxButtons.YesNo)
                If MsgResult = System.Windows.Forms.DialogResult.Yes Then
                    ctxtldshaddress2.Text = ctxtldshaddress3.Text
                    ctxtldshaddress3.Text = ""
                    ctxtldshaddress2.Focus()
                End If
            End If
            ' Reads ctxtldshaddress3 again, not sender, so the value copied is the one left after
            ' any move above.
            Select Case gloacdpcode
                Case 2, 3
                    loNormalInputFromCBU.loUsrCDSLDetails.ctxtcdslshaddress3.Text = ctxtldshaddress3.Text
                Case 4, 5
                    loNormalInputFromCBU.loUsrNSDLDetails.ctxtnsdlshaddr3.Text = ctxtldshaddress3.Text
                Case 6, 7
                    loNormalInputFromCBU.loUsrCDSLDetails.ctxtcdslshaddress3.Text = ctxtldshaddress3.Text
                    loNormalInputFromCBU.loUsrNSDLDetails.ctxtnsdlshaddr3.Text = ctxtldshaddress3.Text
            End Select
        End If
    End Sub

    Private Sub ctxtldthaddress3_Validated(sender As Object, e As EventArgs) Handles ctxtldthaddress3.Validated
        If loNormalInputFromCBU.gloAccNo = "" Then Exit Sub
        If sender.EditValue.ToString <> "" Then
            If ctxtldthaddress2.Text.Trim = "" Then
                Dim MsgResult = XtraMessageBox.Show("Do you want to auto Claculate ?", "Attention", System.Windows.Forms.MessageBoxButtons.YesNo)
                If MsgResult = System.Windows.Forms.DialogResult.Yes Then
                    ctxtldthaddress2.Text = ctxtldthaddress3.Text
                    ctxtldthaddress3.Text = ""
                    ctxtldthaddress2.Focus()
                End If
            End If
        End If
        Select Case gloacdpcode
            Case 2, 3
                loNormalInputFromCBU.loUsrCDSLDetails.ctxtcdslthaddress3.Text = ctxtldthaddress3.Text
            Case 4, 5
                loNormalInputFromCBU.loUsrNSDLDetails.ctxtnsdlthaddr3.Text = ctxtldthaddress3.Text
                Return
            Case 6, 7
                loNormalInputFromCBU.loUsrCDSLDetails.ctxtcdslthaddress3.Text = ctxtldthaddress3.Text
                loNormalInputFromCBU.loUsrNSDLDetails.ctxtnsdlthaddr3.Text = ctxtldthaddress3.Text
        End Select
    End Sub

    ''' <summary>
    ''' The guardian mobile is copied to the CDSL nominee guardian phone for codes 2 and 3, to the
    ''' NSDL nominee mobile for 4 and 5, and to both panels for 6 and 7.
    ''' </summary>
    Private Sub ctxtldguardianmobile_Validated(sender As Object, e As EventArgs) Handles ctxtldguardianmobile.Validated
        ' The guardian mobile is copied as typed, with no trimming or format check. Codes outside
        ' 2 to 7 copy nothing.
        If loNormalInputFromCBU.gloAccNo = "" Then Exit Sub
        Select Case gloacdpcode
            Case 2, 3
                loNormalInputFromCBU.loUsrCDSLDetails.ctxtcdslNomGuarPhone.Text = ctxtldguardianmobile.Text
            Case 4, 5
                loNormalInputFromCBU.loUsrNSDLDetails.ctxtnsdl1stnomnmobileno.Text = ctxtldguardianmobile.Text
                Return
            Case 6, 7
                loNormalInputFromCBU.loUsrCDSLDetails.ctxtcdslNomGuarPhone.Text = ctxtldguardianmobile.Text
                loNormalInputFromCBU.loUsrNSDLDetails.ctxtnsdl1stnomnmobileno.Text = ctxtldguardianmobile.Text
        End Select
    End Sub
End Class
