Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports ZENSATRO.FrameWork
Imports CCMService


Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

    Public Shared Function EncryptAES(data As String, aesKey As String) As String
        Dim result As String = Nothing

        ' Chuyển đổi khóa AES thành mảng byte
        Dim keyBytes As Byte() = Convert.FromBase64String(aesKey)

        Using rng As New RNGCryptoServiceProvider()
            ' Tạo vector khởi tạo ngẫu nhiên (IV)
            Dim ivBytes As Byte() = New Byte(15) {}
            ' A fresh IV for each call means equal plaintexts encrypt differently.
            rng.GetBytes(ivBytes)

            ' Tạo nhà mã hóa AES
            Using aesAlg As New AesCryptoServiceProvider()
                ' Assigning Key afterwards resets KeySize to the key's length, so a 16-, 24- or
                ' 32-byte aesKey decides the AES strength.
                aesAlg.KeySize = 192
                aesAlg.BlockSize = 128
                aesAlg.Mode = CipherMode.CBC
                aesAlg.Padding = PaddingMode.PKCS7
                aesAlg.Key = keyBytes
                aesAlg.IV = ivBytes

                ' Tạo nhà mã hóa
                Using encryptor As ICryptoTransform = aesAlg.CreateEncryptor(aesAlg.Key, aesAlg.IV)

                    ' Tạo Bộ nhớ đệm để lưu trữ dữ liệu đã được mã hóa
                    Dim msEncrypt As New MemoryStream()

                    Try
                        ' Tạo các luồng được mã hóa để ghi dữ liệu vào
                        Dim encryptedData As Byte()
                        Dim iv As String
                        ' The CryptoStream must be disposed before reading msEncrypt, because the
                        ' final PKCS7-padded block is written only then.
                        Using csEncrypt As New CryptoStream(msEncrypt, encryptor, CryptoStreamMode.Write)
                            ' Viết tất cả dữ liệu vào luồng.
                            Using swEncrypt As New StreamWriter(csEncrypt)
                                swEncrypt.Write(data)
                            End Using

                        End Using
                        ' Lấy mảng byte được mã hóa
                        encryptedData = msEncrypt.ToArray()
                        ' Chuyển đổi vector khởi tạo thành chuỗi
                        iv = Convert.ToBase64String(ivBytes)
                        result = String.Format("{0}:{1}", iv, Convert.ToBase64String(encryptedData))
                    Finally
                        If (msEncrypt IsNot Nothing) Then
                            msEncrypt.Dispose()
                        End If
                    End Try
                End Using
            End Using

        End Using
        Return result
    End Function
    Public Shared Function DecryptAES(data As String, aesKey As String) As String
        Dim keyBytes As Byte() = Convert.FromBase64String(aesKey)
        ' Standard base64 never contains ':', so part 0 is the IV and part 1 the ciphertext; input
        ' without ':' throws here.
        Dim dataParts As String() = data.Split(":"c)
        ' Chuyển đổi vector khởi tạo từ chuỗi thành mảng byte
        ' Chuyển đổi dữ liệu đã mã hóa từ chuỗi thành mảng byte
        Dim ivBytes As Byte() = Base64UrlDecode(dataParts(0))
        Dim encryptedDataBytes As Byte() = Base64UrlDecode(dataParts(1))
        ' Tạo nhà mã hóa AES
        Using aesAlg As Aes = Aes.Create()
            aesAlg.Key = keyBytes
            ' The IV must decode to exactly 16 bytes.
            aesAlg.IV = ivBytes
            ' Aes.Create defaults to PKCS7 padding and 128-bit blocks, which matches the
            ' encryptor.
            aesAlg.Mode = CipherMode.CBC

            ' Tạo nhà giải mã
            Using decryptor As ICryptoTransform = aesAlg.CreateDecryptor(aesAlg.Key, aesAlg.IV)
                Dim msDecrypt As New MemoryStream(encryptedDataBytes)

                Try
                    ' Tạo luồng mã hóa để đọc dữ liệu ra
                    Using csDecrypt As New CryptoStream(msDecrypt, decryptor, CryptoStreamMode.Read)
                        Using srDecrypt As New StreamReader(csDecrypt)
                            ' Đọc dữ liệu đã giải mã ra và trả về
                            Dim result As String = srDecrypt.ReadToEnd()
                            ' The Finally block still runs after this Return.
                            Return result
                        End Using
                    End Using
                Finally
                    If (msDecrypt IsNot Nothing) Then
                        msDecrypt.Dispose()
                    End If
                End Try
            End Using

        End Using
    End Function
    Public Shared Function Base64UrlDecode(ByVal data As String) As Byte()
        ' Loại bỏ khoảng trắng đầu và cuối, thay thế các ký tự Base64URL không an toàn bằng ký tự Base64 tương đương
        Dim base64 As String = data.Trim().Replace(" "c, "+"c).Replace("-"c, "+"c).Replace("_"c, "/"c)

        ' Thêm ký tự "=" vào cuối nếu cần thiết để đảm bảo độ dài chia hết cho 4
        While base64.Length Mod 4 <> 0
            base64 += "="
        End While

        ' Chuyển đổi chuỗi Base64 thành mảng byte
        Return Convert.FromBase64String(base64)
    End Function

End Class
