' Helper methods on the registration form for AES-GCM encryption and decryption of Base64 strings,
' hex-digest hashing, RSA encryption with an XML public key, flattening a JSON array into a
' DataTable, and a TLS certificate check. EncryptToBase64 and EncryptAesGcm both emit a 12-byte
' random nonce followed by ciphertext and the 16-byte tag, which DecryptString and
' DecryptFromBase64 split apart again with the same key bytes. DecryptAesGcmToken instead builds
' its key from the SHA-256 of an API key and its nonce from an identifier, so its token carries no
' nonce. No state is shared; each call builds its own cipher or hash object.
Imports System
Imports System.Text
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Engines
Imports Org.BouncyCastle.Crypto.Modes
Imports Org.BouncyCastle.Crypto.Parameters
Imports System.IO
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports System.Security.Cryptography
Imports System.Text.Json
Imports Renci.SshNet
Imports Org.BouncyCastle.Asn1.Cms
Imports Org.BouncyCastle.Crypto.Digests
Imports DevExpress.Xpo.DB.Helpers

Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Expects Base64 of a 12-byte nonce followed by ciphertext with the 16-byte tag appended. Any
    ''' failure, such as bad Base64, input under 12 bytes, a key that is not 16, 24 or 32 bytes, or
    ''' a tag mismatch, is written to the console and Nothing is returned.
    ''' </summary>
    Public Function DecryptString(encryptedBase64 As String, key As Byte()) As String
        Try
            Dim encryptedData As Byte() = Convert.FromBase64String(encryptedBase64)


            Dim nonce(11) As Byte
            Buffer.BlockCopy(encryptedData, 0, nonce, 0, nonce.Length)
            ' The rest after the nonce is ciphertext plus tag; for example, 40 decoded bytes leave
            ' 28, which hold 12 bytes of plaintext.
            Dim cipherText(encryptedData.Length - nonce.Length - 1) As Byte
            Buffer.BlockCopy(encryptedData, nonce.Length, cipherText, 0, cipherText.Length)


            Dim cipher As New GcmBlockCipher(New AesEngine())
            Dim parameters As New AeadParameters(New KeyParameter(key), 128, nonce, Nothing)
            cipher.Init(False, parameters) ' Set parameters for decryption (forEncryption = false)


            ' In decrypt mode GetOutputSize subtracts the 16-byte tag, so 28 input bytes give a
            ' 12-byte buffer.
            Dim plainText(cipher.GetOutputSize(cipherText.Length) - 1) As Byte
            Dim len As Integer = cipher.ProcessBytes(cipherText, 0, cipherText.Length, plainText, 0)
            ' DoFinal checks the tag and throws on mismatch; len adds up both writes so only bytes
            ' actually produced are decoded.
            len += cipher.DoFinal(plainText, len)


            Dim decryptedJson As String = Encoding.UTF8.GetString(plainText, 0, len)


            Return decryptedJson
        Catch ex As Exception
            Console.WriteLine("Decryption failed: " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' SHA-256 always yields 32 bytes, so any API key string, of any length, becomes an AES-256
    ''' key, and the same string always gives the same key.
    ''' </summary>
    Public Function DeriveAesKey(apiKey As String) As Byte()
        Using sha256 As SHA256 = SHA256.Create()
            Return sha256.ComputeHash(Encoding.UTF8.GetBytes(apiKey))
        End Using
    End Function


    Public Function PrepareIV(tmId As String) As Byte()

        ' PadRight only lengthens, so "AB12" becomes "AB1200000000", while a longer identifier is
        ' kept whole and non-ASCII characters take several UTF-8 bytes. The sender must have built
        ' the nonce from the same string.
        Dim ivString As String = tmId.PadRight(12, "0"c)


        Return Encoding.UTF8.GetBytes(ivString)
    End Function


    ''' <summary>
    ''' The decoded token is all ciphertext plus tag, with no nonce prefix. Nothing is caught here,
    ''' so bad Base64 or a failed tag check throws to the caller.
    ''' </summary>
    Public Function DecryptAesGcmToken(encryptedToken As String, apiKey As String, tmId As String) As String

        Dim encryptedData As Byte() = Convert.FromBase64String(encryptedToken)

        Dim derivedKey As Byte() = DeriveAesKey(apiKey)


        Dim iv As Byte() = PrepareIV(tmId)


        Dim cipher As New GcmBlockCipher(New AesEngine())
        Dim parameters As New AeadParameters(New KeyParameter(derivedKey), 128, iv, Nothing)
        cipher.Init(False, parameters)


        Dim outputBuffer(cipher.GetOutputSize(encryptedData.Length) - 1) As Byte
        Dim outputLength As Integer = cipher.ProcessBytes(encryptedData, 0, encryptedData.Length, outputBuffer, 0)
        Dim finalSize As Integer = cipher.DoFinal(outputBuffer, outputLength)


        ' The whole buffer is decoded and trailing NUL characters are trimmed, instead of using
        ' the lengths returned above.
        Dim jsonString As String = Encoding.UTF8.GetString(outputBuffer).TrimEnd(ControlChars.NullChar)


        Return jsonString
    End Function

    ''' <summary>
    ''' A fresh random nonce per call means the same text encrypts differently each time. Example: 5
    ''' plaintext bytes give 21 bytes of ciphertext and tag, 33 with the nonce, and 44 Base64
    ''' characters.
    ''' </summary>
    Public Function EncryptToBase64(plainText As String, key As Byte()) As String
        Dim iv As Byte() = New Byte(11) {}  ' 12 bytes for AES-GCM IV
        Dim secureRandom As New Org.BouncyCastle.Security.SecureRandom()
        secureRandom.NextBytes(iv)

        Dim cipher As New GcmBlockCipher(New AesEngine())
        Dim parameters As New AeadParameters(New KeyParameter(key), 128, iv, Nothing)
        cipher.Init(True, parameters)

        Dim inputBytes As Byte() = Encoding.UTF8.GetBytes(plainText)
        Dim cipherText As Byte() = New Byte(cipher.GetOutputSize(inputBytes.Length) - 1) {}
        Dim len As Integer = cipher.ProcessBytes(inputBytes, 0, inputBytes.Length, cipherText, 0)
        ' DoFinal writes the last ciphertext bytes and then the 16-byte tag after position len;
        ' GetOutputSize sized the buffer for both.
        cipher.DoFinal(cipherText, len)

        Dim result As Byte() = New Byte(iv.Length + cipherText.Length - 1) {}
        Array.Copy(iv, 0, result, 0, iv.Length)
        Array.Copy(cipherText, 0, result, iv.Length, cipherText.Length)

        Return Convert.ToBase64String(result)
    End Function

    ''' <summary>
    ''' Reverses EncryptToBase64 with the same key bytes. Unlike DecryptString it does not catch, so
    ''' a tag mismatch or short input throws.
    ''' </summary>
    Public Function DecryptFromBase64(base64Input As String, key As Byte()) As String
        Dim combinedData As Byte() = Convert.FromBase64String(base64Input)

        ' Extract the IV (12 bytes) and cipher text from the combined data
        Dim iv As Byte() = New Byte(11) {}
        Array.Copy(combinedData, 0, iv, 0, iv.Length)

        Dim cipherText As Byte() = New Byte(combinedData.Length - iv.Length - 1) {}
        Array.Copy(combinedData, iv.Length, cipherText, 0, cipherText.Length)

        Dim cipher As New GcmBlockCipher(New AesEngine())
        Dim parameters As New AeadParameters(New KeyParameter(key), 128, iv, Nothing)
        cipher.Init(False, parameters)

        Dim decryptedBytes As Byte() = New Byte(cipher.GetOutputSize(cipherText.Length) - 1) {}
        Dim len As Integer = cipher.ProcessBytes(cipherText, 0, cipherText.Length, decryptedBytes, 0)
        Dim len2 As Integer = cipher.DoFinal(decryptedBytes, len)

        Dim decryptedText As String = Encoding.UTF8.GetString(decryptedBytes)
        ' As in DecryptAesGcmToken, the full buffer is decoded and trailing NULs are trimmed.
        Return decryptedText.TrimEnd(vbNullChar)
    End Function

    ''' <summary>
    ''' Any string works as the key because NormalizeKey turns it into 32 bytes. GCM already puts
    ''' the tag after the ciphertext, so splitting and rejoining below keeps the same nonce,
    ''' ciphertext, tag order as EncryptToBase64, and DecryptFromBase64 with NormalizeKey of the
    ''' same string reverses it.
    ''' </summary>
    Private Function EncryptAesGcm(plainText As String, keyinput As String) As String
        Dim aesKey As Byte() = NormalizeKey(keyinput)

        ' Generate random IV
        Dim iv As Byte() = New Byte(11) {} ' 12 bytes for AES-GCM
        Dim secureRandom As New Org.BouncyCastle.Security.SecureRandom()
        secureRandom.NextBytes(iv)

        ' Convert plain text to bytes
        Dim plainBytes As Byte() = Encoding.UTF8.GetBytes(plainText)

        ' Initialize AES-GCM cipher
        Dim cipher As New GcmBlockCipher(New AesEngine())
        Dim cipherParams As New AeadParameters(New KeyParameter(aesKey), 128, iv, Nothing)
        cipher.Init(True, cipherParams) ' Set for encryption
        ' Plaintext length plus 16 matches what GetOutputSize gives for encryption with a 128-bit
        ' tag.
        Dim cipherTextBytes As Byte() = New Byte(plainBytes.Length + 16 - 1) {} ' Adjust size for tag
        Dim len As Integer = cipher.ProcessBytes(plainBytes, 0, plainBytes.Length, cipherTextBytes, 0)
        Dim finalLen As Integer = cipher.DoFinal(cipherTextBytes, len)

        ' Extract authentication tag
        Dim tag As Byte() = New Byte(15) {}
        Array.Copy(cipherTextBytes, cipherTextBytes.Length - 16, tag, 0, 16)

        ' Actual cipher text without the tag
        Dim cipherTextWithoutTag As Byte() = New Byte(cipherTextBytes.Length - 17) {}
        Array.Copy(cipherTextBytes, 0, cipherTextWithoutTag, 0, cipherTextBytes.Length - 16)

        ' Combine IV, cipher text, and tag
        Dim combined As Byte() = New Byte(iv.Length + cipherTextWithoutTag.Length + tag.Length - 1) {}
        Buffer.BlockCopy(iv, 0, combined, 0, iv.Length)
        Buffer.BlockCopy(cipherTextWithoutTag, 0, combined, iv.Length, cipherTextWithoutTag.Length)
        Buffer.BlockCopy(tag, 0, combined, iv.Length + cipherTextWithoutTag.Length, tag.Length)

        Return Convert.ToBase64String(combined)
    End Function

    ''' <summary>
    ''' Base64 is tried first, so a key string that happens to be valid Base64, such as "abcd", is
    ''' used as its 3 decoded bytes rather than as text. Other lengths are forced to 32: a 16-byte
    ''' key gets 16 zero bytes appended, and a 40-byte key keeps its first 32.
    ''' </summary>
    Private Function NormalizeKey(keyInput As String) As Byte()
        Dim key As Byte()
        Try
            key = Convert.FromBase64String(keyInput) ' Assume it's Base64
        Catch
            key = Encoding.UTF8.GetBytes(keyInput) ' Treat as UTF-8 if not Base64
        End Try

        ' Ensure it's 32 bytes for AES-256
        If key.Length <> 32 Then
            Dim resizedKey As Byte() = New Byte(31) {} ' 32 bytes
            Array.Copy(key, resizedKey, Math.Min(32, key.Length))
            Return resizedKey
        End If

        Return key
    End Function

    ''' <summary>
    ''' Logs the message and then throws a plain Exception with the same text, so the caller stops
    ''' at the first blank value.
    ''' </summary>
    Private Sub LogAndThrowIfEmpty(ByVal value As String, ByVal message As String)
        ' Trigger if the value is null, empty, or consists of whitespace.
        If String.IsNullOrWhiteSpace(value) Then
            Logger.WriteLog(LogCategory.ErrLog, message)
            Throw New Exception(message)
        End If
    End Sub

    ''' <summary>
    ''' The root must be a JSON array of objects, or EnumerateArray throws. Columns come only from
    ''' the first object's property names. Properties that appear only in later objects fail when
    ''' set on the row and are skipped by the empty Catch. An empty array gives a table with no
    ''' columns and no rows.
    ''' </summary>
    Public Function JsonStringToDataTable(jsonString As String) As DataTable
        Dim dt As New DataTable()

        Using jsonDoc As JsonDocument = JsonDocument.Parse(jsonString)
        Dim splitTest As JsonElement.ArrayEnumerator = jsonDoc.RootElement.EnumerateArray()

        Dim propertyList As List(Of String) = New List(Of String)

        For Each item As JsonElement In splitTest

            For Each splitItem As JsonProperty In item.EnumerateObject()
                Try
                    Dim header As String = splitItem.Name
                    If Not propertyList.Contains(header) Then

                        propertyList.Add(header)

                    End If


                Catch ex As Exception
                    Logger.WriteLog(LogCategory.ErrLog, "Json parse error: " & jsonString & " " & ex.Message & " " & ex.StackTrace)
                    Throw New Exception(String.Format("Get Full Exception.", splitItem))

                End Try

            Next

            ' Leaving after the first element fixes the column set to that object's properties.
            Exit For

        Next


        For Each propertyName In propertyList
            ' Names are trimmed here and again when rows are filled, so " id" and "id" refer to
            ' the same column.
            Dim dataColumn As DataColumn = dt.Columns.Add(propertyName.Trim)

        Next

        ' GetEnumerator on the struct enumerator returns a reset copy, so this second pass starts
        ' again at the first element.
        For Each item As JsonElement In splitTest


            Dim dr As DataRow = dt.NewRow()
            For Each pair As JsonProperty In item.EnumerateObject()
                Try
                    Dim header As String = pair.Name
                    ' String values are stored without quotes; numbers, booleans, null and nested
                    ' values are stored as raw JSON text, so {"id":5,"n":"x"} gives "5" and "x".
                    Dim value As String = If(pair.Value.ValueKind = JsonValueKind.String, pair.Value.GetString(), pair.Value.GetRawText())

                    dr(header.Trim) = value

                Catch ex As Exception

                End Try


            Next
            ' Each array element adds one row, even when none of its properties matched a column.
            dt.Rows.Add(dr)

        Next
        End Using

        Return dt
    End Function


    ''' <summary>
    ''' Hashes the Windows-1252 bytes of the text with MD5 and returns 32 lowercase hex characters.
    ''' </summary>
    Public Shared Function MD5Encrypt(ByVal strText As String) As String
        Dim tmpHash As Byte()
        Dim obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
        tmpHash = Encoding.GetEncoding(1252).GetBytes(strText)
        tmpHash = obj.ComputeHash(tmpHash)
        Dim sb As New StringBuilder()

        For Each item As Byte In tmpHash
            sb.Append(item.ToString("x2").ToLower)
        Next

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' MD5 of the UTF-8 password is turned into 32 hex characters, and SHA-512 of that text gives
    ''' the 128-character result. The output depends only on the password.
    ''' </summary>
    Public Function GenerateEncryptedPassword(ByVal password As String) As String
        Dim md5Hash As String = GetMD5Hash(password)
        Dim sha512Hash As String = GetSHA512Hash(md5Hash)
        Return sha512Hash
    End Function

    Private Function GetMD5Hash(ByVal input As String) As String
        Using md5 As MD5 = MD5.Create()
            Dim inputBytes As Byte() = Encoding.UTF8.GetBytes(input)
            Dim hashBytes As Byte() = md5.ComputeHash(inputBytes)
            Dim sb As New System.Text.StringBuilder()
            For Each b As Byte In hashBytes
                sb.Append(b.ToString("x2")) ' Convert to hexadecimal
            Next
            Return sb.ToString()
        End Using
    End Function

    ''' <summary>
    ''' A 64-byte digest becomes 128 lowercase hex characters, the same as SHA512Encode.
    ''' </summary>
    Private Function GetSHA512Hash(ByVal input As String) As String
        Using sha512 As SHA512 = SHA512.Create()
            Dim inputBytes As Byte() = Encoding.UTF8.GetBytes(input)
            Dim hashBytes As Byte() = sha512.ComputeHash(inputBytes)
            Dim sb As New Text.StringBuilder()
            For Each b As Byte In hashBytes
                sb.Append(b.ToString("x2"))
            Next
            Return sb.ToString()
        End Using
    End Function


    Public Function SHA256Encode(ByVal inputString As String) As String
        Dim sha256 As SHA256 = SHA256.Create() ' Create a new SHA256 hash object

        ' Encoding.Default depends on the platform, so non-ASCII input may hash differently than
        ' the UTF-8 based methods here.
        Dim inputBytes As Byte() = System.Text.Encoding.Default.GetBytes(inputString) ' Convert input string to byte array

        Dim outputBytes As Byte() = sha256.ComputeHash(inputBytes) ' Calculate the SHA256 hash of the input bytes

        Dim result As System.Text.StringBuilder = New System.Text.StringBuilder() ' Turn the output bytes into a string

        For i As Integer = 0 To outputBytes.Length - 1
            result.Append(outputBytes(i).ToString("x2")) ' x2 - hexadecimal string, lowercase, length 2
        Next

        Return result.ToString()
    End Function

    Public Function SHA512Encode(ByVal input As String) As String
        Using sha512 As SHA512 = SHA512.Create()
            Dim inputBytes As Byte() = Encoding.UTF8.GetBytes(input)
            Dim hashBytes As Byte() = sha512.ComputeHash(inputBytes)
            Dim sb As New System.Text.StringBuilder()
            For Each b As Byte In hashBytes
                sb.Append(b.ToString("x2"))
            Next
            Return sb.ToString()
        End Using
    End Function


    ''' <summary>
    ''' publicKey must be an RSA key in .NET XML form. With PKCS#1 v1.5 padding the data may be at
    ''' most the key size in bytes minus 11, for example 245 bytes for a 2048-bit key. Any failure
    ''' inside the Try returns an empty string, but null data throws before it.
    ''' </summary>
    Public Function RSAEncrypt(ByVal publicKey As String, ByVal data As String) As String
        ' Render the input stream into bytes
        Dim dataToEncrypt() As Byte = System.Text.UTF8Encoding.UTF8.GetBytes(data)

        Using rsaProvider As RSA = RSA.Create
            Try
                rsaProvider.FromXmlString(publicKey)

                Dim encryptedData() As Byte = rsaProvider.Encrypt(dataToEncrypt, RSAEncryptionPadding.Pkcs1)
                Return Convert.ToBase64String(encryptedData)

            Catch ex As Exception
                Return ""
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Matches the certificate validation callback shape and accepts a server certificate only when
    ''' there are no policy errors.
    ''' </summary>
    Function ValidateServerCertificate(ByVal sender As Object, ByVal certificate As Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean

        If sslPolicyErrors = Net.Security.SslPolicyErrors.None Then
            Return True
        Else
            ' logic to accept/reject response based on SslPolicyErrors enumeration
            Return False
        End If

    End Function


End Class
