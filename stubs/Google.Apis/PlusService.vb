' Stand-in for Google.Apis.Plus.v1 (not served, and Google's API can't be reached here): PlusService with the
' scopes CallApi asks for and People.Get("me").Execute(), which answers with the e-mail of the signed-in user,
' read from the ID token of the credential that Google.Apis.Auth signed in (no network).
Imports Google.Apis.Auth
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Json
Imports Google.Apis.Services

Namespace Google.Apis.Plus.v1

    Public Class PlusService

        Public Class Scope
            Public Const PlusLogin As String = "https://www.googleapis.com/auth/plus.login"
            Public Const UserinfoEmail As String = "https://www.googleapis.com/auth/userinfo.email"
            Public Const UserinfoProfile As String = "https://www.googleapis.com/auth/userinfo.profile"
        End Class

        Public Sub New(initializer As BaseClientService.Initializer)
            People = New PeopleResource(CType(initializer.HttpClientInitializer, UserCredential))
        End Sub

        Public ReadOnly Property People As PeopleResource

    End Class

    Public Class PeopleResource

        Private ReadOnly _credential As UserCredential

        Public Sub New(credential As UserCredential)
            _credential = credential
        End Sub

        ' The stand-in knows only the signed-in user ("me").
        Public Function [Get](userId As String) As GetRequest
            Return New GetRequest(_credential)
        End Function

        Public Class GetRequest

            Private ReadOnly _credential As UserCredential

            Public Sub New(credential As UserCredential)
                _credential = credential
            End Sub

            Public Function Execute() As Data.Person
                Dim idToken As String = _credential.Token.IdToken
                If String.IsNullOrEmpty(idToken) Then Throw New InvalidOperationException("The signed-in credential carries no ID token.")
                Dim payload As String = idToken.Split("."c)(1).Replace("-"c, "+"c).Replace("_"c, "/"c)
                payload = payload.PadRight(payload.Length + (4 - payload.Length Mod 4) Mod 4, "="c)
                Dim claims As GoogleJsonWebSignature.Payload = NewtonsoftJsonSerializer.Instance.Deserialize(Of GoogleJsonWebSignature.Payload)(Text.Encoding.UTF8.GetString(Convert.FromBase64String(payload)))
                Return New Data.Person With {.Emails = New List(Of Data.Person.EmailsData) From {New Data.Person.EmailsData With {.Value = claims.Email, .Type = "account"}}}
            End Function

        End Class

    End Class

End Namespace

Namespace Google.Apis.Plus.v1.Data

    Public Class Person

        Public Property Emails As IList(Of EmailsData)

        Public Class EmailsData
            Public Property Type As String
            Public Property Value As String
        End Class

    End Class

End Namespace
