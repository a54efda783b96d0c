' Event handlers for the CDSL detail editors on this user control. Pressing F2 in a code box puts
' a search code and an upper-cased parameter into shared ClientMaster state and opens the common
' search dialog. The handler then splits the dialog's return string on gc_Seperator to fill the
' code box and its name label. The Validating handlers check a flag pair and copy the chosen
' depository participant into ClientMaster. Every handler does nothing while ProductCode is empty,
' and passes any exception to ClientMaster.LogError.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtcdslfamilycode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdslfamilycode.KeyDown
        Dim ofrmCommonSearch As New frmCommonSearch

        Try
            If ClientMaster.ccmClientProperties.ProductCode = "" Then
                Exit Sub
            End If

            If e.KeyCode <> Windows.Forms.Keys.F2 Then
                Exit Sub
            End If

            ClientMaster.SearchCode = ccmCommonObjects.GetMessage(1158035)
            ClientMaster.SearchParameter = UCase(ctxtcdslbranchcode.Text)

            ofrmCommonSearch.ShowDialog(Me)
            ' Clearing SearchCode after the dialog closes stops a later search from reusing this
            ' lookup's code.
            ClientMaster.SearchCode = ""

            If ofrmCommonSearch.pcSearchRetString = "" Then
                Exit Sub
            End If

            Dim parts As String()
            ' The search result holds the name in piece 0 and the code in piece 1. A result with
            ' fewer pieces raises an exception, which the Catch logs.
            parts = Split(ofrmCommonSearch.pcSearchRetString, gc_Seperator, -1, CompareMethod.Text)

            ctxtcdslfamilycode.Text = parts(1).ToString()
            lblcdslfamilyname.Text = parts(0).ToString.PadRight(15)

        Catch ex As Exception
            ClientMaster.LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtcdsldivibankmicr_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdsldivibankmicr.KeyDown
        Dim ofrmCommonSearch As New frmCommonSearch

        Try
            If ClientMaster.ccmClientProperties.ProductCode = "" Then
                Exit Sub
            End If

            If e.KeyCode <> Windows.Forms.Keys.F2 Then
                Exit Sub
            End If

            ClientMaster.SearchCode = ccmCommonObjects.GetMessage(1172343)
            ClientMaster.SearchParameter = UCase(ctxtcdsldivibankmicr.Text)

            ofrmCommonSearch.ShowDialog(Me)
            ClientMaster.SearchCode = ""

            If ofrmCommonSearch.pcSearchRetString = "" Then
                Exit Sub
            End If

            Dim parts As String()
            parts = Split(ofrmCommonSearch.pcSearchRetString, gc_Seperator, -1, CompareMethod.Text)

            ctxtcdsldivibankmicr.Text = parts(1).ToString()
            ' This keeps the bank name exactly 30 characters wide: a 42-character name is cut to
            ' its first 30, and a 12-character name gets 18 trailing spaces.
            If Len(parts(0).ToString()) > 30 Then
                lblcdsldivibankname.Text = parts(0).ToString.Substring(0, 30)
            Else
                lblcdsldivibankname.Text = parts(0).ToString.PadRight(30)
            End If

            ' The IFSC code from piece 2 is used only when the box is blank, so a value typed in
            ' first is kept.
            If ctxtcdsldivibankifsccode.Text.Trim = "" Then
                ctxtcdsldivibankifsccode.Text = parts(2).ToString.Trim
            End If

        Catch ex As Exception
            ClientMaster.LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtcdslpoagpabpaflag_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslpoagpabpaflag.Validating
        Try
            If ClientMaster.ccmClientProperties.ProductCode = "" Then
                Exit Sub
            End If

            If ctxtcdslpoaoperatoracflag.Text <> "" Then
                ' Option Compare Text makes this check case-insensitive, so "y" and "n" also pass.
                ' It runs only when the operator account flag has a value.
                If ctxtcdslpoagpabpaflag.Text <> "Y" And ctxtcdslpoagpabpaflag.Text <> "N" Then
                    Dim objReturn = XtraMessageBox.Show(ccmCommonObjects.GetMessage(2901106), ccmCommonObjects.GetMessage(1386589))
                    e.Cancel = True
                    ctxtcdslpoaoperatoracflag.Focus()
                End If
            End If

        Catch ex As Exception
            ClientMaster.LogError(ex, Nothing)

        End Try
    End Sub


    Private Sub lecdsldpid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lecdsldpid.Validating
        Try
            If ClientMaster.ccmClientProperties.ProductCode = "" Then
                Exit Sub
            End If

            ' EditValue holds the participant id, while the displayed Text is saved as the
            ' beneficiary account number.
            ClientMaster.DepositoryParticipantId = lecdsldpid.EditValue.ToString().Trim
            ClientMaster.BeneficiaryAccountNo = lecdsldpid.Text.ToString().Trim

            If ClientMaster.ccmClientProperties.ProductCode = gc_ClientPersonal Then
                ClientMaster.ccmClientProperties.setCDSLGrids(gc_CDSL_DP)
            End If

        Catch ex As Exception
            ClientMaster.LogError(ex, Nothing)

        End Try
    End Sub
End Class
