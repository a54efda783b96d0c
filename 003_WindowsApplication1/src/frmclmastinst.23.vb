' Validates the two nominee telephone fields and offers an F2 pin lookup for the correspondence
' pin box on this form. All three handlers do nothing until dpressopenabuate holds a value, and
' then branch on gaLoginInfo(16). The validators either block leaving the field with e.Cancel or
' only show a message and move focus back. The pin lookup passes its inputs to frmCommonSearch
' through shared pcSearch variables and reads the result back from the dialog. Option Compare Text
' makes the string comparisons below case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors


Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Acts as a gate for every handler here: while it is Nothing or empty (VB treats both as equal
    ''' to ""), the handlers return at once.
    ''' </summary>
    Dim dpressopenabuate As String

    Private Sub ctxtGencorreline2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorreline2.Validating
        Try
            ' A blank field is accepted without checks.
            If dpressopenabuate = "" Then
                Exit Sub
            End If
            Dim ls_chklen As String
            ls_chklen = ""
            If gaLoginInfo(16) = "117" Then
                If sender.EditValue.Trim = "" Then
                    Exit Sub
                Else
                    ' Values of up to 7 characters are only caught here when they are exactly "-".
                    ' Other short values fall through to the count below.
                    If Not (sender.EditValue.Trim.ToString.Length > 7) Then
                        If sender.EditValue.Trim = "-" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Phone number,Check the Same", "ZENSATRO")
                            e.Cancel = True
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                    ' The earlier blank check guarantees at least one character, so Substring(0,
                    ' 1) cannot fail here.
                    If sender.EditValue.Trim.ToString.Substring(0, 1) = "-" Or sender.EditValue.Trim.ToString.Substring(0, 1) = "+" Then
                        Dim ans As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Phone number,Check the Same", "ZENSATRO")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                    Dim num As Integer = 0
                    ' Counts characters that are not "-", "+" or a letter, stopping once 8 are
                    ' found. For example, "12-34-567" gives 7 and is rejected, while "98765432"
                    ' gives 8 and passes.
                    For i As Integer = 0 To sender.EditValue.Trim.ToString.Length - 1
                        If num >= 8 Then
                            Exit For
                        End If
                        ls_chklen = sender.EditValue.Trim.ToString.Substring(i, 1)
                        If ls_chklen <> "-" And ls_chklen <> "+" Then
                            ' Because of Option Compare Text, a lowercase letter is also excluded
                            ' by the range test.
                            If (ls_chklen < "A" Or ls_chklen > "Z") And (ls_chklen < "a" Or ls_chklen > "z") Then
                                num = num + 1
                            End If
                        End If
                    Next
                    If num < 8 Then
                        Dim ans As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Phone number,Check the Same", "ZENSATRO")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                End If
            End If
            If gaLoginInfo(16) = "431" Then
                ' The two lines are compared without regard to case. On a match the second line is
                ' cleared, and leaving the field is not cancelled.
                If ctxtGencorreline1.Text.Trim.ToUpper = ctxtGencorreline2.Text.Trim.ToUpper Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Employee Name And Nominee Name cann't be same", "ZENSATRO")
                    ctxtGencorreline2.Text = ""
                    ctxtGencorreline2.Focus()
                    Exit Sub
                End If
                ' After removing "+", a value that IsNumeric accepts triggers the message.
                ' e.Cancel is not set, so the field can still be left.
                If IsNumeric(sender.Text.ToString.Trim.Replace("+", "")) = True Then
                    Dim ans As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Nominee Telephone no.", "ZENSATRO")
                    sender.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            SetError(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Mirrors ctxtGencorreline2_Validating with its own messages. It has no Try block, so any
    ''' exception propagates to the caller.
    ''' </summary>
    Private Sub ctxtGencorreline3_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorreline3.Validating


        If dpressopenabuate = "" Then
            Exit Sub
        End If

        Dim ls_chklen As String
        ls_chklen = ""

        ' Same digit-count rule as for the second line: at least 8 characters that are not "-",
        ' "+" or a letter.
        If gaLoginInfo(16) = "117" Then
            If sender.EditValue.Trim = "" Then
                Exit Sub
            Else
                If Not (sender.EditValue.Trim.ToString.Length > 7) Then
                    If sender.EditValue.Trim = "-" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Wrong Phone Number", "ZENSATRO")
                        e.Cancel = True
                        Call sender.Focus()
                        Exit Sub
                    End If
                End If
                If sender.EditValue.Trim.ToString.Substring(0, 1) = "-" Or sender.EditValue.Trim.ToString.Substring(0, 1) = "+" Then
                    Dim ans As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Wrong Phone Number", "ZENSATRO")
                    e.Cancel = True
                    Call sender.Focus()
                    Exit Sub
                End If
                Dim num As Integer = 0
                For i As Integer = 0 To sender.EditValue.Trim.ToString.Length - 1
                    If num >= 8 Then
                        Exit For
                    End If
                    ls_chklen = sender.EditValue.Trim.ToString.Substring(i, 1)
                    If ls_chklen <> "-" And ls_chklen <> "+" Then
                        If (ls_chklen < "A" Or ls_chklen > "Z") And (ls_chklen < "a" Or ls_chklen > "z") Then
                            num = num + 1
                        End If
                    End If
                Next
                If num < 8 Then
                    Dim ans As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Wrong Phone Number", "ZENSATRO")
                    e.Cancel = True
                    Call sender.Focus()
                    Exit Sub
                End If
            End If
        End If

        If gaLoginInfo(16) = "431" Then
            If IsNumeric(sender.Text.ToString.Trim.Replace("+", "")) = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Nominee  mobile no.", "ZENSATRO")
                Call sender.Focus()
                Exit Sub
            End If
        End If

        ' Only for these odd strcrunit values, the third line is compared with the second. If the
        ' second line is blank, the check is skipped. A duplicate clears the third line without
        ' cancelling.
        If strcrunit = 1 Or strcrunit = 3 Or strcrunit = 5 Or strcrunit = 7 Then
            If ctxtGencorreline2.Text.Trim() <> "" Then
                If ctxtGencorreline2.Text.Trim() = ctxtGencorreline3.Text.Trim() Then
                    Dim ans As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Cannot Proceed same Telephone no provided Nominee 1 and Nominee 2  ", "Chk Data Source")
                    ctxtGencorreline3.Text = ""
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
            Exit Sub
        End If

    End Sub

    Private Sub ctxtGencorrepin_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtGencorrepin.KeyDown
        ' The search form is created on every key press and disposed in Finally, even when F2 is
        ' not pressed.
        Dim obj As New frmCommonSearch
        Try
            If dpressopenabuate = "" Then
                Exit Sub
            End If
            If gaLoginInfo(16) = "431" Then
                ' If EditValue is Nothing, ToString throws, and the exception is handled by
                ' SetError.
                If UCase(Trim(leGencorrestate.EditValue.ToString)) <> "WB" Then
                    If e.KeyCode = Keys.F2 Then
                        ' These shared variables carry the search type, state and city into
                        ' frmCommonSearch, so they must be set before ShowDialog.
                        pcSearchTyp = "CorrespondentePin"
                        pcSearchTxt = UCase(leGencorrestate.Text)
                        pcSearchCityTxt = UCase(ctxtGencorrecity.Text)
                        Dim Ans As DialogResult = obj.ShowDialog(Me)
                        ' The search type is reset after the dialog in this branch only. The
                        ' "PAddPin" branch leaves its value set.
                        pcSearchTyp = ""

                        If obj.pcSearchRetString <> "" Then
                            ' The result is "#"-separated, and only the first part is used as the
                            ' pin.
                            Dim tmp = Split(obj.pcSearchRetString, "#")
                            ctxtGencorrepin.Text = tmp(0).ToString
                        End If
                    End If
                End If
            Else
                If e.KeyCode = Keys.F2 Then
                    pcSearchTyp = "PAddPin"
                    Dim Ans As DialogResult = obj.ShowDialog(Me)
                    If obj.pcSearchRetString <> "" Then
                        Dim tmp = Split(obj.pcSearchRetString, "#")
                        ctxtGencorrepin.Text = tmp(0).ToString.Trim
                    End If
                ElseIf e.KeyCode = Keys.Space Then
                    ' Spaces are blocked in the pin box only outside the "431" branch.
                    e.SuppressKeyPress = True
                End If
            End If
        Catch ex As Exception
            SetError(ex, Nothing)
        Finally
            obj.Dispose()
        End Try
    End Sub

End Class
