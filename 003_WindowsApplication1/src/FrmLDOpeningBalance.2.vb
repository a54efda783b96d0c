' Keeps the form open on every close request until the flag mbClose is set True.
Partial Class FrmLDOpeningBalance
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub FrmLDOpeningBalance_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not mbClose Then e.Cancel = True
    End Sub
End Class
