' Validation handlers on this control's holder detail editors keep dependent fields in step once
' the user leaves an editor. Each handler first returns when loUsrMain.lnkraAcntType is empty, so
' nothing is changed until that value is set. Nationality choices toggle the matching
' other-nationality editor and can overwrite FATCA nationality for the second and third holders.
' Second and third holder mobile numbers are copied into the NSDL details control depending on
' loUsrMain.lnAccounttype. PAN attachment answers set the matching PAN exemption answer and
' category editor state, and most handlers pass any caught exception to WriteToErrorLogFromAll
' instead of letting it escape the event.
Option Compare Text
Imports System.ComponentModel
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports TORVEDOR

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves the first, second and third holder nationality editors; sender.Name picks
    ''' which holder's other-nationality editor is changed.
    ''' </summary>
    Private Sub lefhkranationality_Validated(sender As Object, e As EventArgs) Handles lefhkranationality.Validated, leshkranationality.Validated, lethkranationality.Validated
        Try
            If loUsrMain.lnkraAcntType = "" Then
                Exit Sub
            End If
            ' Under Option Compare Text this comparison ignores case, so the "INDIAN" produced by
            ' UCase still matches "Indian"; that value enables and focuses the other-nationality
            ' editor.
            If UCase(sender.EditValue) = "Indian" Then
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
                ' Any other value clears the other-nationality editor before disabling it, so an
                ' earlier entry is not kept.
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
            ' For a non-Indian choice, when UserType is "Yes" the FATCA second or third holder
            ' nationality is set to "Indian" through both EditValue and Text; the first holder's
            ' FATCA nationality is not touched.
            If UCase(sender.EditValue) <> "Indian" Then
                If UserType = "Yes" Then
                    If sender.Name = "leshkranationality" Then
                        loUsrMain.loUsrFATCADet.lefatcaSHNationality.EditValue = "Indian"
                        loUsrMain.loUsrFATCADet.lefatcaSHNationality.Text = "Indian"
                    ElseIf sender.Name = "lethkranationality" Then
                        loUsrMain.loUsrFATCADet.lefatcaTHNationality.EditValue = "Indian"
                        loUsrMain.loUsrFATCADet.lefatcaTHNationality.Text = "Indian"
                    End If
                End If
            End If
        Catch ex As Exception
            WriteToErrorLogFromAll(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the second holder mobile number and its AccessibleDescription into the NSDL details
    ''' control.
    ''' </summary>
    Private Sub ctxtshkramobile_Validated(sender As Object, e As EventArgs) Handles ctxtshkramobile.Validated
        If loUsrMain.lnkraAcntType = "" Then
            Exit Sub
        End If
        If sender.EditValue.ToString = "" Then
            Exit Sub
        End If
        Try
            ' Account types 4 and 6 take the same copy steps as types 5 and 7; any other type
            ' copies nothing.
            Select Case loUsrMain.lnAccounttype
                Case 4, 6
                    loUsrMain.loUsrNSDLDetails.ctxtnsdlshmobile.Text = sender.EditValue.ToString
                    loUsrMain.loUsrNSDLDetails.ctxtnsdlshmobile.Properties.AccessibleDescription = sender.Properties.AccessibleDescription.ToString
                Case 5, 7
                    loUsrMain.loUsrNSDLDetails.ctxtnsdlshmobile.Text = sender.EditValue.ToString
                    loUsrMain.loUsrNSDLDetails.ctxtnsdlshmobile.Properties.AccessibleDescription = sender.Properties.AccessibleDescription.ToString
            End Select
        Catch ex As Exception
            WriteToErrorLogFromAll(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Third holder counterpart of the handler above, writing to the NSDL third holder mobile field
    ''' instead.
    ''' </summary>
    Private Sub ctxtthkramobile_Validated(sender As Object, e As EventArgs) Handles ctxtthkramobile.Validated
        If loUsrMain.lnkraAcntType = "" Then
            Exit Sub
        End If
        If sender.EditValue.ToString = "" Then
            Exit Sub
        End If
        Try
            Select Case loUsrMain.lnAccounttype
                ' Types 1 and 3 are listed with no body, so they copy nothing, the same as
                ' unlisted types.
                Case 1, 3
                Case 4, 6
                    loUsrMain.loUsrNSDLDetails.ctxtnsdlthmobile.Text = sender.EditValue.ToString
                    loUsrMain.loUsrNSDLDetails.ctxtnsdlthmobile.Properties.AccessibleDescription = sender.Properties.AccessibleDescription.ToString
                Case 5, 7
                    loUsrMain.loUsrNSDLDetails.ctxtnsdlthmobile.Text = sender.EditValue.ToString
                    loUsrMain.loUsrNSDLDetails.ctxtnsdlthmobile.Properties.AccessibleDescription = sender.Properties.AccessibleDescription.ToString
            End Select
        Catch ex As Exception
            WriteToErrorLogFromAll(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by both holder mobile editors; it never sets e.Cancel, so it never stops focus from
    ''' leaving.
    ''' </summary>
    Private Sub ctxtshkramobile_Validating(sender As Object, e As CancelEventArgs) Handles ctxtshkramobile.Validating, ctxtthkramobile.Validating
        If loUsrMain.lnkraAcntType = "" Then
            Exit Sub
        End If
        If sender.EditValue.ToString = "" Then
        End If
    End Sub
    ''' <summary>
    ''' A first holder PAN copy answer of "Yes" sets the PAN exempted answer to "No" and disables
    ''' the PAN category editor; any other value sets exempted to "Yes" and enables the category.
    ''' </summary>
    Private Sub lefhkrapancopyattached_Validated(sender As Object, e As EventArgs) Handles lefhkrapancopyattached.Validated
        Try
            If loUsrMain.lnkraAcntType = "" Then
                Exit Sub
            End If
            If sender.EditValue = "Yes" Then
                ' EditValue and Text are both assigned, so the stored value and the shown text
                ' change together.
                lefhkrapanexempted.EditValue = "No"
                lefhkrapanexempted.Text = "No"
                lefhkrapancategory.Enabled = False

            Else
                lefhkrapanexempted.EditValue = "Yes"
                lefhkrapanexempted.Text = "Yes"
                lefhkrapancategory.Enabled = True

            End If
        Catch ex As Exception
            WriteToErrorLogFromAll(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Second holder version of the same rule, driving the leshkrapanexemp and leshkrapanexmpcatg
    ''' editors.
    ''' </summary>
    Private Sub leshkrapanattached_Validated(sender As Object, e As EventArgs) Handles leshkrapanattached.Validated
        Try
            If loUsrMain.lnkraAcntType = "" Then
                Exit Sub
            End If
            If sender.EditValue = "Yes" Then
                leshkrapanexemp.EditValue = "No"
                leshkrapanexemp.Text = "No"
                leshkrapanexmpcatg.Enabled = False
            Else
                leshkrapanexemp.EditValue = "Yes"
                leshkrapanexemp.Text = "Yes"
                leshkrapanexmpcatg.Enabled = True
            End If
        Catch ex As Exception
            WriteToErrorLogFromAll(ex, Nothing)
        End Try
    End Sub
End Class
