' Checks the address text boxes of the address-details control as each one loses focus, and shows
' an XtraMessageBox titled with MessageCaption when an entry is rejected. The first permanent line
' gets the strictest checks: no leading zero or space, and at least five letters. A failure there
' cancels the focus change. The second lines of both addresses must differ from their first lines,
' and lines two and three must not be purely numeric. Option Compare Text makes every string
' comparison here case-insensitive, including the letter-range tests, and errors inside the Try
' blocks go to LogError.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports CCMService.Entity
Imports TORVEDOR.Dll
Imports TORVEDOR.Factories
Imports TORVEDOR.DAO.DAOFactory
Imports CCMService.Common.Utility
Imports CCMService.Authentication
Imports CCMService.Entity.Entity
Partial Public Class usrAddressDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtCorrAddress2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtCorrAddress2.Validating
        Try
            ' Two blank boxes also count as equal, so this message appears when neither line has
            ' been typed. A match clears line two but leaves e.Cancel unset and relies on Focus to
            ' send the user back.
            If ctxtCorrAddress1.Text.Trim().ToUpper() = ctxtCorrAddress2.Text.Trim().ToUpper() Then
                Select Case 1
                    Case 1
                        XtraMessageBox.Show("Address should not be SAME", MessageCaption)
                        ctxtCorrAddress2.Text = ""
                        ctxtCorrAddress2.Focus()
                        Exit Sub
                End Select
            Else

            End If
            ' Spaces are removed before IsNumeric, so "12 34" becomes "1234" and is rejected. The
            ' text is kept, and focus is requested without cancelling.
            If IsNumeric(sender.text.ToString.Trim().Replace(" ", "")) = True Then
                Dim result As DialogResult = XtraMessageBox.Show("Address should not be NUMERIC Value", MessageCaption)
                sender.Focus()
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub


    Private Sub ctxtPerAddress1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtPerAddress1.Validating
        Try
            Dim strMessage As String = ""
            Dim chk_AddressString As Integer = 0
            Dim LoopCntr As Integer

            ' An empty line skips every check, which also guarantees that the Substring(0, 1)
            ' calls below have a character to read.
            If sender.text = "" Then
                Exit Sub
            Else
                If sender.text.ToString.Length <= 5 Then
                    If sender.text = "0" Then
                        XtraMessageBox.Show("Address should not 0 (zero) ahead", MessageCaption)
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If

                End If
            End If

            ' Whitespace-only text such as "   " fails here because its first character is a
            ' space, even though it is not empty.
            If sender.text.ToString.Substring(0, 1) = "0" Or sender.text.ToString.Substring(0, 1) = " " Then
                Dim result As DialogResult = XtraMessageBox.Show("Address should not 0 (zero) ahead", MessageCaption)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If
            ' Each letter adds one to the count. Counting stops at five, so "12-345" counts 0 and
            ' is rejected.
            For LoopCntr = 0 To sender.text.ToString.Length - 1
                ' Once five letters are seen the loop ends early. For example, "Flat 12 Main"
                ' reaches five at the "M".
                If chk_AddressString >= 5 Then
                    Exit For
                End If
                strMessage = sender.text.ToString.Substring(LoopCntr, 1)
                If strMessage <> "0" And strMessage <> " " Then
                    If (strMessage >= "A" And strMessage <= "Z") Or (strMessage >= "a" And strMessage <= "z") Then
                        chk_AddressString = chk_AddressString + 1
                    Else
                    End If
                End If
            Next
            If chk_AddressString < 5 Then
                Dim result As DialogResult = XtraMessageBox.Show("Address should not 0 (zero) ahead", MessageCaption)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If


            If IsNumeric(sender.text.ToString.Trim().Replace(" ", "")) = True Then
                Dim result As DialogResult = XtraMessageBox.Show("Address should not 0 (zero) ahead", MessageCaption)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            ' This is reached only after the entry has passed the content checks. A match with
            ' line two clears line one and refocuses it without setting e.Cancel.
            If ctxtPerAddress1.Text.Trim().ToUpper() = ctxtPerAddress2.Text.Trim().ToUpper() Then
                Dim result As DialogResult = XtraMessageBox.Show("Address should not be SAME", MessageCaption)
                ctxtPerAddress1.Text = ""
                ctxtPerAddress1.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtPerAddress2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtPerAddress2.Validating
        Try

            ' Mirrors the correspondence check: a match, including two blank lines, clears line
            ' two and returns before the numeric test.
            If ctxtPerAddress1.Text.Trim().ToUpper() = ctxtPerAddress2.Text.Trim().ToUpper() Then
                Select Case 1
                    Case 1
                        XtraMessageBox.Show("Address should not be SAME", MessageCaption)
                        ctxtPerAddress2.Text = ""
                        ctxtPerAddress2.Focus()
                        Exit Sub

                End Select
            Else

            End If
            If IsNumeric(sender.text.ToString.Trim().Replace(" ", "")) = True Then
                Dim result As DialogResult = XtraMessageBox.Show("Address should not be NUMERIC Value", MessageCaption)
                sender.Focus()
            Else
            End If

        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the third lines of both addresses. There is no Try block here, so an exception
    ''' propagates to the caller instead of reaching LogError.
    ''' </summary>
    Private Sub ctxtCorrAddress3_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtCorrAddress3.Validating, ctxtPerAddress3.Validating
        If IsNumeric(sender.text.ToString.Trim().Replace(" ", "")) = True Then
            Dim result As DialogResult = XtraMessageBox.Show("Address should not be NUMERIC Value", MessageCaption)
            sender.Focus()
        Else

        End If
    End Sub


End Class
