' Validates the Aadhar number boxes for the first, second and third holders when each loses focus,
' and copies the first holder's number into the LD and CDSL detail controls depending on the
' account type. Option Compare Text makes the name and mode string comparisons below
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports TORVEDOR
Imports CCMService.Entity
Imports DevExpress.XtraSpellChecker.Forms

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Events"

    ''' <summary>
    ''' One handler serves all three boxes, and sender.Name picks the holder. Members of sender are
    ''' late-bound, so Text, EditValue and Focus are resolved at runtime.
    ''' </summary>
    Private Sub ctxtshkraadharno_Validated(sender As Object, e As EventArgs) Handles ctxtshkraadharno.Validated, ctxtthkraadharno.Validated, ctxtfhkraadharno.Validated
        Try
            ' An empty entry mode means no entry is in progress, so nothing is validated or
            ' copied.
            If moAccountForm.msEntryMode = "" Then
                Return
            End If
            ' A blank first-holder number copies that blank into the CDSL UID and locks it for
            ' account types 2, 3, 6 and 7.
            If sender.Text.Trim = "" Then
                If sender.Name = "ctxtfhkraadharno" Then
                    If moAccountForm.leAcType.EditValue = 2 Or moAccountForm.leAcType.EditValue = 3 Or moAccountForm.leAcType.EditValue = 6 Or moAccountForm.leAcType.EditValue = 7 Then
                        moAccountForm.loUsrCDSLDetails.ctxtcdsluidnumber.Text = sender.Text
                        moAccountForm.loUsrCDSLDetails.ctxtcdsluidnumber.Enabled = False
                    End If
                End If
            End If
            ' Outside mail movement, a blank value ends validation here, so the later copy steps
            ' run for blank input only in mail movement.
            If objPrevious(16) <> "MailMovement" Then
                If sender.Text.Trim = "" Then Return
                ' InStr with text comparison finds "X" or "x" anywhere, which rejects masked
                ' input.
                Dim o As Integer = InStr(sender.Text, "X", CompareMethod.Text)
                If o > 0 Then
                    XtraMessageBox.Show("Masked Aadhar Number is not allowed.", "INFO")
                    sender.Focus()
                    Return
                End If
                ' Refocusing the box keeps the user on it until the value is corrected.
                If sender.Text.Trim.ToString().Length < 12 Then
                    Dim result1 As DialogResult = XtraMessageBox.Show("Aadhar Number must have 12 digits.", "Aadhar")
                    Dim focusResult As Object = sender.Focus()
                    Return
                End If
                If sender.Text.Trim.ToString().Length = 12 Then
                    ' Removes every copy of the first character. For "111111111111" nothing
                    ' remains, so a number made of one repeated digit is rejected.
                    If Replace(sender.EditValue, sender.EditValue.Substring(0, 1), "", 1, -1, CompareMethod.Text).Trim().Length = 0 Then
                        Dim result1 As DialogResult = XtraMessageBox.Show("Invalid Aadhar Number.", "Aadhar")
                        sender.Focus()
                        Return
                    End If
                End If
            End If
            If sender.Name = "ctxtfhkraadharno" Then
                ' Types 1, 3, 5 and 7 fill the LD unique ID, and types 2, 3, 6 and 7 fill the CDSL
                ' UID. Types 3 and 7 fill both.
                If moAccountForm.leAcType.EditValue = 1 Or moAccountForm.leAcType.EditValue = 3 Or moAccountForm.leAcType.EditValue = 5 Or moAccountForm.leAcType.EditValue = 7 Then
                    moAccountForm.loUsrLDDetails.ctxtlduniqueid.Text = sender.Text
                    moAccountForm.loUsrLDDetails.ctxtlduniqueid.Enabled = False
                End If
                If moAccountForm.leAcType.EditValue = 2 Or moAccountForm.leAcType.EditValue = 3 Or moAccountForm.leAcType.EditValue = 6 Or moAccountForm.leAcType.EditValue = 7 Then
                    moAccountForm.loUsrCDSLDetails.ctxtcdsluidnumber.Text = sender.Text
                    moAccountForm.loUsrCDSLDetails.ctxtcdsluidnumber.Enabled = False
                End If
            End If
            ' In CCM mode, each holder's masked value must match the masked number stored for that
            ' holder.
            If objPrevious(16) = "CCM" Then
                If sender.Name = "ctxtfhkraadharno" Then
                    If moPdefault.KraInfo.mcfhkramaskaadharnumber <> sender.Text And sender.EditValue.Contains("XXXX") Then
                        Dim result1 As DialogResult = XtraMessageBox.Show("Please Enter Your Own Aadhar Number.", "INFO")
                        Dim focusResult As Object = sender.Focus()
                        Return
                    End If
                ElseIf sender.Name = "ctxtshkraadharno" Then
                    If moPdefault.KraInfo.mcshkramaskaadharnumber <> sender.Text And sender.EditValue.Contains("XXXX") Then
                        Dim result1 As DialogResult = XtraMessageBox.Show("Please Enter Your Own Aadhar Number.", "INFO")
                        Dim focusResult As Object = sender.Focus()
                        Return
                    End If
                ElseIf sender.Name = "ctxtthkraadharno" Then
                    If moPdefault.KraInfo.mcthkramaskaadharnumber <> sender.Text And sender.EditValue.Contains("XXXX") Then
                        XtraMessageBox.Show("Please Enter Your Own Aadhar Number.", "INFO")
                        Dim focusResult As Object = sender.Focus()
                        Return
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception goes to PriorError instead of leaving the handler.
            PriorError(ex, Nothing)
        End Try
    End Sub
#End Region

End Class
