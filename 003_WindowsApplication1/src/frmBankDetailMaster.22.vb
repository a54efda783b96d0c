' Validation and lookup handlers for a bank-detail form. The NSDL address lines must be filled in
' order, and a non-blank CDSL MICR code is checked only when strMode is non-empty. A validated
' client code is kept in strClientCode and passed to FillClientDetails. Maximizing the form pushes
' the menu form's logo and motto controls to the back. Option Compare Text makes the string
' comparisons here case-insensitive.
Option Compare Text
Imports CCMService
Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' An empty value turns off the MICR check in ctxtcdslBankMICR_Validating.
    ''' </summary>
    Private strMode As String
    Private strClientCode As String

    Private Sub ctxtnsdlAddress2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlAddress2.Validating
        Try
            If Not ctxtnsdlAddress2.Text.ToString.Trim() = "" Then
                If ctxtnsdlAddress1.Text.ToString.Trim() = "" Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No User Found. Please add User", "APEX MESSAGE Box " + Me.Text, MessageBoxButtons.OK)
                    ctxtnsdlAddress1.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ErrorHandler.ShowError(ex, Me)
        End Try
    End Sub
    Private Sub ctxtnsdlAddress1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlAddress1.Validating
        Try
            If ctxtnsdlAddress1.Text.ToString.Trim() = "" Then
                If Not ctxtnsdlAddress2.Text.ToString.Trim() = "" Or Not ctxtnsdlAddress3.Text.ToString.Trim() = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("No User Found. Please add User", "APEX MESSAGE Box " + Me.Text, MessageBoxButtons.OK)
                    ctxtnsdlAddress1.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ErrorHandler.ShowError(ex, Me)
        End Try
    End Sub
    Private Sub frmBankDetailMaster_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' When maximized, the menu form's logo and motto panels go behind other controls.
            If Me.WindowState = FormWindowState.Maximized Then
                With My.Forms.frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With My.Forms.frmMenu
                End With
            End If
        Catch ex As Exception
            ErrorHandler.ShowError(ex, Me)
        End Try
    End Sub
    Private Sub ctxtcdslBankMICR_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslBankMICR.Validating
        If strMode = "" Then
        Else
            ' Late-bound sender.Text. A blank MICR code skips the check, so the field may be left
            ' empty.
            If sender.Text = "" Then Return
            Dim dt As String = GetMicrValue(ctxtcdslBankMICR.Text)
            Try
                Dim strQuery As String = ""
                Dim strMicr As String = ctxtcdslBankMICR.Text.Trim()
                Dim strResult As String = ""
                ' A False result from ValidateMicr sets e.Cancel, which keeps focus in the MICR
                ' box.
                If Not ValidateMicr(strQuery, strMicr, strResult) Then e.Cancel = True
            Catch ex As Exception
                ErrorHandler.ShowError(ex, Me)
            End Try
        End If
    End Sub
    Private Sub ctxtclientcode_Validated(sender As Object, e As EventArgs) Handles ctxtclientcode.Validated
        ' The code is stored before the lookup, so later handlers can read it.
        strClientCode = CStr(sender.Text)
        FillClientDetails(strClientCode)
    End Sub

End Class
