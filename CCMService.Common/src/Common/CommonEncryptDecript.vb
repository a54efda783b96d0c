Namespace Common
    ''' <summary>Form fields of an upload request to the service's Upload page (values encrypted with CommonCryptoEngine).</summary>
    Public NotInheritable Class CommonEncryptDecript
        Private Sub New()
        End Sub

        Public Const strUserName As String = "UserName"
        Public Const stpasswd As String = "Password"
        Public Const stmsgId As String = "MsgId"
        Public Const streqFromAddress As String = "ReqFromAddress"
        Public Const isBmPortal As String = "IsBmPortal"
        Public Const isWhitelisted As String = "IsWhitelisted"
        Public Const strFileType As String = "FileType"
    End Class
End Namespace
