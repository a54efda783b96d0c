Namespace Common
    Public NotInheritable Class CommonConstants
        Private Sub New()
        End Sub

        ''' <summary>"Y" flag of the service's settings (EncryptionRequired, TOTPRequired).</summary>
        Public Const Y As String = "Y"
        ''' <summary>Answers of the one-time-password check; the client reads the first two letters.</summary>
        Public Const Valid As String = "OK"
        Public Const InValid As String = "NO"
        Public Const [GET] As String = "GET"
        Public Const Post As String = "POST"
        Public Const json_ContentType As String = "application/json"
        ''' <summary>Pieces of the gateway's verify-user-app address (the same gateway as its gettoken call).</summary>
        Public Const ksla_verify_url1 As String = "https://authgateway.example/identity/verifyuserapp"
        Public Const AppName_Url As String = "?viaAppName="
        Public Const Token_Url As String = "&token="
        Public Const ip_Adderss_url As String = "&gatewayAccessToken="
    End Class
End Namespace
