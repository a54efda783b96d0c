' Mirrors guardian and nominee entries typed into this control onto the matching controls of the
' CDSL details control held by gfrmMain, but only when gCCMType is CDSL or DEMATRTA; for any other
' type every handler does nothing. Each handler runs on its editor's Validated event, so the copy
' happens as focus leaves a field whose validation passed. Blank or whitespace-only input is
' skipped, which leaves whatever the target already holds. Option Compare Text makes every string
' comparison here case-insensitive, including the nominee relation codes.
Option Compare Text
Imports System.Security.Cryptography
Imports CCMService.Entity.L3MasterEntity
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' sender is typed Object, so sender.Text is resolved by late binding at run time. The date is
    ''' copied as raw text, not parsed, so the target shows exactly what the user typed.
    ''' </summary>
    Private Sub dldguarDOB_Validated(sender As Object, e As EventArgs) Handles dldguarDOB.Validated
        If dldguarDOB.Text.ToString.Trim = "" Then : Exit Sub : End If
        Select Case gCCMType
            Case enCCMType.CDSL, enCCMType.DEMATRTA
                ' The copy is untrimmed: only the emptiness test trims, so leading or trailing
                ' spaces reach the CDSL field as typed.
                gfrmMain.loUsrCDSLDetails.ddpcdslguardiandob.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' Same guard-and-copy pattern as the DOB handler, with the status text going to the CDSL
    ''' guardian status editor.
    ''' </summary>
    Private Sub ctxtldguarStatus_Validated(sender As Object, e As EventArgs) Handles ctxtldguarStatus.Validated
        If ctxtldguarStatus.Text.ToString.Trim = "" Then : Exit Sub : End If
        Select Case gCCMType
            Case enCCMType.CDSL, enCCMType.DEMATRTA
                gfrmMain.loUsrCDSLDetails.lecdslguarstatus.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldguarReason_Validated(sender As Object, e As EventArgs) Handles ctxtldguarReason.Validated
        If ctxtldguarReason.Text.ToString.Trim = "" Then : Exit Sub : End If
        Select Case gCCMType
            Case enCCMType.CDSL, enCCMType.DEMATRTA
                gfrmMain.loUsrCDSLDetails.ctxtcdslguarReasoncode.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' The UID text is copied verbatim; no length or format check happens here, so any check must
    ''' live on either editor.
    ''' </summary>
    Private Sub ctxtldguarUID_Validated(sender As Object, e As EventArgs) Handles ctxtldguarUID.Validated
        If ctxtldguarUID.Text.ToString.Trim = "" Then : Exit Sub : End If
        Select Case gCCMType
            Case enCCMType.CDSL, enCCMType.DEMATRTA
                gfrmMain.loUsrCDSLDetails.ctxtcdslguarUID.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldguarFax_Validated(sender As Object, e As EventArgs) Handles ctxtldguarFax.Validated
        If ctxtldguarFax.Text.ToString.Trim = "" Then : Exit Sub : End If
        Select Case gCCMType
            Case enCCMType.CDSL, enCCMType.DEMATRTA
                gfrmMain.loUsrCDSLDetails.ctxtcdslguardianfax.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' Guardian relation id is copied as text. This handler, unlike the nominee relation one below,
    ''' does no code translation.
    ''' </summary>
    Private Sub ctxtldgurRelId_Validated(sender As Object, e As EventArgs) Handles ctxtldgurRelId.Validated
        If ctxtldgurRelId.Text.ToString.Trim = "" Then : Exit Sub : End If
        Select Case gCCMType
            Case enCCMType.CDSL, enCCMType.DEMATRTA
                gfrmMain.loUsrCDSLDetails.ctxtcdslguarRelId.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldguarPin_Validated(sender As Object, e As EventArgs) Handles ctxtldguarPin.Validated
        If ctxtldguarPin.Text.ToString.Trim = "" Then : Exit Sub : End If
        Select Case gCCMType
            Case enCCMType.CDSL, enCCMType.DEMATRTA
                gfrmMain.loUsrCDSLDetails.ctxtcdslguardianpincode.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' Translates a short relation code into the display value expected by the CDSL nominee
    ''' relation editor, assigning EditValue rather than Text.
    ''' </summary>
    Private Sub leldnomineerelation_Validated(sender As Object, e As EventArgs) Handles leldnomineerelation.Validated
        If leldnomineerelation.Text.ToString.Trim = "" Then : Exit Sub : End If
        Select Case gCCMType
            Case enCCMType.CDSL, enCCMType.DEMATRTA
                ' The checks are separate Ifs, not ElseIf, but the codes are distinct, so at most
                ' one assignment runs. Because of Option Compare Text, typing "gmo" still matches
                ' "GMO" and sets "Grandmother".
                If leldnomineerelation.Text = "B-L" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Brother-in-Law"
                End If
                If leldnomineerelation.Text = "BRO" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Brother"
                End If
                If leldnomineerelation.Text = "DAU" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Daughter"
                End If
                If leldnomineerelation.Text = "D-L" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Daughter-in-Law"
                End If
                If leldnomineerelation.Text = "FA" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Father"
                End If
                If leldnomineerelation.Text = "F-L" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Father-in-Law"
                End If
                If leldnomineerelation.Text = "GDA" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Granddaughter"
                End If
                If leldnomineerelation.Text = "GFA" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Grandfather"
                End If
                If leldnomineerelation.Text = "GMO" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Grandmother"
                End If
                If leldnomineerelation.Text = "GSN" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Grandson"
                End If
                If leldnomineerelation.Text = "M-L" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Mother-in-Law"
                End If
                If leldnomineerelation.Text = "MO" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Mother"
                End If
                ' "OTH" and "O-L" are different codes: the first gives "Others", the second "Other
                ' Than Relative".
                If leldnomineerelation.Text = "OTH" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Others"
                End If
                If leldnomineerelation.Text = "O-L" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Other Than Relative"
                End If
                If leldnomineerelation.Text = "S-L" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Son-in-Law"
                End If
                ' This code maps to the upper-case value "SON", unlike the mixed-case values of
                ' the other codes.
                If leldnomineerelation.Text = "SON" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "SON"
                End If
                If leldnomineerelation.Text = "SIS" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Sister"
                End If
                ' A code that matches none of these checks sets nothing, so the CDSL nominee
                ' relation keeps its previous value.
                If leldnomineerelation.Text = "SPO" Then
                    gfrmMain.loUsrCDSLDetails.lecdslnomrelation.EditValue = "Spouse"
                End If
        End Select
    End Sub
End Class
