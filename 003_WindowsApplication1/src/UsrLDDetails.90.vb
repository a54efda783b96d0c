' Handles the nominee ID-proof fields on this loan-details control. Choosing a proof type in
' leldnomidproof sets the length limit of ctxtLDNomProofIDNo. When that number is validated it is
' checked against the chosen type and may be masked. The number is then copied to the CDSL and/or
' NSDL detail controls on the main form. Option Compare Text makes every string comparison and
' InStr call here case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports TORVEDOR.LDLoanClass
Imports CCMService.Entity
Imports TORVEDOR.SysConfig.CommonClass
Imports DevExpress.XtraEditors
Imports TORVEDOR.LDCCMSYSTARGET
Imports CCMService.Common.GenericObjects
Imports CCMService.Entity.ABRS
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leldnomidproof_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldnomidproof.Validating
        ' Matching ignores case, so "voter id card" selects this branch too.
        If leldnomidproof.EditValue = "Voter ID Card" Then
            ctxtLDNomProofIDNo.Properties.MaxLength = 10
        ElseIf leldnomidproof.EditValue = "Passport/Passport_OCI" Then
            ctxtLDNomProofIDNo.Properties.MaxLength = 12
        ElseIf leldnomidproof.EditValue = "Pan Card" Then
            ' For Pan Card, PASSPORT_OCI and Driving Licence any number already typed is cleared,
            ' while Voter ID Card and Passport/Passport_OCI keep it.
            ctxtLDNomProofIDNo.Text = ""
            ctxtLDNomProofIDNo.Properties.MaxLength = 20
        ElseIf leldnomidproof.EditValue = "PASSPORT_OCI" Then
            ctxtLDNomProofIDNo.Text = ""
            ctxtLDNomProofIDNo.Properties.MaxLength = 20
        ElseIf leldnomidproof.EditValue = "Driving Licence" Then
            ctxtLDNomProofIDNo.Text = ""
            ctxtLDNomProofIDNo.Properties.MaxLength = 20
        Else

            ' An empty or unlisted proof type falls back to a 20-character limit.
            ctxtLDNomProofIDNo.Properties.MaxLength = 20
        End If
    End Sub

    Private Sub ctxtLDNomProofIDNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtLDNomProofIDNo.Validated
        ' A blank number skips every check and the copying at the end.
        If ctxtLDNomProofIDNo.Text.ToString.Trim = "" Then Exit Sub
        If leldnomidproof.EditValue = "Voter ID Card" Then
            ' The field's text is replaced by ctxtldnomineepan's text before the length check, so
            ' that value is the one tested.
            ctxtLDNomProofIDNo.Text = ctxtldnomineepan.Text
            ' Only exactly 10 trimmed characters pass; otherwise focus returns to the field and
            ' nothing is copied.
            If sender.EditValue.Trim.ToString.Length = 10 Then
            Else
                Dim loResult As DialogResult = XtraMessageBox.Show("Invalid ID Length", Me.Text)
                sender.Focus()
                Exit Sub
            End If

            Dim lopan As New LDcommonFunctions
            ' Text already containing "*" counts as masked, so validating again neither re-checks
            ' nor re-masks it.
            If sender.Text.IndexOf("*") < 0 Then
                If lopan.LD_PANCheck(sender.Text.ToUpper) = False Then
                    Dim loResult As DialogResult = XtraMessageBox.Show("Invalid ID Length", "Invalid Pan")
                    sender.Focus()
                    Exit Sub
                End If
                ' The unmasked number is kept in Properties.Tag before the displayed text is
                ' masked.
                sender.Properties.Tag = sender.Text
                sender.Text = ThisApplication.MaskValue("XXXXXX", sender.Properties.Tag)
            End If

        ElseIf leldnomidproof.EditValue = "Passport/Passport_OCI" Then
            If sender.EditValue.Trim = "" Then Exit Sub
            ctxtLDNomProofIDNo.Text = ctxtldnomuid.Text
            Dim blnOCI As Integer
            ' InStr returns a 1-based position or 0, so any "OCI" in the number, in any case,
            ' blocks it.
            blnOCI = InStr(sender.EditValue, "OCI")
            If blnOCI > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("OCI Agent can not proceed.", "OCI Agent")
                sender.Focus()
                Exit Sub
            End If
            ' Fewer than 12 trimmed characters are rejected.
            If sender.EditValue.Trim.ToString.Length < 12 Then
                Dim loResult As DialogResult = XtraMessageBox.Show("Invalid ID Length Less than 14", "Invalid ID Length")
                sender.Focus()
                Exit Sub
            End If
        End If
        ' For example, with access 6 and "Driving Licence", the number goes to both the CDSL and
        ' NSDL licence fields. Access values other than 2 to 7, and proof types other than the two
        ' tested, copy nothing.
        Select Case ThisApplication.loSysAccess
            Case 2, 3
                If leldnomidproof.EditValue = "PASSPORT_OCI" Then
                    ThisApplication.MainForm.loUsrCDSLDetails.ctxtNomPassportOCI.Text = sender.Text
                ElseIf leldnomidproof.EditValue = "Driving Licence" Then
                    ThisApplication.MainForm.loUsrCDSLDetails.ctxtNomDrivingLic.Text = sender.Text
                End If
            Case 4, 5
                If leldnomidproof.EditValue = "PASSPORT_OCI" Then
                    ThisApplication.MainForm.loUsrNSDLDetails.ctxtNSDL1stPassportOCI.Text = sender.Text
                ElseIf leldnomidproof.EditValue = "Driving Licence" Then
                    ThisApplication.MainForm.loUsrNSDLDetails.ctxtNSDL1stDrivingLicence.Text = sender.Text
                End If
            Case 6, 7
                If leldnomidproof.EditValue = "PASSPORT_OCI" Then
                    ThisApplication.MainForm.loUsrCDSLDetails.ctxtNomPassportOCI.Text = sender.Text
                    ThisApplication.MainForm.loUsrNSDLDetails.ctxtNSDL1stPassportOCI.Text = sender.Text
                ElseIf leldnomidproof.EditValue = "Driving Licence" Then
                    ThisApplication.MainForm.loUsrCDSLDetails.ctxtNomDrivingLic.Text = sender.Text
                    ThisApplication.MainForm.loUsrNSDLDetails.ctxtNSDL1stDrivingLicence.Text = sender.Text
                End If
        End Select
    End Sub

End Class
