Imports System.Security.Cryptography

Namespace Common
    ''' <summary>
    ''' Encryption shared by the client and the service, made the way the client's CryptingEngine
    ''' does it: AES over a SHA-256 hash of the key, ECB, PKCS7, Base64 text.
    ''' Encrypt/Decrypt use the key the caller passes. EncryptSql/DecryptSql use the engine's own SQL
    ''' key whatever key name the caller gives, so a statement the client encrypts is read by the
    ''' service (which names its own key); the service keeps the part before AuditGvalue ("¬"), the
    ''' separator in front of the random salt the client appends.
    ''' </summary>
    Public NotInheritable Class CommonCryptoEngine
        ''' <summary>Separator between a statement and the salt the client appends before EncryptSql.</summary>
        Public Const AuditGvalue As String = "¬"
        ''' <summary>Key names the client passes to EncryptSql.</summary>
        Public Const OraKey As String = "OraKey"
        Public Const GeneralKey As String = "GeneralKey"
        Public Const KEY As String = "KEY"
        Public Const c_cEncryptKey As String = "c_cEncryptKey"
        Private Const SqlKey As String = "CCMService.Common.SqlKey"

        Private Sub New()
        End Sub

        Public Shared Function Encrypt(ByVal pcText As String, Optional ByVal pcKey As String = "") As String
            If String.IsNullOrEmpty(pcText) Then Return String.Empty
            Dim lvBytes As Byte() = Encoding.UTF8.GetBytes(pcText)
            Using loAes As Aes = CreateAes(pcKey), loTransform As ICryptoTransform = loAes.CreateEncryptor()
                Return Convert.ToBase64String(loTransform.TransformFinalBlock(lvBytes, 0, lvBytes.Length))
            End Using
        End Function

        Public Shared Function Decrypt(ByVal pcText As String, Optional ByVal pcKey As String = "") As String
            If String.IsNullOrEmpty(pcText) Then Return String.Empty
            Dim lvBytes As Byte() = Convert.FromBase64String(pcText)
            Using loAes As Aes = CreateAes(pcKey), loTransform As ICryptoTransform = loAes.CreateDecryptor()
                Return Encoding.UTF8.GetString(loTransform.TransformFinalBlock(lvBytes, 0, lvBytes.Length))
            End Using
        End Function

        Public Shared Function EncryptSql(ByVal pcSql As String, Optional ByVal pcKey As String = "") As String
            Return Encrypt(pcSql, SqlKey)
        End Function

        Public Shared Function DecryptSql(ByVal pcText As String, Optional ByVal pcKey As String = "") As String
            Return Decrypt(pcText, SqlKey)
        End Function

        Private Shared Function CreateAes(ByVal pcKey As String) As Aes
            Dim loAes As Aes = Aes.Create()
            Using loSha As SHA256 = SHA256.Create()
                loAes.Key = loSha.ComputeHash(Encoding.UTF8.GetBytes(If(pcKey, String.Empty)))
            End Using
            loAes.Mode = CipherMode.ECB
            loAes.Padding = PaddingMode.PKCS7
            Return loAes
        End Function
    End Class
End Namespace
