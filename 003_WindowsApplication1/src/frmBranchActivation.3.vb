' Resets the branch activation form to a blank state and handles its exit button. AssignNew clears
' the selected code and the entry fields, unbinds the four grids and shows the sub-branch tab. On
' exit, after the user confirms, the handler re-enables the parent form's menu items, records the
' exit in the audit log, disposes the grid views and closes the form. The handlers share scode,
' which both clear.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class frmBranchActivation
    Inherits DevExpress.XtraEditors.XtraForm

    Private sdispToolTip As LDcommonFunctions
    Dim scode As String
    Private blnChanged As Boolean

    ''' <summary>
    ''' Clears the earlier selection so no previous data stays visible; only Refresh is enabled,
    ''' Save stays disabled, and focus moves to Refresh.
    ''' </summary>
    Private Sub AssignNew()


        cmdRefresh.Enabled = True
        cmdSave.Enabled = False
        scode = ""
        ctxtOperatorname.Text = ""
        ctxtBranchCode.Text = ""
        cTxtUserCreatedAS.Text = ""
        ' The default login type is localized text taken from the language table.
        cboLoginType.Text = LdSchil.Language.GetValue("003219")
        nchkAllowLogin.CheckState = CheckState.Unchecked
        nchkSubHO.CheckState = CheckState.Unchecked
        grConBranchActivation.DataSource = Nothing
        grConFirmDetail.DataSource = Nothing
        grconuserbrokerage.DataSource = Nothing
        grConUserProfile.DataSource = Nothing
        tbpagebrokerage.PageVisible = True
        tbpageProfile.PageVisible = True
        tbpageSubBranch.PageVisible = True
        tbpagOther.PageVisible = False
        tbpgBasicDetails.SelectedTabPage = tbpageSubBranch
        grVwBranchActivation.HideFindPanel()
        chkselectallBranch.CheckState = CheckState.Unchecked
        chkSelectAllBrok.CheckState = CheckState.Unchecked
        chkselectAllProfile.CheckState = CheckState.Unchecked
        cmdRefresh.Focus()
    End Sub

    ''' <summary>
    ''' Despite its name, this handles cmdExit; nothing happens unless the user answers Yes.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        If XtraMessageBox.Show(LdSchil.Language.GetValue("004341"), Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then


            scode = ""

            blnChanged = True
            ' Makes these parent menu items usable again once this form is gone.
            clientlevel.frmlevelparent.mnuCompParameter.Enabled = True
            clientlevel.frmlevelparent.mnCompany.Enabled = True
            clientlevel.frmlevelparent.mnumandatory.Enabled = True
            clientlevel.frmlevelparent.mnuResetDisplay.Enabled = True
            clientlevel.frmlevelparent.mnubractivation.Enabled = True

            sdispToolTip = Nothing
            ' The exit is logged against the branch activation menu item before anything is
            ' disposed.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, clientlevel.frmlevelparent.mnubractivation)



            ' The grid views are disposed one by one before the form itself.
            grvwFirmDetail.Dispose()
            grVwBranchActivation.Dispose()
            grConUserProfile.MainView.Dispose()
            grVwuserbrokerage.Dispose()

            GC.Collect()
            GC.SuppressFinalize(Me)
            Me.Dispose(True)
            Me.Close()


        End If
    End Sub
End Class
