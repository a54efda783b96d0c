' Uploads one tax document to a remote gateway and records the outcome in the database.
' SubmitFileAttached first makes a signed token call and keeps the returned token in DataXML. It
' reads the file and, when enabled, builds a detached CMS signature over it. It then posts a
' multipart form, waits ten seconds and queries the document status with the same
' hash-then-encrypt signing scheme. A successful status runs an insert query; any failure or
' exception ends in cls_DeleteTableGAToken removing the token row for the request. The fields
' below must hold their gateway URLs, credentials and key before SubmitFileAttached runs.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Net.Http
Imports Oracle.ManagedDataAccess.Client
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Pkcs
Imports CCMService.Common


Partial Public Class DataService
    Implements IDataService

    ''' <summary>
    ''' Endpoint that receives the multipart upload.
    ''' </summary>
    Dim _URL_GATEWAY_CCM As String
    Dim _UserName As String
    Dim _Password As String
    ''' <summary>
    ''' Key passed to every EncryptString call in this flow: the password, the token signature, the
    ''' upload signature and the status signature.
    ''' </summary>
    Dim _ChiperKey As String
    ''' <summary>
    ''' Only the exact, case-sensitive value "YES" turns on CMS signing; any other value sends the
    ''' signature form field as an empty string.
    ''' </summary>
    Dim _CertificateCheck As String
    ''' <summary>
    ''' Serial number used to look up the signing certificate in the default X509Store.
    ''' </summary>
    Dim _SerialNumberP12 As String
    Dim _URL_GATEWAY_CCM_TOKEN As String
    Dim _URL_GATEWAY_CCM_GETDOC_STATUS As String

    ''' <summary>
    ''' Returns (True, "") on a confirmed status, otherwise False with a message prefixed
    ''' "ErrorDesc:" or "Error : ". ListAuthorized appears only in the exception log entry, and
    ''' RequestID selects both the inserted row and the token row deleted on failure.
    ''' </summary>
    Private Function SubmitFileAttached(ListAuthorized As String, RequestID As String, secretKey As String, conLOS As OracleConnection, fileName As String, taxDocument As String, taxDocumentChecksum As String, flagCertif As Integer) As Tuple(Of Boolean, String)
        Try
            cls_ErrorLog2_Insert(LogCategory.Detail, "function SubmitFileAttached" & ", RequestID :" & fileName)
            Dim DataXML As String = String.Empty
            Dim ckey As String = secretKey
            Dim ResultFunctionStr As String = ""
            Dim JSONSTR As String = String.Empty
            Dim DocRequestID As String = ""
            Dim filePath As String = Path.GetDirectoryName(taxDocument) & "\Temp\temp.txt"

            Dim user1_encrypted As String = EncryptString(_Password, _ChiperKey)
            ' The plaintext joins secretKey, the user name and the encrypted password with "&".
            ' That plaintext goes to CallUrl, while its SHA256 hash, encrypted with _ChiperKey,
            ' becomes the header value.
            Dim signature As String = "" & ckey & "&" & _UserName & "&" & user1_encrypted & ""
            Dim signature_encrypted As String = SHA256Encode(signature)
            Dim hmacSig As String = EncryptString(signature_encrypted, _ChiperKey)
            Dim hmacHeader As String = hmacSig

            ' The token response is parsed into a DataTable, and only its first row is read; an
            ' empty table throws on Rows(0) and lands in the outer Catch.
            JSONSTR = "" & CallUrl(_URL_GATEWAY_CCM_TOKEN, "", signature, "", hmacHeader) & ""

            Dim dtToken As New DataTable
            dtToken = JsonStringToDataTable(JSONSTR)
            cls_ErrorLog2_Insert(LogCategory.Detail, "" & JSONSTR)
            Dim TokenError As String = ""

            ' A response without the expected column returns the raw JSON as the failure message.
            ' An unexpected status returns the error column instead; either way nothing is
            ' uploaded.
            If dtToken.Columns.Contains("") Then
                If UCase(dtToken.Rows(0).Item("").ToString.Trim) = "" Then
                    DataXML = dtToken.Rows(0).Item("").ToString
                    ' The token later becomes an HTTP header value, and HttpClient rejects line
                    ' breaks in headers. So the regex (with a one-second timeout) strips
                    ' Environment.NewLine, then CRLF and tabs are removed again.
                    DataXML = Regex.Replace(DataXML, System.Environment.NewLine, "", RegexOptions.None, TimeSpan.FromSeconds(1))
                    DataXML = DataXML.Replace(vbCrLf, "").Replace(Chr(9), "")
                Else
                    TokenError = dtToken.Rows(0).Item("").ToString
                    ResultFunctionStr = "" & TokenError
                    Return New Tuple(Of Boolean, String)(False, ResultFunctionStr)
                End If
            Else
                ResultFunctionStr = "" & JSONSTR
                Return New Tuple(Of Boolean, String)(False, ResultFunctionStr)
            End If

            Dim docPath As String = taxDocument
            ' Both upload hashes come from the same bytes, so UploadSignature and
            ' UploadFileSignature are equal; UploadSignature is the one sent in the timestamp
            ' header.
            Dim rawbyte As Byte() = File.ReadAllBytes(docPath)
            Dim UploadSignature As String = SHA256EncodeFile(rawbyte)
            Dim UploadFileSignature As String = SHA256EncodeFile(rawbyte)
            Dim UploadFileSignatureEncrypted = EncryptString(UploadFileSignature, _ChiperKey)
            Dim p7mstring As String
            If _CertificateCheck = "YES" Then


                Dim DocumentContent As Byte() = rawbyte
                Dim Cert = New X509Certificate2()
                Dim cStore = New X509Store()
                cStore.Open(OpenFlags.ReadOnly)
                Dim cCol = cStore.Certificates
                ' With validOnly False, expired or untrusted certificates also match. If nothing
                ' matches, findResult(0) throws, and the outer Catch deletes the token row.
                Dim findResult = cCol.Find(X509FindType.FindBySerialNumber, _SerialNumberP12, False)
                Cert = findResult(0)
                Dim content = New ContentInfo(DocumentContent)
                ' Passing True makes the signature detached, so the encoded CMS holds only the
                ' signature and the file travels separately in the "file" part.
                Dim signedCms = New SignedCms(content, True)
                Dim signer = New CmsSigner(SubjectIdentifierType.IssuerAndSerialNumber, Cert)
                ' silent = False lets the platform show a prompt, such as a private-key PIN
                ' dialog, while signing.
                signedCms.ComputeSignature(signer, False)
                DocumentContent = signedCms.Encode()

                p7mstring = Convert.ToBase64String(DocumentContent)
            Else
                p7mstring = ""
            End If

            Dim DateNow As String = Now.ToString("M/d/yyyy h:mm:ss tt")
            Dim attachmentContent As String = ""
            attachmentContent = File.ReadAllText(docPath)
            attachmentContent = attachmentContent.Replace(vbCrLf, "").Replace(Chr(9), "")


            Dim REQ As String = ""
            ' The upload signature is built like the token one: the text ending in "&" is hashed
            ' with SHA256 and then encrypted with _ChiperKey.
            REQ = "" & DocRequestID & "&"
            Dim byteREQ = Encoding.UTF8.GetBytes(REQ)

            Dim Req_encrypted As String = SHA256Encode(REQ)

            Dim hmacReq As String = EncryptString(Req_encrypted, _ChiperKey)

            hmacHeader = DataXML & "&" & hmacReq & "&" & UploadSignature


            Dim retJSON As String = ""
            Dim buffer As Byte()

            ' The upload body is the raw file bytes, read again from the same path.
            buffer = File.ReadAllBytes(docPath)


            'HEADER REQUEST
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13

            ' A new client is made on each call, so the three headers added to
            ' DefaultRequestHeaders apply only to this upload.
            Dim http As HttpClient = New HttpClient()
            Dim form As MultipartFormDataContent = New MultipartFormDataContent()

            http.DefaultRequestHeaders.Add("accept", "*/*")
            http.DefaultRequestHeaders.Add("requestID", DataXML)
            http.DefaultRequestHeaders.Add("signature", hmacReq)
            http.DefaultRequestHeaders.Add("timestamp", UploadSignature)


            form.Add(New StringContent(DocRequestID), "requestID")
            form.Add(New ByteArrayContent(buffer), "file", fileName)
            form.Add(New StringContent(p7mstring), "signature")

            cls_ErrorLog2_Insert(LogCategory.Detail, "SubmitFileAttached - Header")
            cls_ErrorLog2_Insert(LogCategory.Detail, "SubmitFileAttached - URL " & _URL_GATEWAY_CCM)
            ' The token is masked in the log; only its presence shows as "***".
            cls_ErrorLog2_Insert(LogCategory.Detail, "SubmitFileAttached - requestID :" & If(String.IsNullOrEmpty(DataXML), "", "***"))
            cls_ErrorLog2_Insert(LogCategory.Detail, "SubmitFileAttached - signature :" & hmacReq)
            cls_ErrorLog2_Insert(LogCategory.Detail, "SubmitFileAttached - timestamp :" & UploadSignature)
            cls_ErrorLog2_Insert(LogCategory.Detail, "" & fileName)

            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
            ' Result blocks the thread until the post completes. A network failure surfaces as an
            ' exception, which the outer Catch handles.
            Dim httpResponse = http.PostAsync(_URL_GATEWAY_CCM, form).Result
            Dim httpContent = httpResponse.Content
            Dim json = httpContent.ReadAsStringAsync().Result
            cls_ErrorLog2_Insert(LogCategory.Detail, "SubmitFileAttached - Result String " & json)

            'read json
            Dim dtTblData As New DataTable
            dtTblData = JsonStringToDataTable(json)
            Dim StrError As String = ""

            ' A fixed ten-second pause before the status query, blocking the calling thread.
            Threading.Thread.Sleep(10000)

            Dim flagResult As Boolean = False

            ' A response lacking respCode fails with an empty StrError, so the caller receives
            ' just "ErrorDesc:".
            If dtTblData.Columns.Contains("respCode") Then
                If dtTblData.Rows(0).Item("respCode").ToString.Trim.ToUpper = "" Then
                    ' The document identifier from the upload response drives both the status
                    ' request and the inserted row.
                    Dim DocumentID As String = dtTblData.Rows(0).Item("").ToString.Trim
                    cls_ErrorLog2_Insert(LogCategory.Detail, "" & DocumentID)
                    Dim StatusReq As String = "" & DocumentID & "&"
                    Dim StatusReq_encrypted As String = SHA256Encode(StatusReq)
                    Dim hmacStatus As String = EncryptString(StatusReq_encrypted, _ChiperKey)
                    hmacHeader = DataXML & "&" & hmacStatus
                    Dim StatusUrl As String = _URL_GATEWAY_CCM_GETDOC_STATUS
                    Dim StatusResult As String = ""
                    ' The status call reuses the token in DataXML, with a signature formed by the
                    ' same hash-then-encrypt steps.
                    Dim StatusJSON As String = "" & CallUrl(StatusUrl, "", StatusReq, "", hmacHeader) & ""
                    Dim dtStatus As New DataTable
                    dtStatus = JsonStringToDataTable(StatusJSON)
                    If UCase(dtStatus.Rows(0).Item("respCode").ToString.Trim) = "" Then
                        ' Success is fixed before the insert runs; an insert failure is only
                        ' logged and does not change the returned result.
                        flagResult = True
                        Dim StatusDesc As String = UCase(dtStatus.Rows(0).Item("respCode").ToString.Trim) & "" & UCase(dtStatus.Rows(0).Item("").ToString.Trim)
                        Dim QUERY_INSERT As String = ""
                        QUERY_INSERT += ""
                        QUERY_INSERT = QUERY_INSERT & "" & StatusDesc & "" & DocumentID & "" & fileName & ""
                        QUERY_INSERT = QUERY_INSERT & "" & RequestID & ""
                        Try
                            cls_ErrorLog2_Insert(LogCategory.ErrorLog, "" & QUERY_INSERT)
                            ' The affected-row count is not checked.
                            Dim intResult As Integer = gcconnection.LD_ExecuteQuery_Async(QUERY_INSERT, conLOS)
                        Catch ex As Exception
                            cls_ErrorLog2_Insert(LogCategory.ErrorLog, "" & QUERY_INSERT & "-" & ex.Message & "" & ex.StackTrace)
                        End Try
                    Else
                        flagResult = False
                        If dtStatus.Columns.Contains("") Then
                            StrError = dtStatus.Rows(0).Item("").ToString.Trim
                            cls_ErrorLog2_Insert(LogCategory.Detail, StrError)
                        End If
                    End If
                Else
                    '' report error
                    flagResult = False
                    If dtTblData.Columns.Contains("") Then
                        StrError = dtTblData.Rows(0).Item("").ToString.Trim
                        cls_ErrorLog2_Insert(LogCategory.Detail, StrError)
                    End If
                End If
            Else
                flagResult = False
            End If

            ' On every non-success path, the token row for RequestID is removed before returning.
            ' The same happens in the Catch below, so a failed attempt never leaves its token row
            ' behind.
            If flagResult = False Then

                cls_ErrorLog2_Insert(LogCategory.Detail, "SubmitFileAttached - DELETE TABLE GA IDCARD = ")
                cls_DeleteTableGAToken(RequestID, conLOS)
                cls_ErrorLog2_Insert(LogCategory.Detail, "flagResult :" & flagResult)
                cls_ErrorLog2_Insert(LogCategory.Detail, "StrError :" & StrError)
                Return New Tuple(Of Boolean, String)(False, "ErrorDesc:" & StrError)
            End If

            Return New Tuple(Of Boolean, String)(True, "")

        Catch ex As Exception
            cls_ErrorLog2_Insert(LogCategory.ErrorLog, "function SubmitFileAttached ( " & ListAuthorized & ")" & ex.Message & "" & ex.StackTrace)
            cls_ErrorLog2_Insert(LogCategory.Detail, "SubmitFileAttached - DELETE TABLE GA IDCARD = ")
            cls_DeleteTableGAToken(RequestID, conLOS)
            Return New Tuple(Of Boolean, String)(False, "Error : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Deletes the T_GA_TOKEN_CCM rows for RequestID, with RequestID placed into the SQL text
    ''' exactly as given. Errors are logged and swallowed, so callers continue to their own return
    ''' value.
    ''' </summary>
    Private Sub cls_DeleteTableGAToken(RequestID As String, conLOS As OracleConnection)
        Try
            ' An empty RequestID skips the delete entirely.
            If RequestID <> String.Empty Then
                Dim QUERY_DELETE As String = "DELETE FROM LOSDB.T_GA_TOKEN_CCM WHERE GACO_REQ_ID = " & RequestID
                Try
                    cls_ErrorLog2_Insert(LogCategory.ErrorLog, "function cls_DeleteTableGAToken : " & QUERY_DELETE)
                    Dim intResult As Integer = gcconnection.LD_ExecuteQuery_Async(QUERY_DELETE, conLOS)
                Catch ex As Exception
                    cls_ErrorLog2_Insert(LogCategory.ErrorLog, "function cls_DeleteTableGAToken : " & QUERY_DELETE & "-" & ex.Message & "" & ex.StackTrace)
                End Try
            End If
        Catch ex As Exception
            cls_ErrorLog2_Insert(LogCategory.ErrorLog, "function cls_DeleteTableGAToken :" & ex.Message & "" & ex.StackTrace)
        End Try
    End Sub


End Class
