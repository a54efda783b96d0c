' Validates the first correspondence address line when its editor is about to lose focus. It
' applies letter-count rules chosen by the value of gVarParameters(16), copies the line to the
' CDSL details control for one client code and set of account types, and then rejects a line that
' repeats the applicant's name. Each rejection shows a message and refocuses the editor, and most
' also set e.Cancel so focus cannot leave. Option Compare Text makes the string range and equality
' tests here case-insensitive.
Option Compare Text

Partial Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtGencorreline1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorreline1.Validating
        Try
            Dim Lvartemp As String = ""
            Dim fullname As String = ""
            If (gVarParameters(16) = "2" Or gVarParameters(16) = "1383428" Or gVarParameters(16) = "1186813") Then
                ' A blank line ends validation at this point, so the duplicate-line, copy and name
                ' checks below are skipped too.
                If sender.text.Trim = "" Then

                    Exit Sub
                ElseIf sender.text.Trim.ToString.Length > 5 Then
                ElseIf sender.text.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Correspondence Address is invalid.", "CDSL")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

                If sender.text.Trim.ToString.Substring(0, 1) = "" Or sender.text.Trim.ToString.Substring(0, 1) = " " Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Correspondence Address is invalid.", "CDSL")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

                Dim liwithnum As Integer = 0
                ' Counts A to Z letters in either case and stops scanning once five are found. For
                ' example, "12 B St" gives only three letters (B, S, t), so it is rejected.
                For llctr As Integer = 0 To sender.text.Trim.ToString.Length - 1
                    If liwithnum >= 5 Then
                        Exit For
                    Else
                        Lvartemp = sender.text.Trim.ToString.Substring(llctr, 1)
                    End If

                    If Lvartemp <> "" And Lvartemp <> " " Then
                        If (Lvartemp >= "a" And Lvartemp <= "z") _
                        Or (Lvartemp >= "A" And Lvartemp <= "Z") Then
                            liwithnum = liwithnum + 1
                        End If
                    End If
                Next
                If liwithnum < 5 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Correspondence Address is invalid.", "CDSL")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

                ' Spaces are removed first, so a line made only of digit groups, such as "12 34",
                ' is judged as one number.
                If IsNumeric(sender.Text.ToString.Trim.Replace(" ", "")) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Correspondence Address is invalid.", "CDSL")
                    e.Cancel = True
                    sender.Focus()

                    Exit Sub
                End If
            End If


            If gVarParameters(16) = "1186813" Then
                If ctxtGencorreline1.Text.Trim.ToUpper = ctxtGencorreline2.Text.Trim.ToUpper Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Correspondence address 1 and address 2 are the same.", "CDSL")
                    ctxtGencorreline1.Text = ""
                    ctxtGencorreline1.Focus()

                    Exit Sub
                End If
            End If


            ' Uses the same pattern as the first rule but needs eight letters and shows a
            ' Permanent Address 1 message. For "Flat 2, Main Rd", the letters F, l, a, t, M, a, i,
            ' n reach eight and the loop exits.
            If gVarParameters(16) = "1385718" Then
                If sender.text.Trim = "" Then

                    Exit Sub
                ElseIf sender.text.Trim.ToString.Length > 7 Then
                ElseIf sender.text.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Permanent Address 1 is invalid.", "CDSL")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

                If sender.text.Trim.ToString.Substring(0, 1) = "" Or sender.text.Trim.ToString.Substring(0, 1) = " " Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Permanent Address 1 is invalid.", "CDSL")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

                Dim liwithnum As Integer = 0
                For llctr As Integer = 0 To sender.text.Trim.ToString.Length - 1
                    If liwithnum >= 8 Then
                        Exit For
                    Else
                        Lvartemp = sender.text.Trim.ToString.Substring(llctr, 1)
                    End If

                    If Lvartemp <> "" And Lvartemp <> " " Then
                        If (Lvartemp >= "a" And Lvartemp <= "z") _
                        Or (Lvartemp >= "A" And Lvartemp <= "Z") Then
                            liwithnum = liwithnum + 1
                        End If
                    End If
                Next
                If liwithnum < 8 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Permanent Address 1 is invalid.", "CDSL")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

            End If

            ' The copy happens before the name check, so the CDSL field receives the line even
            ' when that check then rejects it.
            If gVarLoanPrograms.lnCdslClientCode = "13156002" Then
                If gVarLoanPrograms.lnAccounttype = 2 Or gVarLoanPrograms.lnAccounttype = 3 Or gVarLoanPrograms.lnAccounttype = 6 Or gVarLoanPrograms.lnAccounttype = 7 Then
                    gVarLoanPrograms.loUsrCDSLDetails.ctxtcdslcorraddress1.Text = ctxtGencorreline1.Text.ToString.Trim
                End If
            End If


            ' Builds the full name from the nonblank parts, joined by single spaces. It is only
            ' used when a first name exists.
            If ctxtGenfirstname.Text <> "" Then
                fullname = ctxtGenfirstname.Text
            End If
            If ctxtGenmiddlename.Text <> "" Then
                fullname = fullname & " " & ctxtGenmiddlename.Text
            End If
            If ctxtGenlastname.Text <> "" Then
                fullname = fullname & " " & ctxtGenlastname.Text
            End If

            If ctxtGenfirstname.Text <> "" Then
                ' Contains is case-sensitive, while the equality test follows the text comparison
                ' mode. With first name "Jo" and last name "Lee", the line "Jo Lee Villa" is
                ' rejected. e.Cancel is not set here, so focus may still move away.
                If (ctxtGencorreline1.Text.Contains(fullname) Or ctxtGencorreline1.Text = ctxtGenfirstname.Text) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Correspondence Address is invalid.", "CDSL")
                    ctxtGencorreline1.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Any exception is reported and the event is left uncancelled, so the editor keeps its
            ' text and focus can move on.
            ShowError(ex, Nothing)
        End Try
    End Sub

End Class
