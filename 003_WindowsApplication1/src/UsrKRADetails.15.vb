' Keeps related fields on this and other detail controls in step when fields on this control are
' validated. When ctxtthkramobile is validated, its text and AccessibleDescription are copied into
' the matching mobile field on loUsrLDDetails, on loUsrNSDLDetails, or on both. The target is
' chosen by the account type in Common_Function.UserInfo.leAcType. When one of three attached
' dropdowns is validated, its paired exempted field is set to "Default" or "Yes", and its category
' field is disabled or enabled to match. Handlers skip all work while UserInfo.UserName is empty,
' and exceptions go to Common_Function.CatchException. Option Compare Text makes every string test
' here case-insensitive.
Option Compare Text

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtthkramobile_Validated(sender As Object, e As EventArgs) Handles ctxtthkramobile.Validated
        If Common_Function.UserInfo.UserName = "" Then Exit Sub
        ' An empty entry is not copied, so clearing this field leaves the earlier value in the
        ' target controls.
        If sender.Text.ToString = "" Then Exit Sub

        Try
            Dim actyp As Object = Common_Function.UserInfo.leAcType.EditValue
            ' Types 1 and 3 fill only the loUsrLDDetails field, 4 and 6 only the loUsrNSDLDetails
            ' field, and 5 and 7 both; for example, actyp 5 writes both targets, and any other
            ' value, including Nothing, writes none.
            If actyp = 1 OrElse actyp = 3 Then
                Common_Function.UserInfo.loUsrLDDetails.ctxtldthmobile.Text = sender.Text.ToString
                ' The description is copied with the text so the target carries the same metadata
                ' as the source.
                Common_Function.UserInfo.loUsrLDDetails.ctxtldthmobile.Properties.AccessibleDescription = sender.Properties.AccessibleDescription.ToString
            ElseIf actyp = 4 OrElse actyp = 6 Then
                Common_Function.UserInfo.loUsrNSDLDetails.ctxtnsdlthmobile.Text = sender.Text.ToString
                Common_Function.UserInfo.loUsrNSDLDetails.ctxtnsdlthmobile.Properties.AccessibleDescription = sender.Properties.AccessibleDescription.ToString
            ElseIf actyp = 5 OrElse actyp = 7 Then
                Common_Function.UserInfo.loUsrLDDetails.ctxtldthmobile.Text = sender.Text.ToString
                Common_Function.UserInfo.loUsrLDDetails.ctxtldthmobile.Properties.AccessibleDescription = sender.Properties.AccessibleDescription.ToString
                Common_Function.UserInfo.loUsrNSDLDetails.ctxtnsdlthmobile.Text = sender.Text.ToString
                Common_Function.UserInfo.loUsrNSDLDetails.ctxtnsdlthmobile.Properties.AccessibleDescription = sender.Properties.AccessibleDescription.ToString
            End If
        Catch ex As Exception
            Call Common_Function.CatchException(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtshkramobile_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtshkramobile.Validating, ctxtthkramobile.Validating
        If Common_Function.UserInfo.UserName = "" Then Exit Sub
        If sender.Text.ToString = "" Then Exit Sub
    End Sub

    Private Sub lefhkrapancopyattached_Validated(sender As Object, e As EventArgs) Handles lefhkrapancopyattached.Validated
        Try
            If Common_Function.UserInfo.UserName = "" Then Exit Sub
            ' Because of Option Compare Text, "yes" also matches; any other text, including an
            ' empty one, takes the Else branch and enables the category field.
            If sender.Text = "Yes" Then
                lefhkrapanexempted.EditValue = "Default"
                lefhkrapanexempted.Text = "Default"
                lefhkrapancategory.Enabled = False
            Else
                lefhkrapanexempted.EditValue = "Yes"
                lefhkrapanexempted.Text = "Yes"
                lefhkrapancategory.Enabled = True
            End If
        Catch ex As Exception
            Call Common_Function.CatchException(ex, Nothing)
        End Try
    End Sub

    Private Sub leshkrapanattached_Validated(sender As Object, e As EventArgs) Handles leshkrapanattached.Validated
        '1.2
        Try
            If Common_Function.UserInfo.UserName = "" Then Exit Sub
            ' Same rule as the handler above, applied to the leshkrapan controls.
            If sender.Text = "Yes" Then
                leshkrapanexemp.EditValue = "Default"
                leshkrapanexemp.Text = "Default"
                leshkrapanexmpcatg.Enabled = False
            Else
                leshkrapanexemp.EditValue = "Yes"
                leshkrapanexemp.Text = "Yes"
                leshkrapanexmpcatg.Enabled = True
            End If
        Catch ex As Exception
            Call Common_Function.CatchException(ex, Nothing)
        End Try
    End Sub

    Private Sub lethkrapancopyattached_Validated(sender As Object, e As EventArgs) Handles lethkrapancopyattached.Validated
        Try
            If Common_Function.UserInfo.UserName = "" Then Exit Sub
            ' Same rule again, applied to the lethkrapan controls.
            If sender.Text = "Yes" Then
                lethkrapanexempted.EditValue = "Default"
                lethkrapanexempted.Text = "Default"
                lethkrapanexmpcateg.Enabled = False
            Else
                lethkrapanexempted.EditValue = "Yes"
                lethkrapanexempted.Text = "Yes"
                lethkrapanexmpcateg.Enabled = True
            End If
        Catch ex As Exception
            Call Common_Function.CatchException(ex, Nothing)
        End Try
    End Sub

End Class
