' Turns strings into Base64 ciphertext and back with AES, using two schemes that share no keys.
' Encrypt and Decrypt derive one fixed key from the constructor's sharedKey and run AES in ECB
' mode, and GetProfileDetails uses Decrypt to restore nine columns of a profile query result when
' the connection is Oracle. EncryptData and DecryptData instead seed a key from an 18-digit
' timestamp carried at the front of their output, and pass it to GenerateKey, which fills the
' Shared m_Key and m_IV that EncryptDataWithUTF8 and DecryptDataWithUTF8 then read. Failures
' surface as message boxes or fixed text, not as exceptions.
Option Compare Text
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports CCMService.Common
Public Class CryptingEngine
    Private privateKey As String
    ''' <summary>
    ''' Set in the constructor to the UTF-8 text of privateKey after Base64 decoding; Encrypt and
    ''' Decrypt each build a new instance only to read it as their key seed.
    ''' </summary>
    Private sharedKey As String

    ' Key ' IV '
    Public Shared m_Key(15) As Byte
    Public Shared m_IV(15) As Byte

    Public Sub New()
        privateKey = "S0OEV7CLLLKVOJ8QESHT"
        sharedKey = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(privateKey))
    End Sub

    ''' <summary>
    ''' Encrypt and Decrypt must keep the same key derivation, mode and padding, or Decrypt cannot
    ''' restore what Encrypt produced.
    ''' </summary>
    Public Shared Function Encrypt(ByVal toEncrypt As String) As String
        Try
            Dim toEncryptBytes As Byte()
            Dim key As Byte()
            Dim crypto As New CryptingEngine()
            Dim aes As Aes
            Dim encryptor As ICryptoTransform
            Dim encrypted() As Byte

            toEncryptBytes = System.Text.Encoding.UTF8.GetBytes(toEncrypt)

            Using sha256 As New SHA256CryptoServiceProvider
                ' SHA-256 gives 32 bytes, so the AES key is 256 bits; the same seed always yields
                ' the same key.
                key = sha256.ComputeHash(System.Text.Encoding.UTF8.GetBytes(crypto.sharedKey))
                sha256.Clear()
            End Using

            aes = Aes.Create
            aes.Key = key
            aes.Mode = CipherMode.ECB
            aes.Padding = PaddingMode.PKCS7

            encryptor = aes.CreateEncryptor
            encrypted = encryptor.TransformFinalBlock(toEncryptBytes, 0, toEncryptBytes.Length)
            aes.Clear()
            Return Convert.ToBase64String(encrypted)
        Catch e As Exception
            ' The Function then ends without a Return, so the caller gets Nothing instead of
            ' ciphertext.
            Dim result As MsgBoxResult = MsgBox(e.Message)
        End Try
    End Function

    ''' <summary>
    ''' forError is never used in decryption; it is only shown in the error box so that the failing
    ''' value can be identified.
    ''' </summary>
    Public Shared Function Decrypt(ByVal toDecrypt As String, ByVal forError As String) As String
        Try
            Dim toDecryptBytes() As Byte = Convert.FromBase64String(toDecrypt)
            Dim key As Byte()
            Dim crypto As New CryptingEngine

            Dim aes As Aes
            Dim decryptor As ICryptoTransform
            Dim decrypted() As Byte

            Using sha256 As New SHA256CryptoServiceProvider
                key = sha256.ComputeHash(System.Text.Encoding.UTF8.GetBytes(crypto.sharedKey))
                sha256.Clear()
            End Using

            aes = Aes.Create
            aes.Key = key
            aes.Mode = CipherMode.ECB
            aes.Padding = PaddingMode.PKCS7

            decryptor = aes.CreateDecryptor
            decrypted = decryptor.TransformFinalBlock(toDecryptBytes, 0, toDecryptBytes.Length)
            aes.Clear()

            Return System.Text.Encoding.UTF8.GetString(decrypted)
        Catch e As Exception
            ' As in Encrypt, the caller receives Nothing after the message box.
            MsgBox("A critical Error has occured in the System. Please restart the application. Please Note the value : " & forError)
        End Try
    End Function

    ''' <summary>
    ''' Reads two hex digits at every even index, e.g. "0AFF" gives {10, 255}; an odd-length string
    ''' throws on its last index.
    ''' </summary>
    Private Shared Function HexStringToBytes(ByVal hex As String) As Byte()
        Return Enumerable.Range(0, hex.Length) _
    .Where(Function(x) x Mod 2 = 0) _
    .Select(Function(x) Convert.ToByte(hex.Substring(x, 2), 16)) _
    .ToArray()
    End Function

    Private Shared Function BytesToHexString(bytes As Byte()) As String
        ' BitConverter writes "0A-FF"; removing the dashes gives "0AFF", the form HexStringToBytes
        ' reads.
        Dim s As String = BitConverter.ToString(bytes)
        Return s.Replace("-", "")
    End Function

    Private Shared Function BytesToString(ByVal bytes As Byte()) As String
        Dim SB As String = String.Empty
        For Each item As Byte In bytes
            ' Each byte becomes one character through Chr, so the string has as many characters as
            ' the array has bytes.
            SB += Chr(item)
        Next
        Return SB
    End Function

    Public Shared Function GetProfileDetails() As DataTable
        Dim [sql] As String = ""
        Dim dbFields As ArrayList
        Dim dt As DataTable
        ' If gHost matches neither branch, dt is never assigned.
        If gHost = g_host.action_xls Then
            dbFields = New ArrayList()
            With dbFields

                .Add("SELECT NAME,DESCRIPTION,COMP_CR_PRIMARY_KEY,ORG_CR_PRIMARY_KEY,ORG_UNIT_NAME_1,MEMBER_ID_1,IS_USERNAME_VALID,ROLE_NAME,COUNTRY_NAME,COUNTRY_CODE,ORG_UNIT_TYPE,STATUS,COMP_CR_NAME,COMP_CR_CODE,REGION_NAME,REGION_CR_PRIMARY_KEY FROM C_VW_CR_SEARCH_LOGIN_DETAILS WHERE 1 = 1 ")

            End With
            dt = SqlAction("C_VW_CR_SEARCH_LOGIN_DETAILS", dbFields, C_EMPTY_CLASS, C_EMPTY_FILTER, ParamZENSATRO(0), 3)
        ElseIf gHost = g_host.hosting_env Then
            sql = "<PROFILE_DETAILS_QUERY>"
            sql += "<PROFILE_DETAILS_CONDITION>"
            ' /*-------- Encryption for Login changes----------*/
            If OptValidateConnectionApi = "Y" Then
                Dim randomBytes(3) As Byte
                Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                    rng.GetBytes(randomBytes)
                End Using
                ' Shifting the 32-bit value right by 8 keeps 24 bits (0 to 16777215); dividing by
                ' 2^24 gives a fraction in [0, 1), e.g. 8388608 gives 0.5. The result is kept in
                ' gRandomNumber and appended to the query before encryption.
                gRandomNumber = CStr(CSng((BitConverter.ToUInt32(randomBytes, 0) >> 8) / 16777216.0R))
                sql += " " + gRandomNumber
                Logger.WriteLog(LogCategory.WCFSync, "Before SQL String encryption :: " + sql)
                sql = CommonCryptoEngine.EncryptSql(sql, "<SQL_ENCRYPTION_KEY>")

                Logger.WriteLog(LogCategory.WCFSync, "After SQL String encryption :: " + sql)
            End If
            dt = SqlWebAction(sql, OptValidateConnectionApi)
        End If

        ' Each listed column is replaced by its decrypted text; the second argument is only the
        ' label shown if that value fails to decrypt, which is why USERNAME is labelled
        ' USER_MASTER.
        If CONNECTION_TYPE = "ORACLE" Then
            For Each row In dt.Rows
                row("USERNAME") = Decrypt(row("USERNAME"), "USER_MASTER")
                row("CUSTOMER_NAME") = Decrypt(row("CUSTOMER_NAME"), "CUSTOMER_NAME")
                row("NAME") = Decrypt(row("NAME"), "NAME")
                row("PHONE_NUMBER") = Decrypt(row("PHONE_NUMBER"), "PHONE_NUMBER")
                row("EMAIL_ID") = Decrypt(row("EMAIL_ID"), "EMAIL_ID")
                row("CUSTOMER_ID") = Decrypt(row("CUSTOMER_ID"), "CUSTOMER_ID")
                row("ADDRESS") = Decrypt(row("ADDRESS"), "ADDRESS")
                row("LOGOUT_DURATION") = Decrypt(row("LOGOUT_DURATION"), "LOGOUT_DURATION")
                row("IP_ADDRESS") = Decrypt(row("IP_ADDRESS"), "IP_ADDRESS")
            Next
        End If
        Return dt
    End Function

    Public Shared Function EncryptData(ByVal EnteredValue As String) As String
        Dim DateTimeValue As Date
        Dim DateValue As String
        Dim ImplementedValue As String = ""
        Dim tempValue As String

        Dim toEncrypt As String

        DateTimeValue = System.DateTime.Now
        ' The format yields exactly 18 digits (4+2+2+2+2+2+4), the length DecryptData strips off.
        DateValue = DateTimeValue.ToString("yyyyMMddHHmmssffff")
        ImplementedValue = ""

        toEncrypt = EnteredValue.Trim
        tempValue = "5824018926571573"
        ' Encryption of date time
        For cnt = 0 To DateValue.Length - 1
            ' Each timestamp digit d selects the character at index d of tempValue, so the key
            ' text also has 18 characters and depends only on the timestamp.
            ImplementedValue = ImplementedValue + tempValue.Chars(Convert.ToInt32(DateValue.ToString.Chars(cnt).ToString)).ToString
        Next

        Dim result As String = EncryptDataWithUTF8(ImplementedValue, toEncrypt)
        ' The plain timestamp is prefixed to the Base64 ciphertext so that DecryptData can rebuild
        ' the same key text.
        EncryptData = DateValue + result
    End Function

    Public Shared Function DecryptData(ByVal EnteredValue As String) As String
        Dim DateTimeValue As Date
        Dim DateValue As String
        Dim ImplementedValue As String = ""
        Dim tempValue As String
        Dim toDecrypt As String
        toDecrypt = EnteredValue.Trim

        DateTimeValue = System.DateTime.Now
        ' Input shorter than 18 characters makes Substring throw here; DateTimeValue is not used
        ' to decode.
        DateValue = toDecrypt.Substring(0, 18)
        toDecrypt = toDecrypt.Substring(18)
        ImplementedValue = ""
        tempValue = "5824018926571573"
        ' Encryption of date time
        For cnt = 0 To DateValue.Length - 1
            ImplementedValue = ImplementedValue + tempValue.Chars(Convert.ToInt32(DateValue.ToString.Chars(cnt).ToString)).ToString
        Next
        Dim result As String = DecryptDataWithUTF8(ImplementedValue, toDecrypt)
        DecryptData = result
    End Function

    ''' <summary>
    ''' Errors come back as readable text rather than exceptions, so callers cannot tell them from
    ''' ciphertext by type.
    ''' </summary>
    Private Shared Function EncryptDataWithUTF8(ByVal keyText As String, ByVal plainText As String) As String
        If plainText.Length > 92160 Then
            Return "Cannot Process More than 90000 Characters as Input"
        End If

        If Not GenerateKey(keyText) Then Return "Error in Key Generation"

        ' A five-character, right-aligned length prefix is added, e.g. "hello" becomes "
        ' 5hello", so decryption can recover the exact text.
        plainText = String.Format("{0,5}", plainText.Length) + plainText
        ' New Byte(n) allocates n+1 bytes, so a trailing zero byte is encrypted too; the length
        ' prefix lets decryption drop it.
        Dim toEncrypt As Byte() = New Byte(plainText.Length) {}
        Dim testEnc As ASCIIEncoding = New ASCIIEncoding
        testEnc.GetBytes(plainText, 0, plainText.Length, toEncrypt, 0)

        Dim m_Algorithm As Aes = Aes.Create()
        ' GenerateKey must have run just before this, because the encryptor copies whatever m_Key
        ' and m_IV hold; Aes.Create defaults to CBC with PKCS7 padding.
        Dim mEncryptor As ICryptoTransform = m_Algorithm.CreateEncryptor(m_Key, m_IV)
        Dim m_InputStream As MemoryStream = New MemoryStream(toEncrypt)
        Dim m_CryptoStream As CryptoStream = New CryptoStream(m_InputStream, mEncryptor, CryptoStreamMode.Read)
        Dim m_OutStream As MemoryStream = New MemoryStream()
        Dim bytesRead As Integer
        Dim m_byteData As Byte() = New Byte(1024) {}
        Do
            ' The loop pulls ciphertext through the CryptoStream in blocks of up to 1024 bytes
            ' until Read returns 0, which happens once the final padded block has been produced.
            bytesRead = m_CryptoStream.Read(m_byteData, 0, 1024)
            If bytesRead <> 0 Then m_OutStream.Write(m_byteData, 0, bytesRead)
        Loop While bytesRead > 0

        If m_OutStream.Length = 0 Then
            Return String.Empty
        Else
            Return Convert.ToBase64String(m_OutStream.GetBuffer(), 0, m_OutStream.Length)
        End If
    End Function

    Private Shared Function DecryptDataWithUTF8(ByVal keyText As String, ByVal cipherText As String) As String
        ' Base64 never contains spaces, so every space is treated as a '+'.
        cipherText = cipherText.Replace(" ", "+")
        If Not GenerateKey(keyText) Then Return "Error in Key Generation"

        Dim cs_len As Integer = 0
        Dim m_Algorithm As Aes = Aes.Create()
        Dim mDecryptor As ICryptoTransform = m_Algorithm.CreateDecryptor(m_Key, m_IV)
        Dim m_OutStream As MemoryStream = New MemoryStream()
        Dim m_CryptoStream As CryptoStream = New CryptoStream(m_OutStream, mDecryptor, CryptoStreamMode.Write)
        Dim cipher As Byte() = New Byte(cipherText.Length - 1) {}

        Try
            cipher = Convert.FromBase64CharArray(cipherText.ToCharArray(), 0, cipherText.Length)
        Catch Ex As Exception
            Return "Invalid Cipher Text"
        End Try

        Dim cipher_offset As Long = 0
        Dim cipher_len As Long = cipherText.Length
        Try
            m_CryptoStream.Write(cipher, 0, cipher.Length)
            m_CryptoStream.FlushFinalBlock()

            Dim c_Txt As Byte() = m_OutStream.GetBuffer()
            Dim testEnc As ASCIIEncoding = New ASCIIEncoding
            cipherText = testEnc.GetString(c_Txt, 0, m_OutStream.Length)

            ' The first five characters hold the length written by EncryptDataWithUTF8;
            ' Convert.ToInt32 accepts the leading spaces, e.g. "    5" gives 5, and Substring then
            ' keeps exactly that many characters after the prefix.
            Dim orgLen As String = cipherText.Substring(0, 5)
            Dim orgIntLen As Integer = Convert.ToInt32(orgLen)

            cipherText = cipherText.Substring(5, orgIntLen)
            cs_len = m_OutStream.Length
            Return cipherText
        Catch ex As Exception
            cipherText = "Error during Decryption"
            Return cipherText
        End Try
    End Function

    ''' <summary>
    ''' Hashes the ASCII bytes of keyText with SHA-256 and splits the 32-byte digest: bytes 0 to 15
    ''' become m_Key (AES-128) and bytes 16 to 31 become m_IV, so the same key text always gives the
    ''' same key and IV.
    ''' </summary>
    Private Shared Function GenerateKey(ByVal keyText As String) As Boolean
        Dim hash As Byte()
        Try
            Dim c_Key As Byte() = New Byte(keyText.Length - 1) {}
            Dim testEnc As ASCIIEncoding = New ASCIIEncoding
            Dim len As Integer = testEnc.GetBytes(keyText, 0, keyText.Length, c_Key, 0)
            Dim SHA_1 As SHA256CryptoServiceProvider = New SHA256CryptoServiceProvider()

            hash = SHA_1.ComputeHash(c_Key)

            For iCount As Integer = 0 To 15
                m_Key(iCount) = hash(iCount)
            Next

            For iCount As Integer = 16 To 31
                m_IV(iCount - 16) = hash(iCount)
            Next
            Return True
        Catch
            Return False
        End Try
    End Function

End Class
