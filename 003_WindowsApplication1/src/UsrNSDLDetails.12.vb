' Validation and change handlers for the NSDL detail fields on this user control. Option Compare
' Text makes every string comparison here case-insensitive, including the Select Case on control
' names. Several handlers read the parent form loFrmClientMaster: its clientid gates the checkbox
' and email handlers, and its ValidDOB does the date checks. Email fields keep their entered text
' in the Tag control's Text and show a database-function result in EditValue instead. Every
' handler logs exceptions through logError instead of rethrowing them.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR

Imports TORVEDOR.LDcommonFunctions

Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "NSDL Validation & Events"

    Private Sub ctxtnsdlshpin_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlshpin.Validating, ctxtnsdlthpin.Validating, ctxtnsdlnomineepin.Validating, ctxtnsdlnmguardianpin.Validating
        Try
            ' The PIN length check runs only when cffield(16) equals this looked-up parameter, and
            ' an empty box is always accepted.
            If cffield(16) = TORVEDOR.common.getparam(970840) Then
                If sender.text.Trim = "" Then Exit Sub
                Dim spanid As String = ""
                ' Picks the label for the error message from the sending control's name. If no
                ' case matches, spanid stays empty and the message ends without a label.
                Select Case sender.name
                    Case "ctxtnsdlshpin"
                        spanid = "spnnsdlshpan"
                    Case "ctxtnsdlthpin"
                        spanid = "spnnsdlthpan"
                    Case "ctxtnsdlnomineepin"
                        spanid = "spnnsdlnomineepan"
                    Case "ctxtnsdlnmguardianpin"
                        spanid = "spnnsdlguardianpan"
                    Case TORVEDOR.common.getparam(1423616)
                        spanid = TORVEDOR.common.getparam(1711734)
                    Case TORVEDOR.common.getparam(1711771)
                        spanid = TORVEDOR.common.getparam(1711798)
                    Case TORVEDOR.common.getparam(1424009)
                        spanid = TORVEDOR.common.getparam(1711833)
                    Case TORVEDOR.common.getparam(1424572)
                        spanid = TORVEDOR.common.getparam(1711872)
                End Select
                ' Length is counted after trimming, so " 12345 " counts as 5 characters and is
                ' rejected. The text is then cleared, but e.Cancel is not set, so focus still
                ' moves on.
                If sender.text.Trim.ToString.Length <> 6 Then
                    Dim msg As DialogResult = XtraMessageBox.Show("Please enter 6 Character " + spanid, "Message")
                    sender.ResetText()
                    Exit Sub
                End If
            End If
        Catch ex As Exception

            logError(ex)
        End Try
    End Sub

    Private Sub ddpnsdl2ndminornomdob_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ddpnsdl2ndminornomdob.Validating, ddpnsdl3rdminornomdob.Validating
        ' An empty date is skipped before the Try block, so the parent form's ValidDOB only ever
        ' receives a value.
        If sender.text.Trim = "" Then Exit Sub
        Try
            ' The parent form receives the control name along with the value.
            loFrmClientMaster.ValidDOB(sender.EditValue, sender.name)
        Catch ex As Exception
            logError(ex)
        End Try
    End Sub

    Private Sub ctxtnsdl2ndnomname_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdl2ndnomname.Validating
        Try
            ' A 2nd nominee name is accepted only when the 1st nominee name is filled in. Focus is
            ' sent back, but the event is not cancelled.
            If ctxtnsdl2ndnomname.Text.Trim <> "" Then
                Dim msg As DialogResult
                If ctxtnsdlnomineename.Text.Trim = "" Then
                    msg = XtraMessageBox.Show("2nd Nominee Must Value by 1st Nominee.", Me.Text)
                    ctxtnsdl2ndnomname.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            logError(ex)
        End Try
    End Sub

    Private Sub ctxtnsdl3rdnomname_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdl3rdnomname.Validating
        Try
            If ctxtnsdl3rdnomname.Text.Trim <> "" Then
                Dim msg As DialogResult
                If ctxtnsdl2ndnomname.Text.Trim = "" Then
                    ' Same rule one level down: a 3rd nominee needs a 2nd nominee name.
                    msg = XtraMessageBox.Show("3rd Nominee Must Value by 2nd Nominee1.", Me.Text)
                    ctxtnsdl3rdnomname.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            logError(ex)
        End Try
    End Sub

    Private Sub chknsdl2ndnomminorflag_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chknsdl2ndnomminorflag.CheckedChanged
        ' With no client loaded, the guardian group keeps whatever enabled state it already had.
        If loFrmClientMaster.clientid = "" Then Exit Sub
        ' Only a fully Checked state enables the group, so Unchecked and Indeterminate both
        ' disable it.
        If chknsdl2ndnomminorflag.CheckState = CheckState.Checked Then
            grpnsdl2ndNmguardetails.Enabled = True
        Else
            grpnsdl2ndNmguardetails.Enabled = False
        End If
    End Sub

    Private Sub chknsdl3rdnomminorflag_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chknsdl3rdnomminorflag.CheckedChanged
        If loFrmClientMaster.clientid = "" Then Exit Sub
        If chknsdl3rdnomminorflag.CheckState = CheckState.Checked Then
            grpnsdl3rdNmguardetails.Enabled = True
        Else
            grpnsdl3rdNmguardetails.Enabled = False
        End If
    End Sub

    Private Sub ctxtnsdlemail_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlemail.Validating, ctxtnsdl2ndaltemailid.Validating, ctxtnsdl3rdaltemailid.Validating, ctxtnsdl1stnomnemailid.Validating, ctxtnsdl2ndnomnemailid.Validating, ctxtnsdl3rdnomnemailid.Validating, ctxtnsdl1stguaremailid.Validating, ctxtnsdl2ndguaremailid.Validating, ctxtnsdl3rdguaremailid.Validating
        Try
            If loFrmClientMaster.clientid = "" Then
                Exit Sub
            End If
            ' For these three cffield(16) values, emails are only processed once the general
            ' correspondence email on the parent form is filled in.
            If (cffield(16) = TORVEDOR.common.getparam(1384185) Or cffield(16) = TORVEDOR.common.getparam(985802) Or cffield(16) = TORVEDOR.common.getparam(1388169)) Then
                If loFrmClientMaster.loUsrGenInfo.ctxtGencorreemail.Text.Trim = "" Then Exit Sub
            End If

            ' The handler relies on Tag holding an object with a Text property, since it reads and
            ' writes Tag.Text late-bound. Clearing the box also clears that stored text.
            If sender.EditValue.Trim = "" Then
                sender.Tag.Text = ""
                Exit Sub
            ElseIf sender.EditValue.IndexOf(TORVEDOR.common.getparam(810261)) < 0 Then
                If sender.text <> "" Then
                    Dim x As New LDcommonFunctions()
                    ' A failed LD_EmailCheck clears the box and exits, so Tag.Text keeps its
                    ' earlier value.
                    If (x.LD_EmailCheck(sender.EditValue, True) <> True) Then
                        sender.ResetText()
                        x = Nothing
                        Exit Sub
                    End If
                End If
                ' The entered text must be saved to Tag before EditValue is overwritten with the
                ' database function's result for it.
                sender.Tag.Text = sender.EditValue
                sender.EditValue = GetDbFunctionValue(TORVEDOR.common.getparam(1395383), sender.Tag.Text)
            End If
        Catch ex As Exception
            ' Because errors are only logged, a failure anywhere above leaves the field as it was
            ' and does not block validation.
            logError(ex)
        End Try

    End Sub

#End Region

End Class
