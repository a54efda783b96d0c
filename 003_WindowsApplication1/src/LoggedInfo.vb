''' <summary>
''' Carries the signed-in user's name, login type, service URL and firm name.
''' </summary>
Public Class LoggedInfo

    Public Property UserName() As String

    Public Property LoginType() As Integer


    Public Property ServiceUrl() As String

    Public Property Firmname() As String

End Class
