' Controls when the brokerage audit form may close and prepares it on load: a close is cancelled
' unless mblnCloseMe is set, but cleanup still runs, and loading sets up the combo boxes, tab
' handling and default dates before clearing the wait form.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Entity
Imports CCMService.Common
Imports TORVEDOR
Imports DevExpress.XtraTab

Partial Public Class frmAuditBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    Dim f As New LDcommonFunctions
    Private Event GridViewSelectionChanged As BrokerageGridViewSelectionChanged
    Private Event TabSelectionChanged As BrokerageTabSelectionChanged

    Private Sub frmAuditBrokerage_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If mblnCloseMe = False Then

                'Cancel the Event
                e.Cancel = True
            Else

            End If
            ' This runs whether or not the close was cancelled above, so cleanup happens on every
            ' close attempt.
            CloseCleanup()
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

    Private Sub frmAuditBrokerage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            f.LD_DisableCloseButton(Me.Handle)
            ' Pressing Space closes the open style format dropdown.
            cboStyleFormats.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            ' Fit form to the screen
            Me.Top = 0
            Me.Left = 0

            setupdateRangeComboBox()
            SetupBrokerageTabChanged()
            setupExportWithFormatsComboBox()
            ' Both bounds start at the current date and time, so the initial range covers only
            ' today.
            dtxtDatefrom.EditValue = DateTime.Now
            dtxtDateTo.EditValue = DateTime.Now

            nchkIgnoreBoth.CheckState = CheckState.Checked

            My.Forms.frmMain.PicApexLogo.SendToBack()
            ' The wait indicator is cleared only after setup finishes; an exception earlier skips
            ' this line.
            WaitForm.Instance(Enumerations.Language.cWait1, Nothing) = False
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

End Class
