' Sends a personal-info update for one request to a remote service and waits for the outcome,
' returning a success flag with a message. First it gets a reference number from the token
' endpoint, using a signature string that is hashed with SHA-256 and encrypted with the public
' key. It then hashes the local attachment file and the attachment stored in the database for the
' session, and posts the file's text as multipart form data with signing headers. After that it
' polls a GetSession endpoint for up to about 60 seconds. A "-1" poll result runs a stored
' procedure that records the returned message against the request; every other failure, including
' caught exceptions, comes back as a False tuple.
Imports System.Configuration
Imports System.IO
Imports System.Net.Http
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports CCMService.Common
Imports CCMService.Entity

Partial Public Class DataService
    Implements IDataService

    ''' <summary>
    ''' Connection string for the database that holds the request record; it is used both for the
    ''' attachment lookup and for the stored procedure.
    ''' </summary>
    Dim webConnectionString As String
    ''' <summary>
    ''' Endpoint for the multipart update post; the polling URL is also built from it.
    ''' </summary>
    Dim HTTPSendRequestUpdate As String
    Dim mandant As String
    Dim httpPassword As String
    ''' <summary>
    ''' Public key passed to EncryptString for the password and for every hash that is sent.
    ''' </summary>
    Dim pubKey As String
    Dim HTTPSendRequestToken As String

    ''' This function just can use for NID and update personal info
    Private Function NLDACCMUpdatePersonalInfoNID(ByVal requestorOrg As String, ByVal sessionId As String,
                                             ByVal requestID As String, ByVal attachmentFile As String,
                                             connection As Oracle.ManagedDataAccess.Client.OracleConnection,
                                             connectDCCM As Boolean) As Tuple(Of Boolean, String)
        ' All of the steps below sit inside this Try, so an empty result table, a missing file or
        ' a short procedure result is turned into a False tuple by the Catch.
        Try
            Dim refNumber As String = String.Empty
            Dim result As String = String.Empty

            Dim enscriptHttpPassword = EncryptString(httpPassword, pubKey)
            ' The signature string carries the request id, the mandant and the encrypted password.
            ' It ends with an empty ServerSign field, and the string is sent as-is alongside its
            ' own encrypted hash.
            Dim singature = "RequestId=" & requestID &
                        "$Mandant=" & mandant &
                        "$HttpPassword=" & enscriptHttpPassword &
                        "$ServerSign="
            Dim serverSignHash = SHA256Encode(singature)
            Dim enserverSign = EncryptString(serverSignHash, pubKey)
            Dim sendSign As String = enserverSign

            result = CallUrl(HTTPSendRequestToken, "", singature, "", sendSign)
            ' The raw response is wrapped under a "data" key before it is converted, and the
            ' fields maVanBan, data and ammessage are then read from the first row.
            result = "{""data"":" & result & "}"
            Dim dt As New DataTable

            dt = JsonStringToDataTable(result)
            Dim timeRequest As String = ""
            If dt.Columns.Contains("maVanBan") Then
                ' If the response has the column but no rows, Rows(0) throws and the Catch returns
                ' the failure.
                If dt.Rows(0)("maVanBan").ToString() = "200" Then 'Success
                    refNumber = dt.Rows(0)("data").ToString()
                Else 'Failed
                    timeRequest = dt.Rows(0)("ammessage").ToString()
                    Return New Tuple(Of Boolean, String)(False, Constants.NLDACMS_TOKEN_FAILED & timeRequest)
                End If
            Else
                ' A response without maVanBan is returned in full after the token-failure prefix,
                ' so that it can be diagnosed.
                Return New Tuple(Of Boolean, String)(False, Constants.NLDACMS_TOKEN_FAILED & result)

            End If

            ' The attachment is looked up as TempPath, then a backslash, then the file name. The
            ' same file is read again below as text for the request body.
            Dim fileBytes As Byte() = File.ReadAllBytes(ConfigurationManager.AppSettings.Item("TempPath") & "\" & attachmentFile)
            Dim fileEncode As String = SHA256EncodeFile(fileBytes)
            Dim attachment As Byte()
            Dim attachmentEncode As String
            Dim dtRequest As New DataTable
            Dim sqlRequest = CommandSql.SELECT_DOCIFNO & ":request_key"
            RandomNum = Rnd()
            ' Adding " --" and a random number puts a trailing SQL comment on the query, so the
            ' text of each statement differs from call to call while the query itself stays the
            ' same.
            sqlRequest &= " --" & RandomNum
            Logger.WriteLog(LogCategory.INFO, "Request SQL: " & sqlRequest)
            sqlRequest = CommonCryptoEngine.EncryptSql(sqlRequest, "<SQL_ENCRYPTION_KEY>")

            ' The session id is bound as the request_key parameter, not concatenated into the SQL.
            dtRequest = GetDataTable_Auto(sqlRequest, webConnectionString, New Oracle.ManagedDataAccess.Client.OracleParameter("request_key", sessionId))
            If dtRequest.Rows.Count > 0 Then
                attachment = dtRequest.Rows(0)("attachment")
                ' An empty stored attachment skips hashing, so attachmentEncode is not assigned in
                ' that case.
                If attachment.Length > 0 Then
                    attachmentEncode = SHA256EncodeFile(attachment)
                End If
            Else
                WriteErrorLog(LogCategory.INFO, "Cannot get request info in database DCCM")
                Return New Tuple(Of Boolean, String)(False, "Cannot get request info in database DCCM")
            End If


            'Kiêm tra chữ ký
            Dim refNumberPrivate As String = SHA256EncodeFile(fileBytes)
            Dim refNumberPrivateEncode As String = EncryptString(refNumberPrivate, pubKey)

            Dim signaturetokenHashChanels As String
            Dim checkSignature As Boolean = False
            If checkSignature = True = True Then
                Dim signaturePublicString As String = ""
                Dim singaturetokenHashChanelsOriginalTemp = fileBytes

                Dim certificate = New X509Certificate2()
                Dim store = New X509Store()
                store.Open(OpenFlags.[ReadOnly])

                Dim coll = store.Certificates

                Dim fcoll = coll.Find(X509FindType.FindBySerialNumber, signaturePublicString, False)
                certificate = fcoll.Item(0)

                Dim cmsContent = New ContentInfo(singaturetokenHashChanelsOriginalTemp)
                Dim signedCms = New SignedCms(cmsContent, True)
                Dim signer = New CmsSigner(SubjectIdentifierType.IssuerAndSerialNumber, certificate)

                signedCms.ComputeSignature(signer, False)
                singaturetokenHashChanelsOriginalTemp = signedCms.Encode()
                signaturetokenHashChanels = Convert.ToBase64String(singaturetokenHashChanelsOriginalTemp)
            Else
                signaturetokenHashChanels = ""
            End If
            'Get thoi gian
            Dim time = Now
            ' The timestamp in yyyyMMddHHmmss form serves as the transactionId, for example
            ' 20240131235959 for the last second of a day.
            Dim transDate As String = time.ToString("yyyyMMddHHmmss")
            Dim strResult As String = ""
            Dim dataSend As String = ""
            Dim hashString = sessionId
            'Get Noi dung file json ung voi thong tin da chon de gui xuong
            strResult = File.ReadAllText(ConfigurationManager.AppSettings.Item("TempPath") & "\" & attachmentFile)
            ' Line feeds and carriage returns are removed so that the file content stays on one
            ' line inside the JSON string and the $-separated log text.
            strResult = strResult.Replace(Chr(10), "").Replace(Chr(13), "")
            dataSend = "{""transactionId"":""" & transDate & """,""orgCode"":""" & sessionId & """,""dataCode"":""" & strResult & """}"
            ' Only the hash of dataSend is sent, encrypted, in the dataSource header; dataSend
            ' itself is not posted.
            Dim signatureHashFile As String = SHA256Encode(dataSend)
            Dim encodeSignatureHashFile As String = EncryptString(signatureHashFile, pubKey)
            ' The three $-separated parts repeat the values of the singature, dataSource and
            ' serverSign headers, and here they are only logged.
            sendSign = refNumber + "$" + encodeSignatureHashFile + "$" + attachmentEncode

            Dim sendData As String = ""
            sendData = transDate + "$" + hashString + "$" + strResult + "$"
            Dim resultUpdate As String
            ' The nested Using blocks dispose the response, the form content and the client, in
            ' that order, before the result is parsed.
            Using Client = New HttpClient()

            Using Continst = New MultipartFormDataContent

            Client.DefaultRequestHeaders.Add("requestorOrg", "nldacms")
            Client.DefaultRequestHeaders.Add("singature", refNumber)
            Client.DefaultRequestHeaders.Add("dataSource", encodeSignatureHashFile)
            Client.DefaultRequestHeaders.Add("serverSign", attachmentEncode)

            Continst.Add(New StringContent(transDate), """transactionId""")
            Continst.Add(New StringContent("nldacms"), """orgCode""")
            Continst.Add(New StringContent(hashString), """hashString""")
            Continst.Add(New StringContent(strResult), """dataCode""")
            Continst.Add(New StringContent(signaturetokenHashChanels), """signature""")
            WriteErrorLog(LogCategory.INFO, "Sign send request nldacms:" & sendSign)
            WriteErrorLog(LogCategory.INFO, "Data send request nldacms:" & sendData)

            ' The call blocks on .Result, so this method waits synchronously for the HTTP
            ' response.
            Using resposempss As HttpResponseMessage = Client.PostAsync(HTTPSendRequestUpdate, Continst).Result
            Dim content = resposempss.Content
            resultUpdate = content.ReadAsStringAsync().Result
            End Using
            End Using
            End Using
            WriteErrorLog(LogCategory.INFO, "Result send request nldacms:" & resultUpdate)

            Dim dt_NLDACCMS As New DataTable

            ' Unlike the token and polling responses, this response is converted without being
            ' wrapped under a "data" key.
            dt_NLDACCMS = JsonStringToDataTable(resultUpdate)

            Dim resultSession As String = ""
            Dim messError As String = ""
            Dim messResult As String = ""

            If dt_NLDACCMS.Columns.Contains("maVanBan") Then
                If dt_NLDACCMS.Rows(0)("maVanBan").ToString().Trim() = "200" Then

                    resultSession = dt_NLDACCMS.Rows(0)("data").ToString().Trim()
                    ' resultSession is the data value from the update response. It is hashed and
                    ' encrypted for the polling header, in the same way as the token signature.
                    Dim sessionSignature As String = "resultSession=" & resultSession & "$"
                    Dim sessionHash = SHA256Encode(sessionSignature)
                    Dim encodeSessionHash = EncryptString(sessionHash, pubKey)

                    sendSign = refNumber + "$" + encodeSessionHash
                    ' The polling URL is the update URL with "SendRequest" replaced by
                    ' "GetSession", so the configured update endpoint must contain that text.
                    Dim URL_GETSESSION = HTTPSendRequestUpdate.Replace("SendRequest", "GetSession")
                    Dim check = False
                    Dim err As Boolean = False
                    Dim fileSessionName = ""
                    Dim time01 = Now
                    ' Each pass sends the same signature, and there is no delay between passes. A
                    ' "-1" or "-2" result, or any code other than 200, sets check and ends the
                    ' loop; any other data value keeps it polling.
                    While check = False

                        result = CallUrl(URL_GETSESSION, "", sessionSignature, "", sendSign)
                        result = "{""data"":" & result & "}"
                        dt_NLDACCMS = New DataTable
                        dt_NLDACCMS = JsonStringToDataTable(result)
                        If dt_NLDACCMS.Rows(0)("maVanBan").ToString().Trim() = "200" Then
                            ' A data value of "-1" is treated as the finished case. Its desc
                            ' becomes the message passed to the stored procedure, and the method
                            ' then reports success if that procedure succeeds.
                            If dt_NLDACCMS.Rows(0)("data").ToString().Trim() = "-1" Then
                                check = True
                                err = True
                                fileSessionName = dt_NLDACCMS.Rows(0)("desc").ToString()
                            ElseIf dt_NLDACCMS.Rows(0)("data").ToString().Trim() = "-2" Then
                                ' For "-2", desc holds Base64 text that is decoded as UTF-8 and
                                ' returned as the failure message.
                                Dim dataBase64 As String = dt_NLDACCMS.Rows(0)("desc").ToString()
                                Dim decodedBytes As Byte() = Convert.FromBase64String(dataBase64)
                                messResult = System.Text.Encoding.UTF8.GetString(decodedBytes)
                                check = True
                                err = False
                            Else
                                check = False
                            End If
                        Else
                            check = True
                            err = False
                            messResult = dt_NLDACCMS.Rows(0)("desc").ToString().Trim()
                        End If
                        Dim time02 = Now
                        ' The loop keeps going while check is False and no more than 60 seconds
                        ' have passed since time01. For example, if passes at 0 s and 30 s return
                        ' "0" and a pass at 61 s also returns "0", the loop exits with check False
                        ' and the method reports "Time Out".
                        If check = False And (time02 - time01).TotalSeconds <= 60 Then
                        Else
                            Exit While
                        End If
                    End While
                    If check = True Then
                        If err = True Then

                            'Goi API update process_message_id them error store error code 
                            Dim arr As New ArrayList
                            arr.Add(Constants.ERROR_CODE_KEY)
                            arr.Add("IV_KEY =" + sessionId)
                            arr.Add("IV_REQUEST_ID =" + requestID)
                            arr.Add("IV_MESSAGE = " + fileSessionName)
                            arr.Add(Constants.DATE_TIME_ORDER)
                            ' The procedure gets the error-code key, the session id, the request
                            ' id and the message from the "-1" response, in that order.
                            Dim resExe = ExecuteProcedure_Async(Constants.DCCM_PROCESS_MESSAGE_ID, arr, 1, webConnectionString, True)
                            ' The first two characters of the procedure result are a status code
                            ' and the rest is the message. A result shorter than two characters
                            ' throws and reaches the Catch.
                            If resExe.Substring(0, 2) = Constants.ERROR_CODE_SUCCESS Then
                                Return New Tuple(Of Boolean, String)(True, String.Empty)
                            Else
                                Return New Tuple(Of Boolean, String)(False, resExe.Substring(2))

                            End If
                        Else
                            Return New Tuple(Of Boolean, String)(False, messResult)
                        End If

                    Else
                        Return New Tuple(Of Boolean, String)(False, "Time Out")

                    End If
                Else
                    ' A non-200 code from the update post returns its desc as the failure message,
                    ' without any polling.
                    messError = dt_NLDACCMS.Rows(0)("desc").ToString().Trim()
                    Return New Tuple(Of Boolean, String)(False, messError)

                End If
            Else
                Return New Tuple(Of Boolean, String)(False, "Update personal info failed: " & resultUpdate)
            End If
        Catch ex As Exception
            ' The log entry holds the requestor organisation, the exception message and the stack
            ' trace, while the caller gets only the message.
            WriteErrorLog(LogCategory.ERR, Constants.NLDACMS_UPDATEPERSONALINFO & requestorOrg & Constants.EXCEPTION_STR & ex.Message & Constants.EX_STACK_TRACE & ex.StackTrace)
            Return New Tuple(Of Boolean, String)(False, "Update personal info failed: " & ex.Message)
        End Try
        Return Nothing
    End Function


End Class
