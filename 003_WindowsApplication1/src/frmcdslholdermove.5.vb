' Validates the holder-move form before holders are deleted: each ticked delete box for the first,
' second or third holder needs a reason and a date, and the CDSL bank fields on loUsrCDSLDetails
' must all be filled. Checks run in a fixed order, so only the first failure is reported; it shows
' a message, moves focus and returns False.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports TORVEDOR

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm


    Private Function validdeleteform() As Object

        ' Trim makes a reason or date of only spaces count as blank.
        If chkdeletefhholder.CheckState = CheckState.Checked And (ctxtreasonfstholder.Text.Trim = "" Or ddpdateoffstholder.Text.Trim = "") Then
            Dim loDialogResult As DialogResult = ShowMessage(DEL_FH_HOLDER, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            ctxtreasonfstholder.Focus()
            Return False

        ElseIf chkdeleteshholder.CheckState = CheckState.Checked And (ctxtreason2ndhoolder.Text.Trim = "" Or ddpdateof2ndholder.Text.Trim = "") Then
            Dim loDialogResult As DialogResult = ShowMessage(DEL_SH_HOLDER, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            ctxtreason2ndhoolder.Focus()
            Return False

        ElseIf chkdeletethholder.CheckState = CheckState.Checked And (ctxtreasonthholder.Text.Trim = "" Or ddpdateofthirdholder.Text.Trim = "") Then
            Dim loDialogResult As DialogResult = ShowMessage(DEL_TH_HOLDER, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            ctxtreasonthholder.Focus()
            Return False

        ElseIf (loUsrCDSLDetails.ctxtcdsldivibankmicr.Text = "" Or loUsrCDSLDetails.lecdsldivibankactype.Text = "" Or loUsrCDSLDetails.ctxtcdsldivibankacnumber.Text = "" _
                   Or loUsrCDSLDetails.lblcdslcurrency.Text = "" Or loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text = "" Or loUsrCDSLDetails.ctxtcdsldivibankecsflag.Text = "" _
                   Or loUsrCDSLDetails.ctxtcdsldividendflag.Text = "" Or loUsrCDSLDetails.ctxtcdsldivibankid.Text = "") Then

            ' Reached when any one of the eight bank fields is blank, whether or not a delete box
            ' is ticked.
            Dim loDialogResult As DialogResult = ShowMessage(BANK_DEL_HOLDER_FE, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            ' Focus goes to the MICR box even when another bank field is the blank one.
            loUsrCDSLDetails.ctxtcdsldivibankmicr.Focus()
            Return False
        ElseIf loUsrCDSLDetails.cmbcdslbsdaflag.EditValue = "Yes" Then
            If loUsrCDSLDetails.leBSDAConsentMode.EditValue = "" Then
                Dim loDialogResult As DialogResult = XtraMessageBox.Show(BSDA_CONSENT_MODE, ProjectConfig.ApplicationName)
                loUsrCDSLDetails.leBSDAConsentMode.Focus()
                Exit Function
            End If
        End If
        ' Reached when every check passed.
        Return True
    End Function
End Class
