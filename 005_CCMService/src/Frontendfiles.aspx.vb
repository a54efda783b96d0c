''' <summary>
''' Page whose load handler reads one request value into a local and does nothing more with it.
''' </summary>
Public Class Frontendfiles
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim lstrOption As String = ""
        lstrOption = Request("")
    End Sub
End Class
