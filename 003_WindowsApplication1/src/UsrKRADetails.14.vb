' Keeps dependent fields in step after editors on this KRA control are validated. Nationality
' lookups enable or clear their other-nationality editors and, for the CCBFS project, set FATCA
' nationality lookups, while the ctxtshkramobile value is copied to the LD and/or NSDL details
' controls reached through CPubFunctions.CUseKrid. Both handlers do nothing while cApplicantType
' is empty. Option Compare Text makes every string =, <> and sender.Name test here
' case-insensitive.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider


Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves all three nationality lookups, and sender.Name picks which
    ''' other-nationality editor to change.
    ''' </summary>
    Private Sub lefhkranationality_Validated(sender As Object, e As EventArgs) Handles lefhkranationality.Validated, leshkranationality.Validated, lethkranationality.Validated
        Try
            If CPubFunctions.CUseKrid.cApplicantType = "" Then
                Exit Sub
            End If
            ' AUSTRALIAN enables and focuses the matching other-nationality editor; any other text
            ' empties and disables it, so no stale value stays behind.
            If UCase(sender.Text) = "AUSTRALIAN" Then
                If sender.Name = "lefhkranationality" Then
                    lefhkraothernationality.Enabled = True
                    lefhkraothernationality.Focus()
                ElseIf sender.Name = "leshkranationality" Then
                    leshkraothernationality.Enabled = True
                    leshkraothernationality.Focus()
                ElseIf sender.Name = "lethkranationality" Then
                    lethkraothernationality.Enabled = True
                    lethkraothernationality.Focus()
                End If
            Else
                If sender.Name = "lefhkranationality" Then
                    lefhkraothernationality.EditValue = ""
                    lefhkraothernationality.Enabled = False

                ElseIf sender.Name = "leshkranationality" Then
                    leshkraothernationality.EditValue = ""
                    leshkraothernationality.Enabled = False

                ElseIf sender.Name = "lethkranationality" Then
                    lethkraothernationality.EditValue = ""
                    lethkraothernationality.Enabled = False
                End If
            End If

            ' Only the lesh and leth lookups have FATCA counterparts here, so a non-Australian
            ' lefhkranationality changes nothing on loUsrFATCADet. EditValue and Text are set
            ' together so the key and the shown text agree.
            If UCase(sender.Text) <> "AUSTRALIAN" Then
                If CPubFunctions.crProject = "CCBFS" Then
                    If sender.Name = "leshkranationality" Then
                        CPubFunctions.CUseKrid.loUsrFATCADet.lefatcaSHNationality.EditValue = "196"
                        CPubFunctions.CUseKrid.loUsrFATCADet.lefatcaSHNationality.Text = "AUSTRALIAN"
                    ElseIf sender.Name = "lethkranationality" Then
                        CPubFunctions.CUseKrid.loUsrFATCADet.lefatcaTHNationality.EditValue = "196"
                        CPubFunctions.CUseKrid.loUsrFATCADet.lefatcaTHNationality.Text = "AUSTRALIAN"
                    End If
                End If
            End If
        Catch ex As Exception
            Call CPubFunctions.FuErrorHand(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtshkramobile_Validated(sender As Object, e As EventArgs) Handles ctxtshkramobile.Validated
        If CPubFunctions.CUseKrid.cApplicantType = "" Then
            Exit Sub
        End If
        ' Blank or whitespace-only input returns before copying, so clearing this field leaves
        ' earlier copies unchanged.
        If sender.Text.Trim = "" Then
            Exit Sub
        End If
        Try
            ' leAcType's value picks the targets: 1 or 3 copy to loUsrLDDetails, 4 or 6 to
            ' loUsrNSDLDetails, and 5 or 7 to both. Any other value copies nothing. The trimmed
            ' AccessibleDescription is copied along with the text.
            Select Case CPubFunctions.CUseKrid.leAcType.EditValue
                Case 1, 3
                    CPubFunctions.CUseKrid.loUsrLDDetails.ctxtldshmobile.Text = sender.Text.Trim
                    CPubFunctions.CUseKrid.loUsrLDDetails.ctxtldshmobile.Properties.AccessibleDescription = sender.Properties.AccessibleDescription.Trim
                Case 4, 6
                    CPubFunctions.CUseKrid.loUsrNSDLDetails.ctxtnsdlshmobile.Text = sender.Text.Trim
                    CPubFunctions.CUseKrid.loUsrNSDLDetails.ctxtnsdlshmobile.Properties.AccessibleDescription = sender.Properties.AccessibleDescription.Trim
                Case 5, 7
                    CPubFunctions.CUseKrid.loUsrLDDetails.ctxtldshmobile.Text = sender.Text.Trim
                    CPubFunctions.CUseKrid.loUsrLDDetails.ctxtldshmobile.Properties.AccessibleDescription = sender.Properties.AccessibleDescription.Trim
                    CPubFunctions.CUseKrid.loUsrNSDLDetails.ctxtnsdlshmobile.Text = sender.Text.Trim
                    CPubFunctions.CUseKrid.loUsrNSDLDetails.ctxtnsdlshmobile.Properties.AccessibleDescription = sender.Properties.AccessibleDescription.Trim
            End Select
        Catch ex As System.Exception
            Call CPubFunctions.FuErrorHand(ex, Nothing)
        End Try
    End Sub

End Class
