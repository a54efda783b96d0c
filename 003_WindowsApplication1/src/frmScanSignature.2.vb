' Keeps the form open until blnCanClose allows it, and maps shortcuts: Escape exits, Ctrl+R
' refreshes and Ctrl+X exits through the buttons.
Imports WindowsApplication1.clsScanSignature
Imports WindowsApplication1.A
Imports AxImgeditLibCtl
Imports DevExpress.XtraEditors
Imports LdSchil


Partial Public Class frmScanSignature
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents AxImgScan As AxScanLibCtl.AxImgScan

    Private Sub frmScanSignature_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling here also blocks closing from the title bar while blnCanClose is False.
        If Not blnCanClose Then e.Cancel = True
    End Sub

    Private Sub frmScanSignature_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ExitForm()
            End If
            If e.Control = True Then
                If e.KeyCode = Keys.R Then
                    ' PerformClick reuses the button's own click handler for the shortcut.
                    btnRefresh.PerformClick()
                ElseIf e.KeyCode = Keys.X Then
                    btnExit.PerformClick()
                End If
            End If
        Catch oOracleEx As Exception
            ' Exceptions are handed to HandleException with this form instead of escaping the key
            ' event.
            HandleException(oOracleEx, Me)
        End Try
    End Sub

End Class
