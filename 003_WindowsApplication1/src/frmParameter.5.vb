' Opens the form pinned to the top-left corner with its close button disabled and editing switched
' off, then shows or hides tabs and a group according to the type value in gRow(16) before binding
' and filling the grids. The form can only be closed through the Cancel button. After the user
' confirms, that handler re-enables menus on frmLDmain, records an exit action, disposes the form
' and closes it.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmParameter
    Inherits DevExpress.XtraEditors.XtraForm

    Private LDcom As LDcommonFunctions

    ''' <summary>
    ''' Stays False until the user confirms Cancel, so FormClosing vetoes every close attempt made
    ''' before that.
    ''' </summary>
    Dim CLattemt As Boolean

    Private Sub frmParameter_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub
    Private Sub frmParameter_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While the flag is False, the close is cancelled and the form stays open.
        If CLattemt = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmParameter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = 0
            Me.Left = 0
            LDcom.LD_DisableCloseButton(Me.Handle)
            LDcom.LD_EnableChange(Me, False)

            grVwLDBranches.OptionsBehavior.Editable = False
            grVwldfirm.OptionsBehavior.Editable = False
            SecurityDisclaimer.SecurityTextEdit.Enabled = False


            cmdEdit.Enabled = True
            cmdSave.Enabled = False
            cmdExit.Enabled = True

            ' The behaviour tab is shown for three of the types; the other tabs below each belong
            ' to a single type.
            If gRow(16) = gTypeLight Or gRow(16) = gTypeInternse Or gRow(16) = gTypeLightPatchBehaviour Then
                tabSoftwareBehaviour.PageVisible = True
            Else
                tabSoftwareBehaviour.PageVisible = False
            End If

            ' Any type other than gTypeLight hides this group and forces gInterfaceType to
            ' gInt_passive.
            If gRow(16) <> gTypeLight Then
                grpbrokslabchekermaker.Visible = False
                gInterfaceType = gInt_passive
            End If

            If gRow(16) <> gTypeInternse Then
                tabDalvezoSetting.PageVisible = False
            End If
            If gRow(16) <> gTypeLightPatch Then
                tabSSLSetting.PageVisible = False
            End If

            Me.LD_Datasource() : ' Define datasouce for grid

            Me.LD_Display_DataOnGrid() : ' Fill data


            WaitForm.Instance.g_Init = False

        Catch ex As Exception
            LDshowException(ex, Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to Cancel?", gCompanyRealName & " " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Must be set before Me.Close so FormClosing lets the close go through.
            CLattemt = True
            frmLDmain.mnucompparameter.Enabled = True
            frmLDmain.mnCompany.Enabled = True

            frmLDmain.mnumandatory.Enabled = True
            frmLDmain.mnuResetDisplay.Enabled = True
            frmLDmain.mnuInitBatch.Enabled = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmLDmain.mnucompparameter)

            GC.Collect()
            GC.SuppressFinalize(Me)
            Dispose(True)
            Me.Close()
        End If

    End Sub


End Class
