' Handles a registration form's client-status filtering and its encrypted client search. A
' checkbox hides or shows the export-detail and upload-status tabs. GetclStatus turns the selected
' statuses into an SQL IN fragment. EncryptAES yields "IV:ciphertext" strings from a Base64 key.
' SearchWithRetryAsync builds its key from the hex text in LcMCXAESKEY, which must be set before
' the call, and needs LCMCXTOKEN and LCMCXSEARCHURL as well. It encrypts a JSON payload, posts it,
' then decrypts and inspects the reply, making up to five attempts.
Imports System.IO
Imports CCMService
Imports CDSLCMService.Classes
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports CCMService.CCMService
Imports CCMService.Common
Imports CCMService.Entity
Imports WindowsApplication1.LdSchil
Imports DevExpress.Utils.Drawing
Imports DevExpress.Spreadsheet
Imports System.Text
Imports System.Security.Cryptography
Imports System.Web.Script.Serialization
Imports System.Net.Http
Imports System.Net
Imports System.Threading.Tasks
Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Hex key text read two characters per byte. A trailing odd character is dropped by the
    ''' integer division, and a Nothing value throws inside the search's Try.
    ''' </summary>
    Private LcMCXAESKEY As String

    ''' <summary>
    ''' Keeps boolnofile and the visibility of both tabs in step with the checkbox.
    ''' </summary>
    Private Sub chkNoFile_CheckedChanged(sender As Object, e As EventArgs) Handles chkNofile.CheckedChanged
        If chkNofile.CheckState = CheckState.Checked Then
            boolnofile = True
            tabpgExpDetail.PageVisible = False
            tabpgAPIUploadstatus.PageVisible = False

        Else
            boolnofile = False
            tabpgExpDetail.PageVisible = True
            tabpgAPIUploadstatus.PageVisible = True
        End If
    End Sub

    ''' <summary>
    ''' The comma-separated EditValue becomes a quoted list, so "A,B" gives "'A','B'". An empty
    ''' selection yields "''", and then no filter text is returned at all.
    ''' </summary>
    Private Function GetclStatus(ByVal lcWhereColumn As String) As String
        Dim lcStatusIn As String = "'" & Replace(leldatuthoclientstatus.EditValue, ",", "','", , , vbText) & "'"
        If Not lcStatusIn.Equals("''") Then
            ' For "A.UuCODE" with "A,B" this branch returns "Nvl(gcm.clstatus,gc.clstatus) In
            ' 'A',gc.clstatus In 'B'". It adds no leading " And ".
            If lcWhereColumn.Trim.ToUpper.Contains("A.") Then
                Return lcWhereColumn.Replace("A.UuCODE", "Nvl(gcm.clstatus,gc.clstatus)") & " In " & lcStatusIn.Replace(",", "," & lcWhereColumn.Replace("A.UuCODE", "gc.clstatus") & " In ") & ""
            Else
                ' Other columns get a leading " And ", ready to append to an existing WHERE
                ' clause.
                Return " And " & lcWhereColumn & " In " & lcStatusIn & ""
            End If
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' The key must decode to a length AES accepts, or assigning aes.Key throws. A fresh random
    ''' 16-byte IV per call makes equal inputs encrypt differently, so a receiver must split on the
    ''' colon and use the leading Base64 IV.
    ''' </summary>
    Public Shared Function EncryptAES(ByVal data As String, ByVal aesKey As String) As String
        EncryptAES = Nothing
        Dim key As Byte() = Convert.FromBase64String(aesKey)

        Using rng = New RNGCryptoServiceProvider()
            Dim rngBytes As Byte() = New Byte(15) {}
            rng.GetBytes(rngBytes)

            Using aes As AesCryptoServiceProvider = New AesCryptoServiceProvider()
                aes.KeySize = 256
                aes.BlockSize = 128
                aes.Mode = CipherMode.CBC
                aes.Padding = PaddingMode.PKCS7
                aes.Key = key
                aes.IV = rngBytes

                Using crypto As ICryptoTransform = aes.CreateEncryptor(aes.Key, aes.IV)

                    Using ms As MemoryStream = New MemoryStream()

                        Dim encryptBytes() As Byte
                        Dim IV As String
                        Dim result As String
                        Using cs As CryptoStream = New CryptoStream(ms, crypto, CryptoStreamMode.Write)

                            Using sw = New IO.StreamWriter(cs)
                                sw.Write(data)
                            End Using

                        End Using
                        ' Read only after the CryptoStream is disposed, so the final PKCS7 block
                        ' has been flushed. ToArray still works on a closed MemoryStream.
                        encryptBytes = ms.ToArray()
                        IV = Convert.ToBase64String(rngBytes)
                        result = Convert.ToBase64String(encryptBytes)

                        EncryptAES = String.Format("{0}:{1}", IV, result)
                    End Using

                End Using

            End Using
        End Using
    End Function

    ''' <summary>
    ''' Succeeds only when some result's clientStatus equals INACTIVE, ignoring case. Success
    ''' responses with only active clients also trigger a retry. After the fifth miss the thrown
    ''' exception is caught and logged, so the task completes with Nothing.
    ''' </summary>
    Public Async Function SearchWithRetryAsync(ByVal clientCodes As List(Of String), mcmembercode As String, mcapikey As String) As Threading.Tasks.Task(Of String)
        Dim retryCount = 0
        Try
            While retryCount < 5
                retryCount += 1

                Dim searchPayload = New With {
            .clientCodes = clientCodes.ToArray(),
             .fields = {"clientCode", "clientName", "clientStatus"}
        }

                logger.WriteLog(LogCategory.Testing, "Search Payload : " & searchPayload.ToString)

                ' Turns hex pairs into bytes, so "0A1F" becomes {10, 31}.
                Dim aesKeyBytes As Byte() = Enumerable.Range(0, LcMCXAESKEY.Length \ 2).Select(Function(i) Convert.ToByte(LcMCXAESKEY.Substring(i * 2, 2), 16)).ToArray()

                ' Step 2: Serialize search payload dynamically
                Dim serializer As New JavaScriptSerializer()
                Dim jsonPayload As String = serializer.Serialize(searchPayload)
                logger.WriteLog(LogCategory.Testing, $"Serialized search payload (JSON) for attempt {retryCount}: {jsonPayload}")
                ' Step 8: HTTP POST request
                Using httpClient As New HttpClient()
                    ' Add headers for MC member code and secret key
                    ServicePointManager.SecurityProtocol = 15360
                    httpClient.DefaultRequestHeaders.Add("MC-MEMBERCODE", mcmembercode)
                    httpClient.DefaultRequestHeaders.Add("MC-APIKEY", mcapikey)
                    ' Encrypt the search payload and serialize it
                    Dim encryptedData As String = EncryptToBase64(jsonPayload, aesKeyBytes)

                    logger.WriteLog(LogCategory.Testing, "Encryption data : " & encryptedData)
                    ' Serialize request payload
                    httpClient.DefaultRequestHeaders.Authorization = New Headers.AuthenticationHeaderValue("Bearer", LCMCXTOKEN)
                    Dim content = New StringContent(encryptedData, Encoding.UTF8, "application/json")
                    Dim response = Await httpClient.PostAsync(LCMCXSEARCHURL, content)

                    ' Read the encrypted response
                    Dim responseJson As String = Await response.Content.ReadAsStringAsync()

                    logger.WriteLog(LogCategory.Testing, "JSON Response Before Decription : " & responseJson)
                    ' Decrypt the response
                    Dim decryptedJson As String = DecryptString(responseJson, aesKeyBytes)
                    logger.WriteLog(LogCategory.Testing, "JSON Response After Decription : " & decryptedJson)
                    If response.IsSuccessStatusCode AndAlso Not String.IsNullOrWhiteSpace(decryptedJson) Then
                        Dim responseParsed As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(decryptedJson)

                        ' Loop through results and log all entries where status = INACTIVE
                        If responseParsed IsNot Nothing AndAlso responseParsed.ContainsKey("results") Then
                            ' A "results" value that is not an Object() array gives Nothing here,
                            ' and the attempt counts as a miss.
                            Dim results = TryCast(responseParsed("results"), Object())

                            If results IsNot Nothing Then
                                For Each item In results
                                    Dim resultItem = TryCast(item, Dictionary(Of String, Object))
                                    ' Entries that are not JSON objects are skipped rather than
                                    ' failing the attempt.
                                    If resultItem Is Nothing Then Continue For

                                    ' Check if it's the final result entry
                                    If resultItem.ContainsKey("clientStatus") Then
                                        Dim statusValue As String = Convert.ToString(resultItem("clientStatus"))

                                        If statusValue.Equals("INACTIVE", StringComparison.OrdinalIgnoreCase) Then
                                            logger.WriteLog(LogCategory.Testing, "inactive jsonresponse : " & responseJson)
                                            Return decryptedJson
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End If
                End Using
                ' The wait grows linearly with the attempt number. If BASE_DELAY_MS were 500, the
                ' waits would be 500, 1000, 1500, 2000 and 2500 ms, the last one coming before the
                ' throw.
                Await Task.Delay(BASE_DELAY_MS * retryCount)
            End While
            ' Reached only after five attempts without an INACTIVE match.
            Throw New Exception("Maximum retry attempts reached.")
        Catch ex As Exception
            ' Logs the message and up to two levels of inner exception, then swallows the error.
            logger.WriteLog(LogCategory.Testing, "Error: " & ex.Message)
            If ex.InnerException IsNot Nothing Then
                logger.WriteLog(LogCategory.Testing, "Inner Exception: " & ex.InnerException.Message)
            End If
            If ex.InnerException?.InnerException IsNot Nothing Then
                logger.WriteLog(LogCategory.Testing, "Deepest Inner Exception: " & ex.InnerException.InnerException.Message)
            End If
        End Try
    End Function

End Class
