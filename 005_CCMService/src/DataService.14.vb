' Checks a client's depository account status in Oracle and, when it is not open, reports the
' account to an external API and stores what the API sends back. AutoCDSLdispin does the work: it
' builds an Oracle connection string from decrypted app settings and reads the API address and key
' from a view. It then encrypts a request with EncryptString, decrypts the reply with
' DecryptString and writes the result back to beneficiary_account. The two cipher helpers must use
' the same key and IV, because the API reply is decrypted with the key used to encrypt the
' request. The remaining helpers handle dates, hashing and text unescaping.
Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web
Imports System.Data.Common
Imports System.Net
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity
Imports CCMService.Common
Imports System.ServiceModel
Imports System.Globalization.CultureInfo
Imports System.Security.Policy
Imports CCMService.DAL
Imports System.IO.Compression
Imports System.Text.Json
Imports System.Web.Script.Serialization
Imports System.Net.Http
Imports System.Net.Http.Headers


Partial Public Class DataService
    Implements IDataService


    ''' <summary>
    ''' These credential, connection and API fields are instance state that AutoCDSLdispin
    ''' overwrites on each call. If the API view returns no row, gcCdslApiUrl and gcCdslApiKey keep
    ''' whatever values they already held.
    ''' </summary>
    Dim gcDbUserId As String
    Dim gcDbPassword As String
    Dim gcDataSource As String
    Dim gctwconnectionstring As String
    Dim gcCdslApiUrl As String
    Dim gcCdslApiKey As String
    Dim gcaxconnectionstring As String

    ''' <summary>
    ''' Returns the exception message on any failure. On the success path it ends with no Return, so
    ''' VB gives the default Nothing.
    ''' </summary>
    Private Function AutoCDSLdispin(ByVal tcClientcode As String) As String Implements IDataService.AutoCDSLdispin
        Dim lcdpId As String = ""
        Dim cn_oracle As New OracleConnection
        Dim lcValddpid As String
        Dim lcvaliddigits As String
        Dim lcProcName As String

        Dim lcDpCode, lcBenAcCode As String
        Try

            gcaxconnectionstring = "tw_axis"

            lcDpCode = ""
            lcBenAcCode = String.Empty
            lcValddpid = ""
            lcvaliddigits = String.Empty
            lcProcName = "AutoCDSLdispin"
            Logger.WriteLog(LogCategory.Application, "Start of the Function call")

            Dim ln_Flag As Integer = 0
            Dim logstring As String = ""

            Dim encryptUsername = ConfigurationManager.AppSettings("encryptUsername")
            Dim encryptPassword = ConfigurationManager.AppSettings("encryptPassword")
            Dim UserType = ConfigurationManager.AppSettings("usertype")
            gcDbUserId = Decrypt(encryptUsername)
            gcDbPassword = Decrypt(encryptPassword)
            gcDataSource = UserType
            ' Builds an Oracle connection string from the user ID and password decrypted from
            ' appSettings, and the data source taken from the usertype setting.
            gctwconnectionstring = "User ID=" + gcDbUserId + ";Password=" + gcDbPassword + ";Data Source=" + gcDataSource + ";Persist Security Info=True"

            cn_oracle = New OracleConnection(gctwconnectionstring)
            cn_oracle.Open()
            Dim l_cquery As String = ""
            Dim lcdpstatus As String = ""
            Dim l_ds_check As New DataTable

            l_cquery = ""
            l_ds_check = New DataTable
            l_cquery = "Select * from CDSLOND.vw_autodpyn "
            l_cquery &= "where act_no is null "

            ' Appends a random number as a trailing SQL comment. Logging happens before
            ' EncryptSql, so the log holds the readable query text.
            RandomNum = Rnd()
            l_cquery = l_cquery & " -- Random Number: " & RandomNum
            Logger.WriteLog(LogCategory.Application, "Query : " & l_cquery)
            l_cquery = CommonCryptoEngine.EncryptSql(l_cquery, "Autocdsl")

            ' Only the first row's api_url and api_key are used, even if the view returns several
            ' rows.
            l_ds_check = GetDataTable_Auto(l_cquery, gctwconnectionstring)
            If l_ds_check IsNot Nothing AndAlso l_ds_check.Rows.Count > 0 Then
                gcCdslApiUrl = l_ds_check.Rows(0)("api_url").ToString()
                gcCdslApiKey = l_ds_check.Rows(0)("api_key").ToString()
            End If
            l_ds_check = Nothing


            ' Check Beneficiary  DPID is Frozen or Valid or Not
            lcdpId = tcClientcode
            Dim l_ds_check2 As New DataTable
            ' Single quotes in the client code are doubled before it is put between quotes, so O'X
            ' becomes O''X.
            l_cquery = "select account_status from cdslond.beneficiary_account where DPAM_SBA_NO = '" & Replace(lcdpId, "'", "''") & "'"


            RandomNum = Rnd()
            l_cquery = l_cquery & " -- Random Number: " & RandomNum
            Logger.WriteLog(LogCategory.Application, "Query : " & l_cquery)
            l_cquery = CommonCryptoEngine.EncryptSql(l_cquery, "Autocdsl")

            l_ds_check2 = GetDataTable_Auto(l_cquery, gctwconnectionstring)
            If l_ds_check2 IsNot Nothing Then
                Select Case True
                    Case l_ds_check2.Rows.Count > 0
                        lcdpstatus = l_ds_check2.Rows(0)("account_status").ToString().Trim
                End Select
            End If

            ' The check is exact and case-sensitive after Trim, so a missing row (empty status),
            ' "OPEN" or "Closed" all go on to the API call.
            If lcdpstatus <> "Open" Then

                Dim DpIdno As String = lcdpId

                ' This re-reads the same account, without the CDSLOND schema prefix, to get the
                ' reference fields for the request. If no row comes back, all four values stay
                ' empty and are still sent.
                l_cquery = "Select * from beneficiary_ACCOUNT where DPAM_SBA_NO = '" & Replace(DpIdno, "'", "''") & "'"

                RandomNum = Rnd()
                l_cquery = l_cquery & " -- Random Number: " & RandomNum
                Logger.WriteLog(LogCategory.Application, "Query : " & l_cquery)
                l_cquery = CommonCryptoEngine.EncryptSql(l_cquery, "Autocdsl")

                l_ds_check = GetDataTable_Auto(l_cquery, gctwconnectionstring)

                Dim LcRrn, LcAckNo, LcDeptId, LcCDSLAppStatus As String

                LcRrn = String.Empty
                LcAckNo = String.Empty
                LcDeptId = String.Empty
                LcCDSLAppStatus = String.Empty


                If l_ds_check IsNot Nothing Then
                    Select Case True
                        Case l_ds_check.Rows.Count > 0
                            LcRrn = l_ds_check.Rows(0)("rrn").ToString.Trim()
                            LcAckNo = l_ds_check.Rows(0)("ack_no").ToString.Trim()
                            LcDeptId = l_ds_check.Rows(0)("dept_code").ToString.Trim()
                            LcCDSLAppStatus = l_ds_check.Rows(0)("cdsl_app_status").ToString.Trim()
                    End Select
                End If

                Dim httpClient As HttpClient
                Dim content As MultipartFormDataContent
                Dim httpResponse As HttpResponseMessage
                Dim responseBody As HttpContent

                Dim responseContent, apiResponseDt As String

                Dim JsonData As DataTable

                Dim currentTime As Date = Now
                Dim firstcallformattedTime As String = currentTime.ToString("dd-MM-yyyy HH:mm:ss")

                ' For example, ack number A1 and status S gives
                ' REQUEST_REFNO=A1&APP_STATUS=S&TRANSACTION_TIMESTAMP=dd-MM-yyyy
                ' HH:mm:ss&FORMAT=JSON, with the current local time filled in.
                Dim StrEncrypt As String = "REQUEST_REFNO=" + LcAckNo + "&APP_STATUS=" + LcCDSLAppStatus + "&TRANSACTION_TIMESTAMP=" + firstcallformattedTime + "&FORMAT=JSON"
                Logger.WriteLog(LogCategory.Application, StrEncrypt)

                ' Encrypted with the API key read from the view. The key's UTF-8 byte length must
                ' be a valid AES key size (16, 24 or 32 bytes), or EncryptString throws.
                Dim encjson As String = EncryptString(StrEncrypt, gcCdslApiKey)

                Dim json As String = LcRrn + "~" + LcDeptId.ToString() + "~REQUEST"
                Logger.WriteLog(LogCategory.Application, json)

                ' This assignment changes the security protocol for every outgoing connection in
                ' the process, not just this client.
                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
                httpClient = New HttpClient()
                content = New MultipartFormDataContent()
                httpClient.DefaultRequestHeaders.Add("Cache-Control", "no-cache")
                ' The rrn goes in the Access-Token header and the dept code in customer_key. The
                ' encrypted payload is sent as the multipart form field named request.
                httpClient.DefaultRequestHeaders.Add("Access-Token", LcRrn)
                httpClient.DefaultRequestHeaders.Add("customer_key", LcDeptId.ToString())
                httpClient.DefaultRequestHeaders.Add("Accept", "application/json")
                content.Add(New StringContent(encjson), "request")


                Logger.WriteLog(LogCategory.Application, encjson)
                ' .Result blocks the calling thread until the POST completes.
                httpResponse = httpClient.PostAsync(gcCdslApiUrl, content).Result

                responseBody = httpResponse.Content
                responseContent = responseBody.ReadAsStringAsync().Result

                ' The success flag and numeric status are captured before the response is
                ' disposed, so the exception thrown below can still report them along with the
                ' body.
                Dim llApiSuccess As Boolean = httpResponse.IsSuccessStatusCode
                Dim lcApiStatus As String = CInt(httpResponse.StatusCode).ToString()
                httpResponse.Dispose()
                content.Dispose()
                httpClient.Dispose()

                If Not llApiSuccess Then
                    Throw New HttpRequestException("API status " & lcApiStatus & " : " & responseContent)
                End If

                ' The response body is expected to be Base64 ciphertext under the same key.
                ' Plain-text or JSON error bodies make FromBase64String throw, which lands in the
                ' outer Catch.
                apiResponseDt = DecryptString(responseContent, gcCdslApiKey)

                Logger.WriteLog(LogCategory.Application, apiResponseDt)

                Dim Jsondt As New DataTable

                Jsondt = JsonStringToDataTable(apiResponseDt)

                If Jsondt.Columns.Contains("Status") Then


                    ' Only the first row is checked. A Status column with zero rows throws here
                    ' and is reported through the outer Catch.
                    If Jsondt.Rows(0)("Status").ToString.Trim = "000" Then

                        ' The dept code is appended without quotes, unlike the string values
                        ' elsewhere.
                        Dim l_ano1 = "Update beneficiary_account set dis_flag = 'Y' where dept_code = " & LcDeptId
                        Try
                            Dim i1 As Integer = gcconnection.LD_ExecuteQuery_Async(l_ano1, cn_oracle)
                        Catch ex As Exception
                            ' The update failure is logged and rethrown. The outer Catch then
                            ' closes the connection again and returns the message.
                            cn_oracle.Close()
                            Logger.WriteLog(LogCategory.Error, "Update failed : " & l_ano1 & " : Error : " & ex.Message & vbCrLf & ex.StackTrace)
                            Throw
                        End Try

                    Else

                        ' Any non-"000" status only stores an account number when the response
                        ' carries BENEFICIARY_ACCOUNT_NUMBER; otherwise nothing is written.
                        If Jsondt.Columns.Contains("BENEFICIARY_ACCOUNT_NUMBER") Then
                            Dim benacccode = Jsondt.Rows(0)("BENEFICIARY_ACCOUNT_NUMBER").ToString.Trim

                            Dim l_ano = "Update beneficiary_account set ben_account_no = '" & Replace(benacccode, "'", "''") & "' where dept_code = " & LcDeptId
                            Try
                                Dim i1 As Integer = gcconnection.LD_ExecuteQuery_Async(l_ano, cn_oracle)
                            Catch ex As Exception
                                cn_oracle.Close()
                                Logger.WriteLog(LogCategory.Error, "Update failed : " & l_ano & " : Error : " & ex.Message & vbCrLf & ex.StackTrace)
                                Throw
                            End Try

                        End If

                    End If

                End If

            End If


            cn_oracle.Close()


        Catch ex As Exception
            cn_oracle.Close()
            Logger.WriteLog(LogCategory.Error, "AutoCDSLdispin : " & tcClientcode & " : Error : " & ex.Message & vbCrLf & ex.StackTrace)
            Return ex.Message

        End Try


    End Function


    ''' <summary>
    ''' Parses with en-US culture and drops the time via Date. A SourceDate that does not match
    ''' SourceDateFormat throws FormatException to the caller.
    ''' </summary>
    Public Function ConvertDate(SourceDate As String, SourceDateFormat As String, ReqFormat As String) As String
        Dim efin As DateTime = DateTime.ParseExact(SourceDate, SourceDateFormat, New CultureInfo("en-us"))
        Return efin.[Date].ToString(ReqFormat)
    End Function

    ''' <summary>
    ''' This reverses EncryptString: Base64 decode, then AES-CBC with PKCS7 using the UTF-8 key
    ''' bytes and a new 16-byte IV. That IV matches the one EncryptString creates, so ciphertext
    ''' from one round-trips through the other.
    ''' </summary>
    Function DecryptString(input As String, Key As String) As String
        Dim aes As New RijndaelManaged With {
           .Mode = CipherMode.CBC,
           .Padding = PaddingMode.PKCS7
        }
        Dim inputbytearray As Byte() = Convert.FromBase64String(input)
        Dim keybytearray As Byte() = Encoding.UTF8.GetBytes(Key)
        Dim ivBytearray As Byte() = New Byte(15) {}
        aes.Key = keybytearray
        aes.IV = ivBytearray
        Dim decryptedString As String = Nothing

        Dim decryptor As ICryptoTransform = aes.CreateDecryptor(aes.Key, aes.IV)

        Using memoryStream As New MemoryStream(inputbytearray)
            Using cryptoStream As New CryptoStream(memoryStream, decryptor, CryptoStreamMode.Read)
                Using sr As New StreamReader(cryptoStream)
                    decryptedString = sr.ReadToEnd()
                End Using
            End Using
        End Using

        Return decryptedString
    End Function


    ''' <summary>
    ''' Produces 64 lowercase hex characters, two per hash byte.
    ''' </summary>
    Public Function SHA256EncodeFile(bytes As Byte()) As String

        ' Create a SHA256
        Dim sha = SHA256.Create()

        'ComputeHash - returns byte array  
        Dim byteArray As Byte() = sha.ComputeHash(bytes)

        'Convert byte array to a string  
        Dim sb As New StringBuilder()

        For i As Integer = 0 To byteArray.Length - 1
            ' The x2 format pads each byte to two digits, so the byte 10 becomes "0a", not "a".
            sb.Append(byteArray(i).ToString("x2"))
        Next
        Return sb.ToString()

    End Function

    ''' <summary>
    ''' StreamWriter writes UTF-8 without a BOM. A 20-byte input pads to 32 bytes of ciphertext and
    ''' then 44 Base64 characters.
    ''' </summary>
    Function EncryptString(input As String, Key As String) As String
        Dim aes As New RijndaelManaged With {
            .Mode = CipherMode.CBC,
            .Padding = PaddingMode.PKCS7
        }

        Dim keybytearray As Byte() = Encoding.UTF8.GetBytes(Key)
        aes.Key = keybytearray
        Dim ivBytearray As Byte() = New Byte(15) {}
        aes.IV = ivBytearray


        Dim encryptor As ICryptoTransform = aes.CreateEncryptor(aes.Key, aes.IV)

        Dim encryptedbuffer As Byte()

        Using memoryStream As New MemoryStream
            Using cryptoStream As New CryptoStream(memoryStream, encryptor, CryptoStreamMode.Write)
                Using sw = New StreamWriter(cryptoStream)
                    sw.Write(input)
                End Using
                ' ToArray is read only after the StreamWriter's Using ends. Disposing the writer
                ' closes the CryptoStream, which flushes the final padded block; reading earlier
                ' would miss it.
                encryptedbuffer = memoryStream.ToArray()
            End Using
        End Using

        Return Convert.ToBase64String(encryptedbuffer)
    End Function


    ''' <summary>
    ''' Undoes four escapes in a fixed order. Because %26 is replaced after &amp;lt;, the input
    ''' "a%26lt;" becomes "a&amp;lt;", not "a&lt;".
    ''' </summary>
    Function GdrctryDataSR(lcstring As String)

        Dim input = lcstring.ToString()
        input = input.Replace("&lt;", "<")
        input = input.Replace("&gt;", ">")
        input = input.Replace("%26", "&")
        input = input.Replace("%2B", "+")

        Return input

    End Function

End Class
