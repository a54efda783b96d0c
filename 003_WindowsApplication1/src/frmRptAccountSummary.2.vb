' Asks the user to confirm exiting, then sets the close flag, re-enables several main-menu items,
' closes the form and records the exit in the action audit log.
Imports CCMService.Entity
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmRptAccountSummary
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Try
            If XtraMessageBox.Show(ModuleMessages.msExit, Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                blCloseForm = True
                Dim objfrm As frmMenu = My.Forms.frmMenu
                objfrm.mnucompparameter.Enabled = True
                objfrm.mnCompany.Enabled = True
                objfrm.mnumandatory.Enabled = True
                objfrm.mnuResetDisplay.Enabled = True
                objfrm.mnuldclbrokchange.Enabled = True
                Me.Close()
                objfrm = Nothing
                ' Clearing objfrm only drops a local reference, so My.Forms.frmMenu still returns
                ' the same default menu instance here.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, My.Forms.frmMenu.mnuldclbrokchange)
            End If
        Catch Ex As Exception
            ' Any failure, including in the audit call after Close, is shown to the user rather
            ' than rethrown.
            Call CommonOpr.ShowMessage(Ex, Me)
        End Try
    End Sub

End Class
