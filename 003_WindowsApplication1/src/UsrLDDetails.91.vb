' Checks a nominee ID proof number when its box is validated and copies the accepted value to
' MainFrm's depository detail screens. When the proof toggle's EditValue is True, the ID box is
' overwritten with the nominee PAN box's text. That text then has to pass a 10-character length
' check and LDcommonFunctions.LD_PANCheck before being reformatted. LastMod then decides whether
' the CDSL control, the NSDL control or both receive it. The toggle's Validating handler sets the
' box's MaxLength to suit the proof type. Option Compare Text makes this file's string comparisons
' and InStr case-insensitive.
Option Compare Text

Imports CDSL2
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraEditors
Imports System.Math
Imports System.ServiceModel
Imports DevExpress.XtraEditors.Filtering.Templates
Imports BseStarMFAuthentication
Imports NSDL2
Imports System.Text.Json
Imports DevExpress.Utils.Menu
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Export.Xl
Imports DevExpress.XtraVerticalGrid
Imports Oracle.ManagedDataAccess.Types
Imports System.ServiceModel.Channels
Imports CCMService
Imports System.Net.WebRequestMethods

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtSHNomProofIDNo_Validated(sender As Object, e As EventArgs) Handles ctxtSHNomProofIDNo.Validated

        ' Blank or whitespace-only input ends validation here, so clearing the box raises no
        ' message and copies nothing.
        If ctxtSHNomProofIDNo.Text.ToString.Trim = "" Then
            Exit Sub
        End If

        Dim AppF As LDcommonFunctions
        Dim ik As Integer
        ' In this branch the typed text is replaced by ctxtldshnompan's text, so the checks below
        ' judge the nominee PAN value rather than what the user entered.
        If leldshnomidproof.EditValue = True Then
            Me.ctxtSHNomProofIDNo.Text = Me.ctxtldshnompan.Text

            ' Length is measured after trimming; a 9-character value shows the message, clears the
            ' box and stops before any copying.
            If sender.Text.Trim.ToString.Length = 10 Then
            Else
                Dim _dlresult As DialogResult = XtraMessageBox.Show("Invalid PAN Number", Me.Text)
                sender.Clear()
                Exit Sub
            End If

            AppF = New LDcommonFunctions
            ' Text with an embedded space skips the PAN check and formatting but still reaches the
            ' LastMod copy below.
            If sender.text.IndexOf(" ") < 0 Then
                If LDcommonFunctions.LD_PANCheck(sender.text.ToUpper) = False Then
                    Dim _dlresult As DialogResult = XtraMessageBox.Show("Invalid PAN Number", "Warning")
                    sender.Clear()
                    Exit Sub
                End If
                ' The unformatted text is kept in Properties.Tag, then FormatIDText with "UPPER"
                ' rewrites the displayed text from it.
                sender.Properties.Tag = sender.text
                sender.text = FormatIDText("UPPER", sender.Properties.Tag)
            End If

        ElseIf leldshnomidproof.EditValue = True Then

            If sender.Text.Trim = "" Then
                Exit Sub
            End If

            Me.ctxtSHNomProofIDNo.Text = Me.ctxtldshnomuid.Text
            ik = InStr(sender.text, "_")
            If ik > 0 Then
                Dim _dlresult As DialogResult = XtraMessageBox.Show("Invalid ID No.", "Warning")
                sender.clear()
                Exit Sub
            End If

            If sender.text.Trim.ToString.Length < 12 Then
                XtraMessageBox.Show("Length doesnot meet criteria", "Warning")
                sender.clear()
                Exit Sub
            End If
        End If

        ' sender.text here is the formatted value. LastMod 2 or 3 copies it to the CDSL control, 4
        ' or 5 to the NSDL control, and 6 or 7 to both. Any other value copies nothing.
        Select Case LastMod

            Case 2, 3
                If leldshnomidproof.EditValue = True Then
                    MainFrm.loUsrCDSLDetails.Ctxt2ndNomPassportOCI.Text = sender.text

                ElseIf leldshnomidproof.EditValue = True Then
                    MainFrm.loUsrCDSLDetails.Ctxt2ndNomDrivingLic.Text = sender.text

                End If
            Case 4, 5
                If leldshnomidproof.EditValue = True Then
                    MainFrm.loUsrNSDLDetails.ctxtNSDL2ndNomPassportOCI.Text = sender.text

                ElseIf leldshnomidproof.EditValue = True Then
                    MainFrm.loUsrNSDLDetails.ctxtNSDL2ndNomDrivinglic.Text = sender.text

                End If
            Case 6, 7
                If leldshnomidproof.EditValue = True Then
                    MainFrm.loUsrCDSLDetails.Ctxt2ndNomPassportOCI.Text = sender.text
                    MainFrm.loUsrNSDLDetails.ctxtNSDL2ndNomPassportOCI.Text = sender.text

                ElseIf leldshnomidproof.EditValue = True Then
                    MainFrm.loUsrCDSLDetails.Ctxt2ndNomDrivingLic.Text = sender.text
                    MainFrm.loUsrNSDLDetails.ctxtNSDL2ndNomDrivinglic.Text = sender.text

                End If

        End Select
    End Sub

    Private Sub leldshnomidproof_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles leldshnomidproof.Validating
        ' MaxLength is 10 while EditValue is True, matching the PAN length check above; otherwise
        ' the box allows 20 characters.
        If leldshnomidproof.EditValue = True Then
            Me.ctxtSHNomProofIDNo.Properties.MaxLength = 10
        ElseIf leldshnomidproof.EditValue = True Then
            Me.ctxtSHNomProofIDNo.Properties.MaxLength = 12
        ElseIf leldshnomidproof.EditValue = True Then
            Me.ctxtSHNomProofIDNo.Text = ""
            Me.ctxtSHNomProofIDNo.Properties.MaxLength = 20
        ElseIf leldshnomidproof.EditValue = True Then
            Me.ctxtSHNomProofIDNo.Text = ""
            Me.ctxtSHNomProofIDNo.Properties.MaxLength = 20
        ElseIf leldshnomidproof.EditValue = True Then
            Me.ctxtSHNomProofIDNo.Text = ""
            Me.ctxtSHNomProofIDNo.Properties.MaxLength = 20
        Else
            Me.ctxtSHNomProofIDNo.Properties.MaxLength = 20
        End If


    End Sub
End Class
