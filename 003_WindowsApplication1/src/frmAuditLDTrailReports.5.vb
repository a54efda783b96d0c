' Maps keyboard shortcuts on this audit report form to its command buttons. Escape asks for
' confirmation before exiting, while Ctrl with E, G, R, L or C focuses the matching button and
' runs its click handler. Exceptions are passed to FunctionError together with the form.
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
                    ' Runs only on a Yes answer, and choosing No leaves the form open.
                    cmdExit_Click()
                End If
            ' Tested only when the Escape check above did not match, so Ctrl+Escape follows the
            ' answer to the exit prompt.
            ElseIf e.Control = True Then
                If e.KeyCode = Keys.E Then 'Ctrl+E
                    ' Each shortcut focuses its button first and then calls that button's click
                    ' handler with this key event's sender and arguments.
                    cmdExit.Focus()
                    cmdExit_Click(sender, e)
                ElseIf e.KeyCode = Keys.G Then 'Ctrl+G
                    cmdGrid.Focus()
                    cmdGrid_Click(sender, e)
                ElseIf e.KeyCode = Keys.R Then 'Ctrl+R
                    cmdRefresh.Focus()
                    cmdRefresh_Click(sender, e)
                ElseIf e.KeyCode = Keys.L Then 'Ctrl+L
                    cmdColour.Focus()
                    cmdColour_Click(sender, e)
                ElseIf e.KeyCode = Keys.C Then 'Ctrl+C
                    ' On this form Ctrl+C runs the Excel command.
                    cmdExcel.Focus()
                    cmdExcel_Click(sender, e)
                End If
            End If

        Catch ex As Exception
            ' Errors that escape a click handler called above are also reported here.
            FunctionError(ex, Me)
        End Try
    End Sub

End Class
