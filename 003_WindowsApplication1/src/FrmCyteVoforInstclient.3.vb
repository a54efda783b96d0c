' Handles the form's closing and its keyboard shortcuts. A close is cancelled unless breadyToClose
' is set. Escape asks for confirmation before calling Closebutton, and Ctrl+R, S, E and X click
' the refresh, save, Excel and exit buttons. Any exception in either handler goes to showError
' with this form.
Imports CCMService.Entity
Imports TORVEDOR
Imports DevExpress.XtraEditors

Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub FrmCyteVoforInstclient_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Unless breadyToClose is True, the close is cancelled and the form stays open.
            ' disposeActiveInstance still runs afterwards either way.
            If breadyToClose = False Then
                Select Case 1
                    Case 1
                        e.Cancel = True
                End Select
            End If
            disposeActiveInstance()
        Catch ex As Exception
            showError(ex, Me)
        End Try
    End Sub

    Private Sub FrmCyteVoforInstclient_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            Dim Ctrlbutton = Keys.ControlKey
            Dim altbutton = Keys.Alt
            If e.KeyCode = Keys.Escape Then
                ' Only a Yes answer calls Closebutton; No leaves the form as it is.
                Select Case XtraMessageBox.Show("Are you sure to exit?", "Are you sure to exit" & Me.Text, MessageBoxButtons.YesNo)
                    Case DialogResult.Yes
                        Closebutton()
                    Case DialogResult.No
                End Select
            ElseIf e.Control Then
                ' A letter key's KeyValue is its uppercase key code, e.g. Keys.R = 82.
                If e.KeyValue = Keys.R Then
                    ' Each Ctrl shortcut returns at once, so it skips the disposeActiveInstance
                    ' call below.
                    Me.cmdRefresh.PerformClick()
                    Exit Sub
                ElseIf e.KeyValue = Keys.S Then
                    Me.cmdSave.PerformClick()
                    Exit Sub
                ElseIf e.KeyValue = Keys.E Then
                    Me.cmdExcel.PerformClick()
                    Exit Sub
                ElseIf e.KeyValue = Keys.X Then
                    Me.cmdExit.PerformClick()
                    Exit Sub
                End If
            End If
            ' Reached after Escape and after any key that is not one of the four Ctrl shortcuts.
            disposeActiveInstance()
        Catch ex As Exception
            showError(ex, Me)
        End Try
    End Sub

End Class
