' Fetches the stored signature for the current client and account type and shows it in the
' signature form as a modal dialog.
Imports System.IO

Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Client key passed to the signature lookup.
    ''' </summary>
    Private intClientId As Integer

    Private Sub CmdShowSign_Click(sender As Object, e As EventArgs) Handles CmdShowSign.Click
        ' Clears any earlier image first, so a failed lookup leaves no stale signature.
        frmClientSignUpdation.PictureEdit1.Image = Nothing
        Dim Image As MemoryStream = ClsClientSign.GetClientSign(leAcType.Text, intClientId, ClsClientSign.PartyCd)
        ' A Nothing result means the dialog is not shown at all.
        If Not IsNothing(Image) Then
            ' An empty stream gives a blank picture instead of a decode attempt.
            If Image.Length > 0 Then
                frmClientSignUpdation.PictureEdit1.Image = Bitmap.FromStream(Image)
            Else
                frmClientSignUpdation.PictureEdit1.Image = Nothing
            End If
            ' Set before ShowDialog so the form sees it when it opens.
            frmClientSignUpdation.boolsignature = True
            Dim hd As DialogResult = frmClientSignUpdation.ShowDialog(Me)
        End If
    End Sub

    Private Delegate Sub InvokeCallback1()
    Private Delegate Sub InvokeCallback2()
    Private Delegate Sub InvokeCallback3()
    Private Delegate Sub InvokeCallback4()
    Private Delegate Sub InvokeCallback5()
    Private Delegate Sub InvokeCallback6()

End Class
