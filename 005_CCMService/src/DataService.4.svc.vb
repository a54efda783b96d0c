' Shared AES-CBC helpers on DataService that turn strings into ciphertext and back. EncryptAES
' writes "Base64(IV):Base64(ciphertext)" using a fresh random IV, and DecryptAES splits that text
' and reverses it with the same Base64 key. DecryptString takes the IV and the ciphertext as
' separate strings passed through fromHex, and it returns a fixed message instead of throwing.
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Partial Public Class DataService
    Implements IDataService
    Public Shared Function DecryptString(aesKey As String, encryptedText As String, iv As String) As String
        Try
            ' The key is read as Base64, and the IV and ciphertext go through fromHex; all three
            ' are trimmed first.
            Dim fullCipher As Byte() = Convert.FromBase64String(aesKey.Trim())
            Dim ivBytes As Byte() = fromHex(iv.Trim())
            Dim cipherBytes As Byte() = fromHex(encryptedText.Trim())

            Using aesAlg As Aes = Aes.Create()
                ' Setting Key or IV throws unless the key decodes to 16, 24 or 32 bytes and the IV
                ' to 16 bytes.
                aesAlg.Key = fullCipher
                aesAlg.IV = ivBytes
                aesAlg.Mode = CipherMode.CBC

                Dim decryptor As ICryptoTransform = aesAlg.CreateDecryptor(aesAlg.Key, aesAlg.IV)
                Try
                    ' Padding stays at the Aes default, PKCS7, so a wrong key or damaged data
                    ' usually fails here when the padding is removed.
                    Dim decryptedBytes As Byte() = decryptor.TransformFinalBlock(cipherBytes, 0, cipherBytes.Length)
                    Dim decryptedText As String = Encoding.UTF8.GetString(decryptedBytes)

                    Return decryptedText
                Finally
                    If decryptor IsNot Nothing Then
                        decryptor.Dispose()
                    End If
                End Try
            End Using
        Catch ex As Exception
            ' Failures from decoding, key setup or decryption all end here, so callers get this
            ' text rather than an exception.
            Return "Cannot decryption"
        End Try
    End Function

    Public Shared Function EncryptAES(ByVal data As String, ByVal aesKey As String) As String
        Dim dataEncrypt As String = Nothing
        Dim key() As Byte = Convert.FromBase64String(aesKey)
        Using rng As New RNGCryptoServiceProvider()
            ' A new 16-byte IV, one AES block, is made on each call, so the same data and key give
            ' different output each time.
            Dim iv(15) As Byte
            rng.GetBytes(iv)

            Using aesProvider As New AesCryptoServiceProvider()
                aesProvider.KeySize = 24 * 8

                aesProvider.BlockSize = 16 * 8
                aesProvider.Mode = CipherMode.CBC
                aesProvider.Padding = PaddingMode.PKCS7
                ' Assigning Key resets KeySize to the key's real length.
                aesProvider.Key = key
                aesProvider.IV = iv

                Using encryptor As ICryptoTransform = aesProvider.CreateEncryptor(aesProvider.Key, aesProvider.IV)
                    Using ms As New MemoryStream()
                        Using cs As New CryptoStream(ms, encryptor, CryptoStreamMode.Write)
                            Using sw As New StreamWriter(cs)
                                sw.Write(data)
                            End Using
                        End Using

                        ' The bytes are read only after the writer and CryptoStream close, because
                        ' closing them writes the final padded block; for example, 5 bytes of text
                        ' become 16 bytes of ciphertext.
                        Dim encryptedBytes As Byte() = ms.ToArray()
                        Dim ivBase64 As String = Convert.ToBase64String(iv)
                        dataEncrypt = $"{ivBase64}:{Convert.ToBase64String(encryptedBytes)}"
                    End Using
                End Using
            End Using
        End Using
        Return dataEncrypt
    End Function

    Public Shared Function DecryptAES(ByVal data As String, ByVal aesKey As String) As String
        Dim key() As Byte = Convert.FromBase64String(aesKey)
        ' Base64 has no ':', so the colon splits the IV from the ciphertext. Input with no colon
        ' makes parts(1) throw, and errors here reach the caller.
        Dim parts() As String = data.Split(":"c)
        Dim iv() As Byte = Convert.FromBase64String(parts(0))
        Dim encryptedData() As Byte = Convert.FromBase64String(parts(1))

        Using aesAlg As Aes = Aes.Create()
            aesAlg.Key = key
            aesAlg.IV = iv
            aesAlg.Mode = CipherMode.CBC

            Using decryptor As ICryptoTransform = aesAlg.CreateDecryptor(aesAlg.Key, aesAlg.IV)
                Using ms As New MemoryStream(encryptedData)
                    Using cs As New CryptoStream(ms, decryptor, CryptoStreamMode.Read)
                        Using sw As New StreamReader(cs)
                            Return sw.ReadToEnd()
                        End Using
                    End Using
                End Using
            End Using
        End Using

    End Function
End Class
