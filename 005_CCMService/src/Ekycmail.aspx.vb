''' <summary>
''' Reads the subscriber number and mail address from the request and passes them to
''' DataService.SendEkycEmail, disposing the service once the call returns.
''' </summary>
Public Class Ekycmail
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Devicename and Status are never reassigned, so the cc and bcc arguments are always empty
        ' strings.
        Dim Devicename As String = ""
        Dim Email As String = ""
        Dim Status As String = ""
        Dim subscriberno As String = ""
        Dim subscribername As String = ""
        subscriberno = Request("SUBSCRIBER_NO")
        Email = Request("EMAIL")
        Using obj1 As DataService = New DataService()
            ' SendEkycEmail(option, file name, to, cc, bcc): the subscriber's files and mail address.
            obj1.SendEkycEmail("", subscriberno, Email, Devicename, Status)
        End Using

    End Sub

End Class
