' Provides two independent symmetric ciphers plus loading of profile credentials. Encrypt/Decrypt
' use TripleDES with a key derived from a fixed constant, and GetProfileDetails runs Decrypt on
' every credential column when profile encryption is switched on. EncryptData/DecryptData derive a
' key from today's date, then M_EncryptData/M_DecryptData run DES using the shared m_Key and m_IV
' arrays, which InitKey overwrites on every call. Text produced by one pair cannot be read by the
' other pair, and the date-based pair reads back only on the same calendar day.
Option Compare Text

Imports System.IO
Imports System.Security.Cryptography
Imports System.Text


''' <summary>
''' Summary for this class that does encryption and decryption
''' </summary>

Public Class CryptingEngine

    Private Const CryptingKey As String = "<CRYPTING_KEY>"
    ''' <summary>
    ''' Eight bytes each, as DES requires; InitKey refills both before every DES operation, so their
    ''' contents reflect the latest key used.
    ''' </summary>
    Public Shared m_IV() As Byte = New Byte(7) {}
    Public Shared m_Key() As Byte = New Byte(7) {}


    ''' <summary>
    ''' The MD5 hash of the constant gives 16 bytes, a valid TripleDES key size; ECB mode needs no
    ''' IV, so the same input and key always give the same Base64 output.
    ''' </summary>
    Public Shared Function Encrypt(toEncrypt As String) As String
        Dim keyArray As Byte()
        Dim toEncryptArray As Byte()

        toEncryptArray = UTF8Encoding.UTF8.GetBytes(toEncrypt)

        Dim hashmd5 As MD5CryptoServiceProvider
        hashmd5 = New MD5CryptoServiceProvider()

        keyArray = hashmd5.ComputeHash(UTF8Encoding.UTF8.GetBytes(CryptingKey))

        hashmd5.Clear()

        Dim tdes As TripleDESCryptoServiceProvider
        tdes = New TripleDESCryptoServiceProvider()

        tdes.Key = keyArray
        tdes.Mode = CipherMode.ECB
        tdes.Padding = PaddingMode.PKCS7

        Dim cTransform As ICryptoTransform
        cTransform = tdes.CreateEncryptor()

        Dim resultArray As Byte()
        resultArray = cTransform.TransformFinalBlock(toEncryptArray, 0, toEncryptArray.Length)

        tdes.Clear()

        Return Convert.ToBase64String(resultArray)
    End Function

    ''' <summary>
    ''' Reverses Encrypt step for step; a string that is not Base64, or was not made by Encrypt,
    ''' throws from the decode or the padding check.
    ''' </summary>
    Public Shared Function Decrypt(toDecrypt As String) As String
        Dim keyArray As Byte()
        Dim toEncryptArray As Byte()


        toEncryptArray = Convert.FromBase64String(toDecrypt)

        Dim hashmd5 As MD5CryptoServiceProvider
        hashmd5 = New MD5CryptoServiceProvider()

        keyArray = hashmd5.ComputeHash(UTF8Encoding.UTF8.GetBytes(CryptingKey))

        hashmd5.Clear()

        Dim tdes As TripleDESCryptoServiceProvider
        tdes = New TripleDESCryptoServiceProvider()

        tdes.Key = keyArray
        tdes.Mode = CipherMode.ECB
        tdes.Padding = PaddingMode.PKCS7

        Dim cTransform As ICryptoTransform
        cTransform = tdes.CreateDecryptor()

        Dim resultArray As Byte()
        resultArray = cTransform.TransformFinalBlock(toEncryptArray, 0, toEncryptArray.Length)

        tdes.Clear()

        ' UTF8 here must match the UTF8 encoding applied to the input in Encrypt.
        Return UTF8Encoding.UTF8.GetString(resultArray)
    End Function

    ''' <summary>
    ''' Takes each even index and parses two hex digits, so "0A1F" gives {10, 31}; an odd-length
    ''' string throws on its final Substring.
    ''' </summary>
    Private Shared Function HexStringToByteArray(hex As String) As Byte()
        Return Enumerable.Range(0, hex.Length).Where(Function(x) x Mod 2 = 0).[Select](Function(x) Convert.ToByte(hex.Substring(x, 2), 16)).ToArray()
    End Function

    ''' <summary>
    ''' BitConverter gives "0A-1F" and removing the dashes leaves "0A1F".
    ''' </summary>
    Private Shared Function ByteArrayTohexString(bytearray As Byte()) As String
        Dim hs As String = BitConverter.ToString(bytearray)
        Return hs.Replace("-", "")
    End Function

    ''' <summary>
    ''' Maps each byte to a character code, so {65, 66} becomes "AB".
    ''' </summary>
    Private Shared Function ASCIIByteArrayToString(bytearray As Byte()) As String
        Dim ASCIIString As String = [String].Empty
        Dim b As Byte
        For Each b In bytearray
            ASCIIString += Chr(b)
        Next
        Return ASCIIString
    End Function

    ''' <summary>
    ''' This Function for get All Credential of Profile
    ''' </summary>
    Public Shared Function GetProfileDetails() As DataTable
        Dim lcQuery As String = ""
        Dim lAtbl As DataTable


        ' Head-office logins read through a stored procedure; branch logins query TBLPROFILE
        ' directly; any other login type leaves lAtbl as Nothing.
        If gLoginType = LoginType.HO Then

            Dim larrParameterList As New ArrayList

            larrParameterList.Add("ocurProfile¥O¥R¥")
            lAtbl = LD_ExecProcedure("Zensatro.Sp_GetProfileDetails", larrParameterList, gcUserId, gcUserPass, gcDataString(0), 3)
        ElseIf gLoginType = LoginType.Branch Then
            lcQuery = " Select CLDUSERNAME,CLDPASSWORD,CLDCONNECTSTRING,CLDCDSLUSERNAME,CLDCDSLPASSWORD,CLDCDSLCONNECTSTRING,"
            lcQuery += " CLDNDSLUSERNAME,CLDNSDLPASSWORD,CLDNSDLCONNECTSTRING FROM TBLPROFILE"
            lAtbl = GetDataTable(lcQuery)
        End If
        ' Option Compare Text makes this match "y" as well as "Y".
        If gcencryptprofile = "Y" Then
            ' Each credential column is replaced in place with its Decrypt result, so stored
            ' values must come from Encrypt, not EncryptData.
            For Each ldr As Object In lAtbl.Rows

                ldr("CLDUSERNAME") = Decrypt(ldr("CLDUSERNAME"))
                ldr("CLDPASSWORD") = Decrypt(ldr("CLDPASSWORD"))
                ldr("CLDCONNECTSTRING") = Decrypt(ldr("CLDCONNECTSTRING"))
                ldr("CLDCDSLUSERNAME") = Decrypt(ldr("CLDCDSLUSERNAME"))
                ldr("CLDCDSLPASSWORD") = Decrypt(ldr("CLDCDSLPASSWORD"))
                ldr("CLDCDSLCONNECTSTRING") = Decrypt(ldr("CLDCDSLCONNECTSTRING"))
                ldr("CLDNDSLUSERNAME") = Decrypt(ldr("CLDNDSLUSERNAME"))
                ldr("CLDNSDLPASSWORD") = Decrypt(ldr("CLDNSDLPASSWORD"))
                ldr("CLDNSDLCONNECTSTRING") = Decrypt(ldr("CLDNSDLCONNECTSTRING"))

            Next
        End If

        Return lAtbl
    End Function

    ''' <summary>
    ''' M_EncryptData Function  
    '''  uses DESCryptoServiceProvider for encryption
    '''  Paramaters : (byval)(string) strKey and (byval)(string) strdata , Enteredvalue ( strData ) is encrypted using the Key(strkey)
    '''  Returns : (String)- returns encrypted data 
    ''' </summary>
    ''' <param name="strKey"></param>
    ''' <param name="strData"></param>
    ''' <returns>lcFinished</returns>
    Private Shared Function M_EncryptData(strKey As String, strData As String) As String
        Dim lcFinished As String

        ' 92160 is 90 × 1024; the limit also keeps the length within the five-digit prefix added
        ' below.
        If strData.Length > 92160 Then
            lcFinished = "Error. Data String too large. Keep within 90Kb."
            Return lcFinished
        End If

        If Not InitKey(strKey) Then
            lcFinished = "Error. Fail to generate key for encryption"
            Return lcFinished
        End If
        ' Prefixes a zero-padded five-digit length, so "abc" becomes "00003abc"; M_DecryptData
        ' uses it to cut the plaintext back to its exact length.
        strData = String.Format("{0,5:00000}", strData.Length) & strData

        ' VB array bounds are inclusive, so this holds one byte more than the string, and that
        ' last byte stays zero.
        Dim btInput() As Byte = New Byte(strData.Length) {}

        Dim ascENC As New ASCIIEncoding()
        ascENC.GetBytes(strData, 0, strData.Length, btInput, 0)

        Dim csEncrypt As ICryptoTransform
        Dim desEncrypt As DESCryptoServiceProvider = New DESCryptoServiceProvider()
        csEncrypt = desEncrypt.CreateEncryptor(m_Key, m_IV)


        Dim msEncrypt As New MemoryStream(btInput)


        ' In Read mode the CryptoStream encrypts as it is read, and the DES padding is applied
        ' when the input runs out.
        Dim csStreamEncrypt As CryptoStream = New CryptoStream(msEncrypt, csEncrypt, CryptoStreamMode.Read)

        Dim msOutput As MemoryStream = New MemoryStream()

        Dim br As Byte() = New Byte(1024) {}
        Dim nBytes As Integer

        ' Copies ciphertext in chunks of up to 1024 bytes until Read returns zero.
        Do
            nBytes = csStreamEncrypt.Read(br, 0, 1024)
            If Not nBytes = 0 Then
                msOutput.Write(br, 0, nBytes)
            End If
        Loop While nBytes > 0

        If msOutput.Length = 0 Then
            lcFinished = String.Empty
        Else
            ' GetBuffer may be longer than the data written, so only Length bytes are encoded.
            lcFinished = Convert.ToBase64String(msOutput.GetBuffer(), 0, CInt(msOutput.Length))
        End If


        Return lcFinished
    End Function

    Public Shared Function EncryptData(EnteredValue As String) As String

        ' Each of the six ddMMyy digits indexes the character table, so on 25 March 2024
        ' ("250324") characters 2, 5, 0, 3, 2, 4 form the key; the table needs at least ten
        ' characters.
        Dim ldpredefinedKey = System.DateTime.Now.ToString("ddMMyy")
        Dim ldCurrentkey As String = ""
        Dim ldbCode As String = ""
        ldbCode = EnteredValue.Trim()

        Dim ldDatePass As String = "<DATE_KEY_CHARS>"
        For i As Integer = 0 To ldpredefinedKey.Length - 1
            ldCurrentkey += ldDatePass.Chars(Convert.ToInt32(ldpredefinedKey.ToString().Chars(i).ToString())).ToString()
        Next

        Dim ResultStr As String
        ' Errors come back as strings beginning "Error." rather than as exceptions, so callers
        ' must check the text.
        ResultStr = M_EncryptData(ldCurrentkey, ldbCode)

        Return ResultStr
    End Function

    Public Shared Function DecryptData(EnteredValue As String) As String

        Dim ldpredefinedKey = System.DateTime.Now.ToString("ddMMyy")
        Dim ldCurrentkey As String = ""
        Dim ldbCode As String = ""
        ldbCode = EnteredValue.Trim()
        Dim ldDatePass As String = "<DATE_KEY_CHARS>"

        For i As Integer = 0 To ldpredefinedKey.Length - 1
            ldCurrentkey += ldDatePass.Chars(Convert.ToInt32(ldpredefinedKey.ToString().Chars(i).ToString())).ToString()
        Next

        Dim ResultStr As String

        ' The key is rebuilt from today's date, so data encrypted on an earlier day produces a
        ' different key and decryption fails.
        ResultStr = M_DecryptData(ldCurrentkey, ldbCode)

        Return ResultStr

    End Function


    ''' <summary>
    ''' M_DecryptData Function 
    ''' uses DESCryptoServiceProvider for decryption
    ''' Paramaters : (byval)(string) strKey and (byval)(string) strdata , Enteredvalue ( strData ) is decrypted using the Key(strkey)
    ''' Returns : (String)- returns decrypted data 
    ''' </summary>
    ''' <param name="strKey"></param>
    ''' <param name="strData"></param>
    ''' <returns>lcFinalString</returns>
    Private Shared Function M_DecryptData(strKey As String, strData As String) As String

        ' Any space in the input is read as the Base64 "+" character.
        strData = strData.Replace(" ", "+")
        Dim lcFinalString As String
        If Not InitKey(strKey) Then
            lcFinalString = "Error. Fail to generate key for decryption"
            Return lcFinalString
        End If

        Dim byteIndex As Integer
        byteIndex = 0

        Dim desEncrypt As DESCryptoServiceProvider = New DESCryptoServiceProvider()
        Dim csCrypto As ICryptoTransform = desEncrypt.CreateDecryptor(m_Key, m_IV)

        Dim msDecrypt As New MemoryStream()
        Dim csDecrypt As New CryptoStream(msDecrypt, csCrypto, CryptoStreamMode.Write)

        Dim btInput(strData.Length - 1) As Byte
        Try
            ' The preallocated array is replaced by the decoder's result; malformed Base64 returns
            ' an error string.
            btInput = Convert.FromBase64CharArray(strData.ToCharArray(), 0, strData.Length)
        Catch ex As Exception
            lcFinalString = "Error. Input Data is not base64 encoded."
            Return lcFinalString
        End Try
        Dim lilen As Long = 0
        Dim slen As Long = strData.Length

        Try
            csDecrypt.Write(btInput, 0, btInput.Length)
            ' FlushFinalBlock strips the padding and throws if the key or data is wrong, which the
            ' Catch below reports.
            csDecrypt.FlushFinalBlock()

            Dim arLength As New ASCIIEncoding()
            lcFinalString = arLength.GetString(msDecrypt.GetBuffer(), 0, CInt(msDecrypt.Length))

            Dim ilenToRead As String = lcFinalString.Substring(0, 5)

            Dim ilenToread_int As Integer = Convert.ToInt32(ilenToRead)

            ' Reads the five-digit length and returns only that many characters after it, dropping
            ' the extra zero byte added during encryption.
            lcFinalString = lcFinalString.Substring(5, ilenToread_int)

            byteIndex = CInt(msDecrypt.Length)

            Return lcFinalString

        Catch ex As Exception
            ' Covers wrong key, corrupt data, a non-numeric prefix, or text shorter than its
            ' stated length.
            lcFinalString = "Error. Decryption Failed. Possibly due to incorrect Key or corrputed data"
        End Try
        Return lcFinalString
    End Function

    ''' <summary>
    ''' InitKey Function  
    '''  Ths function can be used to initialse the key 
    '''  Paramaters : (byval)(string) strKey 
    '''  Returns : (boolean)- returns True or False
    '''  Uses :    m_Key()  m_IV()
    ''' </summary>
    ''' <param name="strKey"></param>
    ''' <returns>True or False</returns>
    Private Shared Function InitKey(strKey As String) As Boolean
        Try
            ' Convert Key To Byte Array
            Dim bytesKey() As Byte = New [Byte](strKey.Length - 1) {}
            Dim encoding As New System.Text.ASCIIEncoding()
            encoding.GetBytes(strKey, 0, strKey.Length, bytesKey, 0)

            ' Hash Key 
            Dim oHashMD5 As New SHA1CryptoServiceProvider()
            ' SHA1 yields 20 bytes from any input, including an empty key.
            Dim bytesHash() As Byte = oHashMD5.ComputeHash(bytesKey)

            ' Set secret key For  encryption.
            ' Use first 8 bytes of hash.
            For i As Integer = 0 To 8 - 1
                ' Hash bytes 0–7 become the DES key.
                m_Key(i) = bytesHash(i)
            Next

            ' Hash bytes 8–15 become the IV, so the key and IV both depend only on strKey.
            For i As Integer = 8 To 16 - 1
                m_IV(i - 8) = bytesHash(i)
            Next

            ' A failure, such as a Nothing key, returns False, and callers report an error string
            ' instead.
            Return True
        Catch
            ' ignore error , if any , and return false
            Return False
        End Try
    End Function

End Class
