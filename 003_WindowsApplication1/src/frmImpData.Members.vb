' The option frmImpData's menu items hand it before Show (which import it is opened for), as its piece
' frmImpData.2.vb declares it; that piece's closing is another program's and stays out.
Partial Public Class frmImpData
    Public Property pcImpexpOption As String
End Class
