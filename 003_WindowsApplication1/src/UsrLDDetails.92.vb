' Validates a nominee proof-of-identity number and copies it, and the guardian's details, from
' this control into the CDSL and/or NSDL detail controls on the main form. The proof-type lookup
' leldthnomproof drives everything: its Validating handler sets the ID box's length limit, and the
' ID box's own Validating handler checks and masks the number by type. LD_ND_Phychanges.cml picks
' the target: 2 or 3 means CDSL, 4 or 5 means NSDL, 6 or 7 means both. Because Option Compare Text
' is on, every string "=" test in this file ignores case.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraLayout.Utils
Imports CCMSResponse
Imports Renci.SshNet
Imports CCMSRequest
Imports DevExpress.XtraEditors

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtldthnomproofIDNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldthnomproofIDNo.Validating
        ' A blank ID is neither checked nor copied, so an empty box never clears the mirrored
        ' fields.
        If ctxtldthnomproofIDNo.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        ' For PAN the typed text is replaced by the nominee PAN field's value before any check, so
        ' the PAN field is the source of truth. The length must be exactly 10; any early Exit Sub
        ' also skips the mirroring below.
        If leldthnomproof.EditValue = "70290" Then ' PAN
            ctxtldthnomproofIDNo.Text = ctxtldthnompan.Text
            If sender.Text.Trim.ToString.Length <> 10 Then
                Dim Ans1 As DialogResult = XtraMessageBox.Show("Please Enter Proper PAN.", Me.Text)
                sender.Focus()
                Exit Sub
            End If
            Dim i As New LDcommonFunctions
            ' Text that already contains "*" is treated as masked and is not checked again.
            ' Otherwise the raw PAN is kept in Properties.Tag and the box shows the masked form,
            ' so later code reading the real PAN must read the Tag.
            If sender.text.IndexOf("*") < 0 Then
                If LDcommonFunctions.LD_PANCheck(sender.text) = False Then
                    XtraMessageBox.Show("Please Enter Proper PAN.", "Information")
                    sender.Focus()
                    Exit Sub
                Else
                    sender.Properties.Tag = sender.text
                    sender.text = LD_ND_Phychanges.MaskValue("*", sender.Properties.Tag)
                End If
            End If
        ElseIf leldthnomproof.EditValue = "1472723" Then ' aadhar-Doc
            If sender.Text.Trim = "" Then
                Exit Sub
            End If
            ctxtldthnomproofIDNo.Text = ctxtldthnomuid.Text
            ' InStr is 1-based and returns 0 when there is no match, so any space (for example
            ' "1234 5678 9012") is rejected.
            Dim c1 As Integer = InStr(sender.Text, " ")
            If c1 > 0 Then
                XtraMessageBox.Show("Please Enter Proper AADHAAR No Without Spaces.", "Information")
                sender.Focus()
                Exit Sub
            End If
            ' This only checks for fewer than 12 characters. Typed input is already held to at
            ' most 12 by the MaxLength set when the proof type is validated.
            If sender.Text.Trim.ToString.Length < 12 Then
                Dim Ans1 As DialogResult = XtraMessageBox.Show("Please Enter Proper Aadhaar No.", "Information")
                sender.Focus()
                Exit Sub
            End If
        End If
        Dim cl As Long
        cl = LD_ND_Phychanges.cml

        ' Only proof types 1472950 and 1473033 are copied on. PAN, Aadhaar and any cml value
        ' outside 2 to 7 fall through with nothing copied.
        Select Case cl

            Case 2, 3
                If leldthnomproof.EditValue = "1472950" Then
                    LD_ND_Phychanges.loMainForm.loUsrCDSLDetails.ctxt3rdPassportOCI.Text = sender.text

                ElseIf leldthnomproof.EditValue = "1473033" Then
                    LD_ND_Phychanges.loMainForm.loUsrCDSLDetails.ctxt3rdNomDrivingLic.Text = sender.text
                End If
            Case 4, 5
                If leldthnomproof.EditValue = "1472950" Then
                    LD_ND_Phychanges.loMainForm.loUsrNSDLDetails.ctxtNSDL3rdPassportOIC.Text = sender.text
                ElseIf leldthnomproof.EditValue = "1473033" Then
                    LD_ND_Phychanges.loMainForm.loUsrNSDLDetails.ctxtNSDL3rdnomDrivinglic.Text = sender.text
                End If

            ' For cml 6 or 7 the same value goes to both the CDSL and NSDL controls, so both stay
            ' in step.
            Case 6, 7
                If leldthnomproof.EditValue = "1472950" Then
                    LD_ND_Phychanges.loMainForm.loUsrCDSLDetails.ctxt3rdPassportOCI.Text = sender.text
                    LD_ND_Phychanges.loMainForm.loUsrNSDLDetails.ctxtNSDL3rdPassportOIC.Text = sender.text
                ElseIf leldthnomproof.EditValue = "1473033" Then
                    LD_ND_Phychanges.loMainForm.loUsrCDSLDetails.ctxt3rdNomDrivingLic.Text = sender.text
                    LD_ND_Phychanges.loMainForm.loUsrNSDLDetails.ctxtNSDL3rdnomDrivinglic.Text = sender.text
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Changing the proof type resets the ID box limits: 10 characters for PAN, 12 for Aadhaar, and
    ''' 20 for everything else.
    ''' </summary>
    Private Sub leldthnomproof_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldthnomproof.Validating
        If leldthnomproof.EditValue = "70290" Then ' PAN
            ctxtldthnomproofIDNo.Properties.MaxLength = 10
        ElseIf leldthnomproof.EditValue = "1472723" Then ' aadhar-Doc
            ctxtldthnomproofIDNo.Properties.MaxLength = 12
        ElseIf leldthnomproof.EditValue = "1472847" Then
            ' For 1472847, 1472950 and 1473033 the old number is cleared, so a value typed under
            ' the previous type does not carry over. PAN and Aadhaar are not cleared because the
            ' ID handler refills them from their source fields anyway.
            ctxtldthnomproofIDNo.Text = ""
            ctxtldthnomproofIDNo.Properties.MaxLength = 20
        ElseIf leldthnomproof.EditValue = "1472950" Then
            ctxtldthnomproofIDNo.Text = ""
            ctxtldthnomproofIDNo.Properties.MaxLength = 20
        ElseIf leldthnomproof.EditValue = "1473033" Then
            ctxtldthnomproofIDNo.Text = ""
            ctxtldthnomproofIDNo.Properties.MaxLength = 20
        Else
            ctxtldthnomproofIDNo.Properties.MaxLength = 20
        End If

    End Sub

    Private Sub ctxtguardianname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtguardianname.Validating
        ' A blank guardian name is skipped, so the CDSL copy keeps its existing value. Unlike the
        ' handlers below, this one copies during Validating rather than after it succeeds.
        If ctxtguardianname.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        Select Case LD_ND_Phychanges.cml
            Case 2, 3
                LD_ND_Phychanges.loMainForm.loUsrCDSLDetails.ctxtcdslguardianname.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' Each guardian Validated handler runs only after validation has passed. Each skips blank
    ''' input and copies only into the CDSL control, and only when cml is 2 or 3. NSDL-only or
    ''' combined modes do not receive guardian data here.
    ''' </summary>
    Private Sub ctxtldguaradd1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldguaradd1.Validated
        If ctxtldguaradd1.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        Select Case LD_ND_Phychanges.cml
            Case 2, 3
                LD_ND_Phychanges.loMainForm.loUsrCDSLDetails.ctxtcdslguardianaddress1.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldguaradd2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldguaradd2.Validated
        If ctxtldguaradd2.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        Select Case LD_ND_Phychanges.cml
            Case 2, 3
                LD_ND_Phychanges.loMainForm.loUsrCDSLDetails.ctxtcdslguardianaddress2.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldguaradd3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldguaradd3.Validated
        If ctxtldguaradd3.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        Select Case LD_ND_Phychanges.cml
            Case 2, 3
                LD_ND_Phychanges.loMainForm.loUsrCDSLDetails.ctxtcdslguardianaddress3.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldguarcountry_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldguarcountry.Validated
        If ctxtldguarcountry.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        Select Case LD_ND_Phychanges.cml
            Case 2, 3
                LD_ND_Phychanges.loMainForm.loUsrCDSLDetails.lecdslguardiancountry.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldguarISDNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldguarISDNo.Validated
        If ctxtldguarISDNo.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        Select Case LD_ND_Phychanges.cml
            Case 2, 3
                LD_ND_Phychanges.loMainForm.loUsrCDSLDetails.ctxtcdslguardianISDno.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldguarPhone_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldguarPhone.Validated
        If ctxtldguarPhone.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        Select Case LD_ND_Phychanges.cml
            Case 2, 3
                LD_ND_Phychanges.loMainForm.loUsrCDSLDetails.ctxtcdslguardiantelephone.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldguarEmailID_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldguarEmailID.Validated
        If ctxtldguarEmailID.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        Select Case LD_ND_Phychanges.cml
            Case 2, 3
                LD_ND_Phychanges.loMainForm.loUsrCDSLDetails.ctxtcdslguardianemail.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' The relationship's displayed Text, not its EditValue, is written as the CDSL lookup's
    ''' EditValue. This matches only when the two lookups share display and value text.
    ''' </summary>
    Private Sub leldguarRelationship_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldguarRelationship.Validated
        If leldguarRelationship.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        Select Case LD_ND_Phychanges.cml
            Case 2, 3
                LD_ND_Phychanges.loMainForm.loUsrCDSLDetails.lecdslguardianrelationship.EditValue = sender.Text
        End Select
    End Sub

End Class
