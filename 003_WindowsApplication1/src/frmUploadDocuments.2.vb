' Keeps the form open while mCanClose is false, and keeps the pcImpexpOption value in the
' mImpexpOption field.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmUploadDocuments_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Setting Cancel stops the close, even one from the window's close button, so mCanClose
        ' must be made true before the form can close.
        If mCanClose = False Then
            e.Cancel = True
        End If
    End Sub

    Public Property pcImpexpOption() As String
        Get
            Return mImpexpOption
        End Get
        Set(value As String)
            mImpexpOption = value
        End Set
    End Property
End Class
