' Runs after any of four editors is validated. When the sender shows "Pan", it resets the
' reference id's tag and maximum length. When the sender shows "Aadhaar", it rejects reference ids
' that contain a word, are too short, or repeat one character. Option Compare Text makes every "="
' string test here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub DoValidateRefid(sender As Object, e As EventArgs) Handles ctxtfhkraPFRrefid.Validated, lefhkrapfrstate.Validated, lefhkraPFRAddproof.Validated, ddpfhkrapfrproofdt.Validated
        Try
            ' Nothing is checked while the current screen's column value is empty.
            If CCMBaseScreen.CurrentScreen.ColumnValue = "" Then
                Return
            End If
            'Proof value Pan =02: Length =12 
            If sender.Text = "Pan" Then
                ' The limit is 12 only when the trimmed proof text is "02"; any other proof gives
                ' 100.
                If lefhkraPFRAddproof.Text.ToString.Trim = "02" Then
                    ctxtfhkraPFRrefid.Properties.Tag = "{0}"
                    ctxtfhkraPFRrefid.Properties.MaxLength = 12
                Else
                    ctxtfhkraPFRrefid.Properties.Tag = "{0}"
                    ctxtfhkraPFRrefid.Properties.MaxLength = 100
                End If
            ElseIf sender.Text = "Aadhaar" Then
                If lefhkraPFRAddproof.Text.ToString.Trim = "02" Then
                    ' InStr returns a 1-based position, or 0 when the word is absent.
                    Dim index As Integer = InStr(ctxtfhkraPFRrefid.Text, "Aadhar", CompareMethod.Text)
                    If index > 0 Then
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Only Aadhar Number", "BRIMELIN")
                        sender.focus()
                        Exit Sub
                    End If
                    ' For the three names listed, the minimum length of 12 is skipped.
                    If GL_USERINFO(16) <> "ZALVENOR" And GL_USERINFO(16) <> "USER2" And GL_USERINFO(16) <> "USER3" Then
                        If ctxtfhkraPFRrefid.Text.ToString.Length < 12 Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Valid Aadhar Number.", "BRIMELIN")
                            sender.focus()
                            Exit Sub
                        End If
                    End If
                    If GL_USERINFO(16) = "SYSADM" Then
                        ' OrElse guards Substring on empty text. Removing every copy of the first
                        ' character leaves nothing for input such as "111111111111", so that input
                        ' is rejected.
                        If ctxtfhkraPFRrefid.Text.Length = 0 OrElse Replace(ctxtfhkraPFRrefid.Text, ctxtfhkraPFRrefid.Text.Substring(0, 1), "").Trim.Length = 0 Then
                            Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Valid Aadhar Number", "BRIMELIN")
                            ctxtfhkraPFRrefid.Focus()
                            Exit Sub
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            ' Any exception is logged and not rethrown.
            CCMBaseScreen.BRIMELIN_LogError(ex, Nothing)
        End Try

    End Sub
End Class
