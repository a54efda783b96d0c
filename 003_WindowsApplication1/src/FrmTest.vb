''' <summary>
''' Lets the user pick a file, passes its path to ResizeImage, then shows a "Please Wait" message
''' once it returns.
''' </summary>
Public Class FrmTest
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If (OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ResizeImage(OpenFileDialog1.FileName, True, False)

            Dim MyMsgResult As MsgBoxResult = MsgBox("Please Wait...", MsgBoxStyle.OkOnly)
        End If

    End Sub
End Class
