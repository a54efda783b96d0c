Option Compare Text
Imports DevExpress.XtraEditors
Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Address Validations"


#Region "Address Validations"

    ''' <summary>
    ''' Any exception is logged through GlobalVariables.Writeerrors, and the validation is then left
    ''' uncancelled.
    ''' </summary>
    Private Sub ctxtGenpermline1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpermline1.Validating
        Try
            Dim strtradd As String = ""
            ' Without a customer id nothing is copied or checked.
            If PartyFromMaster.cid = "" Then Exit Sub

            ' While the "same as correspondence" box is unchecked, the CDSL permanent address
            ' follows this line.
            If PartyFromMaster.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = CheckState.Unchecked Then
                PartyFromMaster.loUsrCDSLDetails.ctxtcdslpermanentaddr1.Text = ctxtGenpermline1.Text
            End If
            ' Account types 4 through 7 also keep the NSDL address line in step.
            If PartyFromMaster.lnAccounttype = 4 Or
               PartyFromMaster.lnAccounttype = 5 Or
               PartyFromMaster.lnAccounttype = 6 Or
               PartyFromMaster.lnAccounttype = 7 Then
                PartyFromMaster.loUsrNSDLDetails.ctxtnsdladdress1.Text = ctxtGenpermline1.Text

            End If
            Dim ValueC As String = ""
            ' For owner and joint individuals, an empty line is accepted at once. That return also
            ' skips the joint duplicate check and the name check further down.
            If PartyDetails(16) = OWNIND Or PartyDetails(16) = JNTIND Then
                If sender.Text.Trim = "" Then
                    Return
                End If
                If sender.Text.Trim.ToString.Length <= 5 Then
                    If sender.Text.Trim = "0" Then
                        Dim result As DialogResult = XtraMessageBox.Show("Permanant Address Line-1 starting with Characters is not allowed", "Information")

                        e.Cancel = True
                        sender.focus()
                        Exit Sub
                    End If
                End If
                ' After Trim the first character cannot be a space, so this rejects lines
                ' beginning with "0". The line is non-empty here, so Substring(0, 1) cannot fail.
                If sender.Text.Trim.ToString.Substring(0, 1) = "0" Or sender.Text.Trim.ToString.Substring(0, 1) = " " Then
                    Dim result As DialogResult = XtraMessageBox.Show("Permanant Address Line-1 starting with Characters is not allowed", "Information")

                    e.Cancel = True
                    sender.focus()
                    Exit Sub
                End If
                ' k counts characters other than "0" and space that pass the range test, and the
                ' loop stops once k reaches five. Each character adds at most one, so "12 A", with
                ' three such characters, can never reach five and is rejected.
                Dim k As Integer = 0
                Dim i As Integer
                For i = 0 To sender.Text.Trim.ToString.Length - 1
                    If k >= 5 Then
                        Exit For
                    End If

                    ValueC = sender.Text.Trim.ToString.Substring(i, 1)
                    If ValueC <> "0" And ValueC <> " " Then
                        If ValueC < "A" Or ValueC > "Z" Or ValueC >= "&" Or ValueC <= "-" Then

                            k += 1
                        End If
                    End If

                Next
                If k < 5 Then
                    Dim result As DialogResult = XtraMessageBox.Show("Permanant Address Line-1 starting with Characters is not allowed", "Information")
                    e.Cancel = True
                    sender.focus()

                    Exit Sub
                Else
                    ' A line with enough counted characters is still rejected when it is all
                    ' digits once spaces are removed; for example "123 456" becomes "123456".
                    If IsNumeric(sender.Text.ToString.Trim.Replace(" ", "")) = True Then
                        Dim result As DialogResult = XtraMessageBox.Show("Permanant Address Line-1 starting with Characters is not allowed", "Information")
                        e.Cancel = True
                        sender.focus()
                        Exit Sub
                    End If
                End If
            End If
            If PartyDetails(16) = JNTIND Then
                If ctxtGenpermline1.Text.Trim.ToUpper = ctxtGenpermline2.Text.Trim.ToUpper Then
                    Dim result As DialogResult = XtraMessageBox.Show("Primary Address Line-1 and Primary Address line-2 Should not be Same", "Information")
                    ctxtGenpermline1.Text = ""
                    ctxtGenpermline1.Focus()
                    Exit Sub
                End If
            End If
            ' NRI individuals follow the same steps as above, with a threshold of eight counted
            ' characters instead of five.
            If PartyDetails(16) = NRIIND Then
                If sender.Text.Trim = "" Then
                    Return
                End If
                If sender.Text.Trim.ToString.Length <= 7 Then
                    If sender.Text.Trim = "0" Then
                        Dim result As DialogResult = XtraMessageBox.Show("Permanant Address Line-1 starting with Characters or Null is not allowed", "Information")

                        e.Cancel = True
                        sender.focus()
                        Exit Sub
                    End If
                End If
                If sender.Text.Trim.ToString.Substring(0, 1) = "0" Or sender.Text.Trim.ToString.Substring(0, 1) = " " Then
                    Dim result As DialogResult = XtraMessageBox.Show("Permanant Address Line-1 starting with Characters or Null is not allowed", "Information")
                    e.Cancel = True
                    sender.focus()
                    Exit Sub
                End If
                Dim k As Integer = 0
                Dim i As Integer
                For i = 0 To sender.Text.Trim.ToString.Length - 1
                    If k >= 8 Then
                        Exit For
                    End If
                    ValueC = sender.Text.Trim.ToString.Substring(i, 1)
                    If ValueC <> "0" And ValueC <> " " Then
                        If ValueC < "A" Or ValueC > "Z" Or ValueC >= "&" Or ValueC <= "-" Then
                            k += 1
                        End If
                    End If
                Next
                If k < 8 Then
                    Dim result As DialogResult = XtraMessageBox.Show("Permanant Address Line-1 starting with Characters or Null is not allowed", "Information")
                    e.Cancel = True
                    sender.focus()

                    Exit Sub
                End If
            End If
            ' strtradd joins the non-empty name parts with single spaces; first "X", an empty
            ' middle and last "Y" give "X Y". With an empty first name it would begin with a
            ' space, but the check below then does not run.
            If ctxtGenfirstname.Text <> "" Then
                strtradd = ctxtGenfirstname.Text
            End If
            If ctxtGenmiddlename.Text <> "" Then
                strtradd = strtradd & " " & ctxtGenmiddlename.Text
            End If
            If ctxtGenlastname.Text <> "" Then
                strtradd = strtradd & " " & ctxtGenlastname.Text
            End If
            If ctxtGenfirstname.Text <> "" Then
                ' Contains is an ordinal String method that ignores Option Compare Text, so the
                ' full-name match is case-sensitive while the equality with the first name is not.
                ' A match only warns and refocuses, without cancelling.
                If ctxtGenpermline1.Text.Contains(strtradd) = True Or ctxtGenpermline1.Text = ctxtGenfirstname.Text Then
                    Dim result As DialogResult = XtraMessageBox.Show("Pls fill the Existing Customer's Address for Party in Address Line 1 ", "Information")
                    ctxtGenpermline1.Focus()

                    Exit Sub
                End If
            End If

        Catch ex As Exception
            GlobalVariables.Writeerrors(ex, Nothing)
        End Try
    End Sub
#End Region
#End Region
End Class
