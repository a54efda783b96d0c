' Validates the account setup form's address and PAN fields as each one loses focus, but only
' while mstrCheck is non-empty. The address handlers demand the first address line whenever a
' later line holds text. The PAN handler checks for blank input, then exact length, then three
' patterns on fixed slices of the trimmed text. Exceptions go to HandleException with this form,
' and Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR

Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Switches validation on or off: while it is empty, every handler here returns before checking
    ''' anything.
    ''' </summary>
    Private mstrCheck As String

    ''' <summary>
    ''' This handler tests the second line, not the first line's own text: second-line text with a
    ''' blank first line gives a warning and sends focus back to the first line. e.Cancel is not
    ''' set, so leaving the field is not blocked.
    ''' </summary>
    Private Sub ctxtAddress1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtAddress1.Validating
        Try
            If mstrCheck = "" Then
                Exit Sub
            Else
                If ctxtAddress2.Text.ToString.Trim <> "" Then
                    If ctxtAddress1.Text.ToString.Trim = "" Then
                        XtraMessageBox.Show(LIVHL0911, "" & Me.Text, MessageBoxButtons.OK)
                        ctxtAddress1.Focus()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtAddress2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtAddress2.Validating
        Try
            If mstrCheck = "" Then
                Exit Sub
            Else
                If ctxtAddress2.Text.ToString.Trim <> "" Then
                    If ctxtAddress1.Text.ToString.Trim = "" Then
                        Dim room As DialogResult = XtraMessageBox.Show(LIVHL0911, "" & Me.Text, MessageBoxButtons.OK)
                        ctxtAddress1.Focus()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The third line follows the same rule: if it has text and the first line is blank, the
    ''' warning appears and focus goes back to the first line, without cancelling.
    ''' </summary>
    Private Sub ctxtAddress3_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtAddress3.Validating
        Try
            If mstrCheck = "" Then
                Exit Sub
            Else
                If ctxtAddress3.Text.ToString.Trim <> "" Then
                    If ctxtAddress1.Text.ToString.Trim = "" Then
                        Dim room As DialogResult = XtraMessageBox.Show(LIVHL0911, "" & Me.Text, MessageBoxButtons.OK)
                        Dim res1 As Boolean = ctxtAddress1.Focus()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtPAN_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtPAN.Validating
        Try
            Dim clsValidate As New clsValidate
            If mstrCheck = "" Then
                Exit Sub
            Else

                ' A blank PAN gets a warning and focus, but unlike the later checks it does not
                ' set e.Cancel.
                If ctxtPAN.Text.ToString.Trim = "" Then
                    Dim room1 As DialogResult = XtraMessageBox.Show("Please Enter PAN Card Number", "" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Dim res2 As Boolean = ctxtPAN.Focus()
                    Exit Sub
                End If

                Dim oWindowForChild As New clsValidate.CustomValidationRule
                Dim back As Boolean = False
                Dim strRulePAN1 As String = "[0-9]{4}"
                ' Rule for a single capital letter, used for the last letter.
                Dim strRulePAN2 As String = "[A-Z]{1}"
                If mstrCheck = "" Then
                    Exit Sub
                End If

                ' This is a late-bound Tag check. A blank Tag skips the format checks, while a Tag
                ' of "N", in any case, always continues.
                If sender.Tag <> "N" Then
                    If sender.Tag.ToString.Trim = "" Then Exit Sub
                End If
                ' The trimmed text must be exactly 10 characters long, which keeps the fixed
                ' Substring slices below in range. For example, "ABCDE1234F" splits into "ABCDE",
                ' "1234" and "F".
                If Len(sender.Text.Trim) < 10 Or Len(sender.Text.Trim) > 10 Then
                    XtraMessageBox.Show("Enter Proper 10 Digit PAN Card No", "" & Me.Text)
                    sender.Focus()
                    e.Cancel = True
                    Exit Sub
                End If
                ' Each Validate call tests one slice against a pattern. A False result shows its
                ' own message, cancels the leave and refocuses, so each slice is checked only
                ' after the earlier ones pass.
                back = oWindowForChild.Validate(CType(sender, Control), sender.Text.ToString.Trim.Substring(0, 5), "[A-Z]{5}", "Invalid PAN Card No.", False)
                If back = False Then
                    XtraMessageBox.Show("Invalid PAN No., First 5 Digit Should be in Alpha", "Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' Characters at indexes 5 to 8 must match the four-digit rule.
                back = oWindowForChild.Validate(CType(sender, Control), sender.Text.ToString.Trim.Substring(5, 4), strRulePAN1, "Invalid PAN Card No.", False)
                If back = False Then
                    XtraMessageBox.Show("Invalid PAN No., 6th,7th,8th,9th Digits Should be in Numeric", "Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' Index 9, the last character, must match the single capital-letter rule.
                back = oWindowForChild.Validate(CType(sender, Control), sender.Text.ToString.Trim.Substring(9, 1), strRulePAN2, "Invalid PAN Card No.", False)
                If back = False Then
                    XtraMessageBox.Show("Invalid PAN No., Last Digit Should be in Alpha", "Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

End Class
