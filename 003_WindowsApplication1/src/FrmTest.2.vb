''' <summary>
''' Opens the file chosen in OpenFileDialog1 with FrmSpreadSheet.ShowDocument, only when the dialog
''' returns OK, then shows a message.
''' </summary>
Public Class FrmTest

    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton1.Click
        Dim result = OpenFileDialog1.ShowDialog()

        If result = DialogResult.OK Then
            FrmSpreadSheet.ShowDocument(OpenFileDialog1.FileName, True, False)
            MsgBox("1")
        End If
    End Sub

End Class
