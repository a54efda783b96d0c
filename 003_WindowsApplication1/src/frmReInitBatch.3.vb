' Drives a batch selection form built on DevExpress editors: a check box turns on three filter
' lookups (account type, DPID, batch number), each lookup reloads its list through
' FillDpid_cboDpid when it gets focus, and two result grids hold the data. The form closes only
' after the user confirms Exit, because the canclose flag is shared with the FormClosing handler.
' On exit it re-enables five home menu items and records the action with ActionAudit.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class frmReInitBatch
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim cp As LDcommonFunctions
    ''' <summary>
    ''' Stays False until the user confirms in cmdExit_Click, and FormClosing cancels every close
    ''' while it is False, so the Exit button is the only way the form can close.
    ''' </summary>
    Dim canclose As Boolean

    ''' <summary>
    ''' When unchecked, the account type items are also cleared and all three values blanked, so
    ''' checking it again starts from empty selections.
    ''' </summary>
    Private Sub chkSelectOption_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectOption.CheckedChanged
        Try
            If chkSelectOption.Checked = True Then
                ccboAccountType.Enabled = True
                leDPID.Enabled = True
                leBatchNo.Enabled = True
            Else
                ccboAccountType.Properties.Items.Clear()
                ccboAccountType.Enabled = False
                leDPID.Enabled = False
                leBatchNo.Enabled = False
                ccboAccountType.EditValue = ""
                leDPID.EditValue = ""
                leBatchNo.EditValue = ""
            End If

        Catch ex As Exception
            ex.HandleException(Me)
        End Try

    End Sub

    Private Sub frmReInitBatch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If canclose = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            ex.HandleException(Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works on keys sent to any child control because Load sets KeyPreview to True. Escape does
    ''' not close the form: after a Yes it only unbinds both grids and blanks the filter text.
    ''' </summary>
    Private Sub frmRegenBatch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.Control = True Then
                ' Select Case True runs the first case whose comparison is True. Ctrl with any
                ' other key does nothing.
                Select Case True
                    Case e.KeyValue = Keys.R
                        cmdRefresh.PerformClick()
                        Exit Sub
                    Case e.KeyValue = Keys.S
                        cmdSave.PerformClick()
                        Exit Sub
                    Case e.KeyValue = Keys.E
                        cmdExcel.PerformClick()
                        Exit Sub
                    Case e.KeyValue = Keys.X
                        cmdExit.PerformClick()
                        Exit Sub
                End Select
            ElseIf e.KeyCode = Keys.F1 Then
                ' The help file path is built by appending a resource name to the application's
                ' startup folder, and the topic is a module ID taken from resources.
                Help.ShowHelp(Me, Application.StartupPath & Resources.HelpFileName.ToString, HelpNavigator.TopicId, Resources.ModuleID.ToString)
            ElseIf e.KeyCode = Keys.Escape Then

                If XtraMessageBox.Show(Resources.AskQuestoExit.ToString, Resources.Confirmtext.ToString & Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

                    grConAvailableForRein.DataSource = Nothing
                    grConNotAvailableForRein.DataSource = Nothing
                    ccboAccountType.Text = ""
                    leDPID.Text = ""
                    leBatchNo.Text = ""

                End If
            End If
        Catch ex As Exception
            ex.HandleException(Me)
        End Try
    End Sub

    Private Sub frmRegenBatch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            cp.LD_DisableCloseButton(Handle)

            ' Space closes an open dropdown in each of the three lookups.
            ccboAccountType.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
            leDPID.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
            leBatchNo.Properties.CloseUpKey = New KeyShortcut(Keys.Space)

            ' Pins the form to the top-left and pushes the home logo controls behind it so that
            ' the form is visible.
            Top = 0
            Left = 0
            frmHome.PicApexLogo.SendToBack()
            frmHome.PnlCntrApexlogo.SendToBack()
            KeyPreview = True
            BringToFront()
            ' Code 1 is the same value the account type focus handler passes, so the first list is
            ' filled before any lookup is focused.
            FillDpid_cboDpid(1)
            dtCKYCexportdate.DateTime = Date.Today
            WaitForm.Instance(Resources.WaitFormMsg.ToString, Nothing) = False
        Catch ex As Exception
            ex.HandleException(Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Try
            ' canclose is set before Close is called, so that FormClosing does not cancel this
            ' close.
            If XtraMessageBox.Show(Resources.AskQuestoClose.ToString, Resources.Confirmtext.ToString & Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

                canclose = True

                frmHome.mnucompparameter.Enabled = True
                frmHome.mnCompany.Enabled = True
                frmHome.mnumandatory.Enabled = True
                frmHome.mnuResetDisplay.Enabled = True
                frmHome.mnuInitBatch.Enabled = True
                Me.Dispose(True)
                Me.Close()

                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmHome.mnuInitBatch)
            End If
        Catch ex As Exception
            ex.HandleException(Me)
        End Try
    End Sub

    ''' <summary>
    ''' Each lookup passes its own code (1, 2 or 3), so its list is reloaded every time the user
    ''' enters that control.
    ''' </summary>
    Private Sub ccboAccountType_GotFocus(sender As Object, e As EventArgs) Handles ccboAccountType.GotFocus
        Me.FillDpid_cboDpid(1)
    End Sub

    Private Sub leDPID_GotFocus(sender As Object, e As EventArgs) Handles leDPID.GotFocus
        Me.FillDpid_cboDpid(2)
    End Sub

    Private Sub leBatchNo_GotFocus(sender As Object, e As EventArgs) Handles leBatchNo.GotFocus
        Me.FillDpid_cboDpid(3)
    End Sub
End Class
