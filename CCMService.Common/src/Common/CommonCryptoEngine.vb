Imports System.Security.Cryptography

Namespace Common
    ''' <summary>
    ''' Encryption shared by the client, the service and the data layer. It is the client's
    ''' CryptingEngine made reachable from every part: AES over a SHA-256 hash of the engine's shared
    ''' key, ECB, PKCS7, Base64 text. So what CryptingEngine.Encrypt gives, Decrypt reads back.
    ''' The second argument the callers pass (a key name such as "&lt;ENCRYPTION_KEY&gt;", a field
    ''' name, or "") does not change the cipher, so every pair of callers agrees; Decrypt names it in
    ''' its error, as CryptingEngine.Decrypt does with its forError value. A statement the client sends
    ''' through EncryptSql carries the client's salt after AuditGvalue ("¬"); the service decrypts it
    ''' with DecryptSql and keeps the part before "¬".
    ''' </summary>
    Public NotInheritable Class CommonCryptoEngine
        ''' <summary>Separator between a statement and the salt the client appends before EncryptSql.</summary>
        Public Const AuditGvalue As String = "¬"
        ''' <summary>Key names the client passes to EncryptSql.</summary>
        Public Const OraKey As String = "OraKey"
        Public Const GeneralKey As String = "GeneralKey"
        Public Const KEY As String = "KEY"
        Public Const c_cEncryptKey As String = "c_cEncryptKey"
        ''' <summary>The shared key of the client's CryptingEngine.</summary>
        Private Shared ReadOnly SharedKey As String = Encoding.UTF8.GetString(Convert.FromBase64String("S0FUV2WHKNSMDX4XGFYS"))

        Private Sub New()
        End Sub

        Public Shared Function Encrypt(ByVal pcText As String, Optional ByVal pcKey As String = "") As String
            If String.IsNullOrEmpty(pcText) Then Return String.Empty
            Dim lvBytes As Byte() = Encoding.UTF8.GetBytes(pcText)
            Using loAes As Aes = CreateAes(), loTransform As ICryptoTransform = loAes.CreateEncryptor()
                Return Convert.ToBase64String(loTransform.TransformFinalBlock(lvBytes, 0, lvBytes.Length))
            End Using
        End Function

        Public Shared Function Decrypt(ByVal pcText As String, Optional ByVal pcFieldname As String = "") As String
            If String.IsNullOrEmpty(pcText) Then Return String.Empty
            Try
                Dim lvBytes As Byte() = Convert.FromBase64String(pcText)
                Using loAes As Aes = CreateAes(), loTransform As ICryptoTransform = loAes.CreateDecryptor()
                    Return Encoding.UTF8.GetString(loTransform.TransformFinalBlock(lvBytes, 0, lvBytes.Length))
                End Using
            Catch ex As Exception
                Throw New CryptographicException("The value could not be decrypted: " & pcFieldname, ex)
            End Try
        End Function

        Public Shared Function EncryptSql(ByVal pcSql As String, Optional ByVal pcKey As String = "") As String
            Return Encrypt(pcSql, pcKey)
        End Function

        Public Shared Function DecryptSql(ByVal pcText As String, Optional ByVal pcKey As String = "") As String
            Return Decrypt(pcText, pcKey)
        End Function

        Private Shared Function CreateAes() As Aes
            Dim loAes As Aes = Aes.Create()
            Using loSha As SHA256 = SHA256.Create()
                loAes.Key = loSha.ComputeHash(Encoding.UTF8.GetBytes(SharedKey))
            End Using
            loAes.Mode = CipherMode.ECB
            loAes.Padding = PaddingMode.PKCS7
            Return loAes
        End Function
    End Class
End Namespace
