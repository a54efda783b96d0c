Imports System.IO
Imports System.Text
Imports Xunit

Public Class CallApiTests

    ' The user signed in before: Google.Apis.Auth finds the token in the store CallApi names (token_plus.json beside
    ' the program), and the e-mail comes from that token's ID token.
    <Fact>
    Public Sub ReturnsTheSignedInEmail()
        Dim store As String = Directory.CreateDirectory(AppDomain.CurrentDomain.BaseDirectory & "token_plus.json").FullName
        Dim idToken As String = String.Join(".", {"{""alg"":""RS256""}", "{""email"":""user@example.com"",""sub"":""1""}", "signature"}.Select(
            Function(part) Convert.ToBase64String(Encoding.UTF8.GetBytes(part)).TrimEnd("="c).Replace("+"c, "-"c).Replace("/"c, "_"c)))
        File.WriteAllText(Path.Combine(store, "Google.Apis.Auth.OAuth2.Responses.TokenResponse-" & Environment.UserName),
            "{""access_token"":""access"",""refresh_token"":""refresh"",""token_type"":""Bearer"",""expires_in"":3600,""id_token"":""" & idToken & """}")

        Assert.Equal("user@example.com", New GOauth.CallApi().CallGlApi("client-id", "client-secret", "LD"))
    End Sub

End Class
