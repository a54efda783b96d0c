' Event handlers on the general-info user control validate the second correspondence address line,
' offer an F2 lookup for the correspondence PIN code, and react to a change of correspondence
' state. Each handler returns at once when gobjClientMaster.Uid is empty, and the checks that run
' are chosen by comparing gaParameters(16) with fixed codes. Once an address line passes, text is
' copied into the CDSL and NSDL detail controls reached through gobjClientMaster, and a state
' change updates the KRA detail controls. Option Compare Text makes the = and <> string
' comparisons below case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Every failed check returns before the copy steps at the end, so a rejected line is not
    ''' passed on to the CDSL or NSDL controls; setting e.Cancel keeps focus in the field.
    ''' </summary>
    Private Sub ctxtGencorreline2_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGencorreline2.Validating
        Try
            If gobjClientMaster.Uid = "" Then
                Exit Sub
            End If
            Dim InvalChar As String = String.Empty

            If gaParameters(16) = "1385718" Then
                ' A blank line passes this group of checks, and this early exit also ensures that
                ' Substring(0, 1) below always has a character to read.
                If sender.Text.Trim = "" Then
                    Exit Sub
                End If
                ' Among short inputs only the trimmed text "-" itself is rejected here; other
                ' short text falls through to the first-character and count checks.
                If sender.Text.Trim.ToString.Length <= 7 Then
                    If sender.Text.Trim = "-" Then
                        Dim response As DialogResult = XtraMessageBox.Show("Street Address should start with Alphabet[A-z].First character should not be special characters.", "KYC")
                        ' Cancel the Validation
                        e.Cancel = True
                        sender.Select()
                        Exit Sub
                    End If
                End If
                If sender.Text.Trim.ToString.Substring(0, 1) = "-" Or sender.Text.Trim.ToString.Substring(0, 1) = "/" Then
                    XtraMessageBox.Show("Street Address should start with Alphabet[A-z].First character should not be special characters.", "KYC")
                    ' Cancel the Validation
                    e.Cancel = True
                    sender.Select()
                    Exit Sub
                End If

                Dim ctrNumeric As Integer = 0

                ' Counts characters other than "-" and "/", and stops once 8 are found because more
                ' cannot change the result.
                For I = 0 To sender.Text.Trim.ToString().Length - 1
                    If Not ctrNumeric < 8 Then
                        Exit For
                    End If
                    InvalChar = sender.Text.Trim.ToString().Substring(I, 1)
                    If InvalChar <> "-" And InvalChar <> "/" Then
                        ctrNumeric += 1
                    End If
                Next
                ' Example: "12-A/B" has four characters that are neither "-" nor "/", so the count
                ' is 4 and the line is rejected; "Flat 12/B Road" reaches 8 at the "B" and passes.
                If ctrNumeric < 8 Then
                    Dim response As DialogResult = XtraMessageBox.Show("Street Address should start with Alphabet[A-z].First character should not be special characters.", "KYC")
                    ' Cancel the Validation
                    e.Cancel = True
                    sender.Select()
                    Exit Sub
                End If

            End If

            '***** Street Address Validation
            If gaParameters(16) = "1186813" Then
                ' Because both lines are trimmed and upper-cased, "MG Road " and "mg road" count
                ' as the same address. The line is cleared and focused without setting e.Cancel.
                If ctxtGencorreline1.Text.Trim.ToUpper = ctxtGencorreline2.Text.Trim.ToUpper Then
                    Dim response As DialogResult = XtraMessageBox.Show("Same address should not be updated on both address lines", "KYC")
                    ctxtGencorreline2.Text = ""
                    ctxtGencorreline2.Focus()
                    Exit Sub
                End If
                ' Spaces are removed before the numeric test, so "12 34" is treated as numeric.
                ' Validation is cancelled here, so focus stays on the line.
                If IsNumeric(sender.Text.ToString().Trim().Replace(" ", "")) Then
                    XtraMessageBox.Show("Street Address cannot be alphabet only.", "KYC")
                    e.Cancel = True
                    sender.Select()
                    Exit Sub
                End If
            End If

            ' The CDSL address copy happens only when Uid is "New" and scrSegmentIDOpt is 2, 3, 6
            ' or 7.
            If gobjClientMaster.Uid = "New" Then
                If scrSegmentIDOpt = 2 Or scrSegmentIDOpt = 3 Or scrSegmentIDOpt = 6 Or scrSegmentIDOpt = 7 Then
                    gobjClientMaster.loUsrCDSLDetails.ctxtcdslcorraddress2.Text = ctxtGencorreline2.Text.ToString.Trim
                End If
            End If

            ' When the account type value is 4, 5, 6 or 7, the NSDL second address line is set for
            ' any non-empty Uid.
            If gobjClientMaster.leAcType.EditValue = 4 Or gobjClientMaster.leAcType.EditValue = 5 Or gobjClientMaster.leAcType.EditValue = 6 Or gobjClientMaster.leAcType.EditValue = 7 Then
                gobjClientMaster.loUsrNSDLDetails.ctxtnsdladdress2.Text = ctxtGenpermline2.Text
            End If
        Catch ex As Exception
            ' Errors go to ExceptionHand instead of the caller, so the event finishes normally.
            ExceptionHand(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Search parameters reach frmCommonSearch through the global gcSearchType, gcSearchCriteria
    ''' and gcSearchKey fields. Under "1186813" the lookup is skipped when the state is "Other".
    ''' </summary>
    Private Sub ctxtGencorrepin_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtGencorrepin.KeyDown
        Dim objShow As frmCommonSearch = Nothing
        Try
            If gobjClientMaster.Uid = "" Then
                Exit Sub
            End If
            If gaParameters(16) = "1186813" Then
                ' Option Compare Text makes this test case-insensitive, so UCase does not change
                ' its outcome.
                If UCase(Trim(leGencorrestate.EditValue.ToString())) <> "Other" Then
                    If e.KeyCode = Keys.F2 Then
                        gcSearchType = "NSDL PINCode"
                        gcSearchCriteria = UCase(leGencorrestate.Text)
                        gcSearchKey = UCase(ctxtGencorrecity.Text)

                        objShow = New frmCommonSearch
                        Dim Result As DialogResult = objShow.ShowDialog(Me)
                        gcSearchType = ""
                        If objShow.pcSearchRetString <> "" Then
                            ' The dialog result holds fields joined by "@@", and only the first
                            ' becomes the PIN; for example, "A@@B" gives "A".
                            Dim ArrStr() As String = Split(objShow.pcSearchRetString, "@@", -1, CompareMethod.Text)
                            ctxtGencorrepin.Text = ArrStr(0).ToString()
                        End If
                    End If
                End If
            Else
                If e.KeyCode = Keys.F2 Then
                    gcSearchType = "KRA PIN Code State"
                    objShow = New frmCommonSearch
                    Dim result As DialogResult = objShow.ShowDialog(Me)
                    If objShow.pcSearchRetString <> "" Then
                        Dim ArrStr() As String = Split(objShow.pcSearchRetString, "@@", -1, CompareMethod.Text)
                        ctxtGencorrepin.Text = ArrStr(0).ToString.Trim
                    End If
                Else
                    ' Outside "1186813", Space keys are suppressed so spaces cannot be typed into
                    ' the PIN field.
                    If e.KeyCode = Keys.Space Then
                        e.SuppressKeyPress = True
                    End If
                End If
            End If
        Catch ex As Exception
            ExceptionHand(ex, Nothing)
        Finally
            ' Finally disposes the dialog on every path, including errors. The Nothing check
            ' covers paths where no dialog was created.
            If objShow IsNot Nothing Then
                objShow.Dispose()
            End If
        End Try
    End Sub

    Private Sub leGencorrestate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leGencorrestate.Validated
        Try
            If gobjClientMaster.Uid = "" Then
                Exit Sub
            End If
            ' For a new record with an empty city, "Unknown State" (trailing spaces ignored) sets
            ' the city to "Unknown City"; a city already entered is left as it is.
            If gobjClientMaster.Uid = "New" Then
                If ctxtGencorrecity.Text = "" Then
                    If RTrim(leGencorrestate.Text) = "Unknown State" Then
                        ctxtGencorrecity.Text = "Unknown City"
                    End If
                End If
            End If
            Dim CurrentState As String = Trim(leGencorrestate.Text)
            ' When a KRA state lookup has no DataSource yet, its EditValueChanged handler is
            ' called directly, so that handler runs before setkrastate sets the KRA states below.
            If gobjClientMaster.loUsrKRADetails.lefhkracorraddressstate.Properties.DataSource Is Nothing Then
                gobjClientMaster.loUsrKRADetails.lefhkracorraddressstate_EditValueChanged(sender, e)
            End If
            If gobjClientMaster.loUsrKRADetails.lefhkrapfrstate.Properties.DataSource Is Nothing Then
                gobjClientMaster.loUsrKRADetails.lefhkrapfrstate_EditValueChanged(sender, e)
            End If
            ' KRA states are set only when the institution-client box is unchecked.
            If Not chkInstitutionClient.Checked = True Then
                gobjClientMaster.setkrastate("ctxtfhkracorrstate")
                gobjClientMaster.setkrastate("ctxtfhkrapmstate")
            End If

            ' Choosing "Other" enables the KRA free-text state field. Any other state clears and
            ' disables it, so no old text stays behind.
            If RTrim(leGencorrestate.Text) = "Other" Then
                gobjClientMaster.loUsrKRADetails.ctxtfhkracorrstateother.Enabled = True
            Else
                gobjClientMaster.loUsrKRADetails.ctxtfhkracorrstateother.Text = ""
                gobjClientMaster.loUsrKRADetails.ctxtfhkracorrstateother.Enabled = False
            End If
        Catch ex As Exception
            ExceptionHand(ex, Nothing)
        End Try
    End Sub

End Class
