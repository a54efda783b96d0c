Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel

Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Setting e.Cancel keeps focus in the field; each rejection path below shows a message and
    ''' exits, so only the first failing rule is reported.
    ''' </summary>
    Private Sub ctxtGencorreline2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorreline2.Validating
        Try

            If frmcustomerprofile.gstrTransMode = "" Then Exit Sub
            Dim lsChar As String = ""

            ' The character-content checks run only for this parameter value; otherwise the line
            ' goes straight to the copying steps.
            If gParameters(16) = "00" Then
                If sender.EditValue.Trim = "" Then Exit Sub
                If Not sender.EditValue.Trim.ToString.Length > 7 Then
                    If sender.EditValue.Trim = " " Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Address Line 1  for Correspondance with CDSL is Invalid, Cd Holder line1 and line2 should have at least 4 characters.", "CDSL Address Validation")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                End If
                If sender.EditValue.Trim.ToString.Substring(0, 1) = " " Or sender.EditValue.Trim.ToString.Substring(0, 1) = "," Then
                    Dim lnResponse As DialogResult
                    lnResponse = DevExpress.XtraEditors.XtraMessageBox.Show("Address Line 1  for Correspondance with CDSL is Invalid, Cd Holder line1 and line2 should have at least 4 characters.", "CDSL Address Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' Counts characters other than spaces and commas that satisfy the range test. A
                ' value with fewer than 8 such characters, e.g. "AB, CD", can never reach 8 and is
                ' rejected at the count check.
                Dim lnAlphaCount As Integer = 0
                Dim lnI As Integer

                For lnI = 0 To sender.EditValue.Trim.ToString.Length - 1
                    ' Stops scanning once 8 have been counted, since the result only depends on
                    ' reaching that threshold.
                    If lnAlphaCount >= 8 Then Exit For
                    lsChar = sender.EditValue.Trim.ToString.Substring(lnI, 1)
                    If lsChar <> " " And lsChar <> "," Then
                        If lsChar < "0" Or lsChar > "9" Or lsChar >= ":" Or lsChar <= "=" Then
                            lnAlphaCount += 1
                        End If
                    End If
                Next lnI
                If lnAlphaCount < 8 Then
                    Dim lnResponse As DialogResult
                    lnResponse = DevExpress.XtraEditors.XtraMessageBox.Show("Address Line 1  for Correspondance with CDSL is Invalid, Cd Holder line1 and line2 should have at least 4 characters.", "CDSL Address Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If
            If gParameters(16) = "00" Then
                If ctxtGencorreline1.Text.Trim.ToUpper = ctxtGencorreline2.Text.Trim.ToUpper Then
                    Dim lnResponse As DialogResult
                    lnResponse = DevExpress.XtraEditors.XtraMessageBox.Show("Address Line2 for Correspondance with CDSL is Invalid, it cannot be the same as Address Line 1, Cd Holder line1 and line2 should have at least 4 characters.", "CDSL Address Validation")
                    ctxtGencorreline2.Text = ""
                    Dim lnId = ctxtGencorreline2.Focus()
                    Exit Sub
                End If
                ' Commas are stripped first, so "12,34" is treated as numeric; focus is moved back
                ' without cancelling the event.
                If IsNumeric(sender.Text.ToString.Trim.Replace(",", "")) Then
                    Dim lnResponse As DialogResult
                    lnResponse = DevExpress.XtraEditors.XtraMessageBox.Show("Address Line 2 should not be a Number, there should at least be 4 character text.", "CDSL Address Validation")
                    sender.Focus()
                    Exit Sub
                End If
            End If
            If frmcustomerprofile.gstrTransMode = "SA" Then
                If frmcustomerprofile.lnAccounttype = 2 Or frmcustomerprofile.lnAccounttype = 3 Or frmcustomerprofile.lnAccounttype = 6 Or frmcustomerprofile.lnAccounttype = 7 Then
                    frmcustomerprofile.loUsrCDSLDetails.ctxtcdslcorraddress2.Text = ctxtGencorreline2.Text.ToString.Trim
                End If
            End If

            If frmcustomerprofile.lnAccounttype = 4 Or frmcustomerprofile.lnAccounttype = 5 Or frmcustomerprofile.lnAccounttype = 6 Or frmcustomerprofile.lnAccounttype = 7 Then
                frmcustomerprofile.loUsrNSDLDetails.ctxtnsdladdress2.Text = ctxtGenpermline2.Text
            End If
        Catch ex As Exception
            ' Any exception is logged, and the event is then not cancelled.
            mlogerror(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A new search form is built on every key press and disposed in Finally, whether or not it was
    ''' shown.
    ''' </summary>
    Private Sub ctxtGencorrepin_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtGencorrepin.KeyDown
        Dim frmCommonSearch As New frmCommonSearch
        Try
            If frmcustomerprofile.gstrTransMode = "" Then Exit Sub

            If gParameters(16) = "00" Then
                ' F2 lookup is offered only when the trimmed state is not TAMILNADU.
                If (UCase(Trim(leGencorrestate.EditValue.ToString)) <> "TAMILNADU") Then
                    Select Case e.KeyCode
                        Case Keys.F2
                            ' The search form reads these globals to filter pin codes by state and
                            ' city; gstrCallFrom is cleared once the dialog closes.
                            gstrCallFrom = "PIN CODE"
                            strAColumnName = UCase(leGencorrestate.Text)
                            strBColumnName = UCase(ctxtGencorrecity.Text)
                            frmCommonSearch.ShowDialog(Me)
                            gstrCallFrom = ""
                            If frmCommonSearch.pcSearchRetString <> "" Then
                                ' The search result is pipe-delimited, with the pin in the first
                                ' field, e.g. "600001|X" yields "600001".
                                Dim argpcSchSplit() = Split(frmCommonSearch.pcSearchRetString, "|", , CompareMethod.Text)
                                Me.ctxtGencorrepin.Text = (argpcSchSplit(0)).ToString
                            End If
                    End Select
                End If
            Else
                Select Case e.KeyCode
                    Case Keys.F2
                        gstrCallFrom = "PIN CODE FOR INSTITUTION CLIENT"
                        frmCommonSearch.ShowDialog(Me)
                        If frmCommonSearch.pcSearchRetString <> "" Then
                            Dim argpcSchSplit() = Split(frmCommonSearch.pcSearchRetString, "|", , CompareMethod.Text)
                            Me.ctxtGencorrepin.Text = (argpcSchSplit(0)).ToString.Trim
                        End If
                    ' Spaces cannot be typed into the pin in this branch.
                    Case Keys.Space
                        e.SuppressKeyPress = True
                End Select
            End If

        Catch ex As Exception
            mlogerror(ex, Nothing)
        Finally
            frmCommonSearch.Dispose()
        End Try
    End Sub

    Private Sub leGencorrestate_Validated(sender As Object, e As System.EventArgs) Handles leGencorrestate.Validated
        Try
            If frmcustomerprofile.gstrTransMode = "" Then Exit Sub

            If frmcustomerprofile.gstrTransMode = "SA" Then
                ' In "SA" mode, a blank state with an empty city fills the city with "INDIA".
                If ctxtGencorrecity.Text = "" Then
                    If RTrim(leGencorrestate.Text) = "" Then
                        ctxtGencorrecity.Text = "INDIA"
                    End If
                End If
            End If

            Dim gstrSchCorstate As String
            gstrSchCorstate = Trim(leGencorrestate.Text)
            ' The KRA state lookups are loaded only when they have no DataSource yet, so that
            ' setkrastate below has lists to select from.
            If frmcustomerprofile.loUsrKRADetails.lefhkracorraddressstate.Properties.DataSource Is Nothing Then
                frmcustomerprofile.loUsrKRADetails.selectcorraddressstate(sender, e)
            End If
            If frmcustomerprofile.loUsrKRADetails.lefhkrapfrstate.Properties.DataSource Is Nothing Then
                frmcustomerprofile.loUsrKRADetails.selectpfraddressstate(sender, e)
            End If
            ' KRA correspondence and permanent states are synced only for non-institution clients.
            If chkInstitutionClient.Checked = False Then
                frmcustomerprofile.setkrastate("CORR")
                frmcustomerprofile.setkrastate("PERM")
            End If
            ' Only TAMILNADU enables the KRA "other state" box; for any other state it is cleared
            ' and disabled.
            If RTrim(leGencorrestate.Text) = "TAMILNADU" Then
                frmcustomerprofile.loUsrKRADetails.ctxtfhkracorrstateother.Enabled = (True)
            Else
                frmcustomerprofile.loUsrKRADetails.ctxtfhkracorrstateother.Text = ""
                frmcustomerprofile.loUsrKRADetails.ctxtfhkracorrstateother.Enabled = (False)
            End If
        Catch ex As Exception
            mlogerror(ex, Nothing)
        End Try
    End Sub


End Class
