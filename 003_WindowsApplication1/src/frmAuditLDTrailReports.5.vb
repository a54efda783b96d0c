Imports CCMService
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils.Menu
Imports DevExpress.Export
Imports DevExpress.XtraSpreadsheet
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess
Imports DevExpress.XtraPdfViewer

Partial Public Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmAuditLDTrailReports_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try


            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Do you want to exit ?", "e-Compliance Management - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    cmdExit_Click()
                End If
            End If
            ' Tested separately from the Escape check above, so Ctrl+Escape first shows the exit
            ' prompt and then closes the form regardless of the answer.
            If e.Control = True Then
                If e.KeyValue = 27 Then
                    Me.Close()
                ElseIf e.KeyValue = 69 Or e.KeyValue = 101 Then 'Ctrl+E
                    ' Each shortcut focuses its button, then calls its click handler directly with
                    ' this key event's sender and arguments.
                    cmdExit.Focus()
                    cmdExit_Click(sender, e)
                ElseIf e.KeyValue = 71 Or e.KeyValue = 103 Then 'Ctrl+G
                    cmdGrid.Focus()
                    cmdGrid_Click(sender, e)
                ElseIf e.KeyValue = 82 Or e.KeyValue = 114 Then 'Ctrl+R
                    cmdRefresh.Focus()
                    cmdRefresh_Click(sender, e)
                ElseIf e.KeyValue = 76 Or e.KeyValue = 108 Then 'Ctrl+L
                    cmdColour.Focus()
                    cmdColour_Click(sender, e)
                ElseIf e.KeyValue = 67 Or e.KeyValue = 99 Then 'Ctrl+C
                    cmdExcel.Focus()
                    cmdExcel_Click(sender, e)
                End If
            End If

        Catch ex As Exception
            ' Exceptions from the prompt or any triggered handler are reported here and not
            ' rethrown.
            FunctionError(ex, Me)
        End Try
    End Sub

End Class
