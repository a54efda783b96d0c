' The option frmImpData's menu items hand it before Show (which import it is opened for), as its piece
' frmImpData.2.vb declares it; that piece's closing is another program's and stays out.
Partial Public Class frmImpData
    Public Property pcImpexpOption As String

    ' The wait window the constructor shows closes once the screen has loaded, as the load of piece .4 ends (that
    ' load is another program's and stays out).
    Private Sub frmImpData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        WaitForm.Instance(Nothing, Nothing) = False
    End Sub
End Class
