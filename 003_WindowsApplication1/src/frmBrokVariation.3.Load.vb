Partial Public Class frmBrokVariation
    Private Sub frmBrokVariation_Load(sender As Object, e As System.EventArgs)

        ' Loading the form starts from the same cleared state as the Clear button.
        Call ClearButtonClick()
    End Sub
End Class
