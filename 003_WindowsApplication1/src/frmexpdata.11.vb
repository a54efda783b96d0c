' Uploads an export file to a remote service in three network steps, all signed with checksums
' passed through FieldEnCrypt with aesKey. UploadJSONData first asks apIServiceURL for a file key,
' then posts the file and an optional detached CMS signature as multipart form data, and finally
' checks the returned reference at vStatusUploadApiURL before recording it through
' objclsExportData. CallUrl performs the first and last calls and reads their headers from a
' "~"-separated string. The fields hold the endpoints, credentials, key and certificate serial
' that these calls need, so they must be set before UploadJSONData runs. Option Compare Text makes
' every "=" string test in this file case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports CCMService.Common
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml
Imports System.Net
Imports System.Net.Http

Imports System.Security.Cryptography
Imports System.Linq
Imports System.Text
Imports System.Text.RegularExpressions
Imports TORVEDOR

Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Endpoint for the first call, which returns the file key that the later requests send as
    ''' serviceName.
    ''' </summary>
    Private apIServiceURL As String
    Private fileUploadApiURL As String
    Private apiUserName As String
    Private apiPassword As String
    ''' <summary>
    ''' Key passed to every FieldEnCrypt call, for the password, the request checksums and the
    ''' status checksum alike.
    ''' </summary>
    Private aesKey As String
    ''' <summary>
    ''' Only the value "AUTHEN", in any letter case, turns on CMS signing of the file.
    ''' </summary>
    Private authSignatureAlgorithm As String
    ''' <summary>
    ''' Used as the certificate serial number when searching the user's store for the signing
    ''' certificate.
    ''' </summary>
    Private certimei As String
    ''' <summary>
    ''' Endpoint for the status check that runs after a successful upload.
    ''' </summary>
    Private vStatusUploadApiURL As String

    Dim objclsExportData As clsImportExport

#Region "load data"
    Private Sub loaddata()
        Try
            ' Errors from grid setup are reported through callerr with this form as owner instead
            ' of propagating.
            grVw(grVwMain, Me, True, Nothing, Me.Text, False, False, False)
        Catch ex As System.Exception
            callerr(ex, Me)
        End Try
    End Sub
#End Region

    Private Sub UploadJSONData(ByVal fileName As String, ByVal filePath As String, ByVal pcdoc As String)
        Try
            Dim FileKey As String = String.Empty
            Dim tpcode As String
            tpcode = ledpcode.Text.Trim
            Dim strRes As String = String.Empty
            Dim documentNo As String = ""
            Dim exportPath As String = System.IO.Path.GetDirectoryName(filePath) & ""

            '----------------------------------------------------------------------
            Dim passwordEnc As String = FieldEnCrypt(apiPassword, aesKey)
            ' The three parts are joined with no separator, so tpcode "T01", user "u" and
            ' encrypted password "X" give "T01uX"; this string is the request body, and its
            ' encrypted checksum is the Authorization header.
            Dim getFileKeyPara As String = "" & tpcode & "" & apiUserName & "" & passwordEnc & ""
            Dim paraChecksum As String = FieldCRCString(getFileKeyPara)
            Dim paraChecksumEnc As String = FieldEnCrypt(paraChecksum, aesKey)
            Dim reqHeader As String = paraChecksumEnc
            ' The header has no "~", so CallUrl's GET branch puts the whole string into
            ' Authorization; a failed call comes back as an empty string because of the
            ' surrounding concatenation.
            strRes = "" & CallUrl(apIServiceURL, "", getFileKeyPara, "GET", reqHeader) & ""
            Dim filekeyData As New DataTable
            filekeyData = JsonStringToDataTable(strRes)

            Dim ErrorCode As String = ""
            ' A response without an errorCode column, such as a non-JSON reply, shows the raw
            ' response and stops; a table with no rows throws and reaches the outer handler.
            If filekeyData.Columns.Contains("errorCode") Then
                Select Case True
                    Case True
                        If UCase(filekeyData.Rows(0)("errorCode").ToString.Trim) = "CN001" Then
                            FileKey = filekeyData.Rows(0)("data").ToString()
                            ' The pattern is the literal CR/LF pair, so line breaks are removed
                            ' before quotes and opening brackets are stripped from the key.
                            FileKey = Regex.Replace(FileKey, Environment.NewLine, "")
                            FileKey = FileKey.Replace("""", "").Replace("[", "")
                        Else
                            ErrorCode = filekeyData.Rows(0)("errorCode").ToString
                            Dim ans = MessageBox.Show("เกิดข้อผิดพลาดจาก ข้อมูลผู้ใช้งาน : " & ErrorCode)
                            Exit Sub
                        End If
                End Select
            Else
                Dim ans = MessageBox.Show("เกิดข้อผิดพลาดจาก ข้อมูลผู้ใช้งาน : " & strRes)
                Exit Sub
            End If

            Dim filepathDec As String = filePath
            Dim fileBytes() As Byte = System.IO.File.ReadAllBytes(filepathDec)

            ' The file checksum becomes the FileName header of the upload.
            Dim fileChecksum As String = FieldCRC(fileBytes)

            Dim token2 As String = FieldCRC(fileBytes)
            Dim token3 As String

            token3 = FieldEnCrypt(token2, aesKey)

            Dim SignData As String = ""

            If authSignatureAlgorithm = "AUTHEN" Then

                Dim certificatesign As New System.Security.Cryptography.X509Certificates.X509Certificate2
                Dim certStoresign As New System.Security.Cryptography.X509Certificates.X509Store
                Dim messageBytessign = fileBytes
                certStoresign.Open(System.Security.Cryptography.X509Certificates.OpenFlags.ReadOnly)

                Dim certCollectionsign = certStoresign.Certificates

                ' With validOnly False, matching certificates are returned whether or not their
                ' chain validates; if none match, index 0 below throws and the outer handler
                ' reports it.
                Dim fcollection1sign = certCollectionsign.Find(System.Security.Cryptography.X509Certificates.X509FindType.FindBySerialNumber, certimei, False)

                certificatesign = fcollection1sign(0)

                Dim contentInfosign As New System.Security.Cryptography.Pkcs.ContentInfo(messageBytessign)
                ' Passing True makes the signature detached, so the encoded result holds only the
                ' signature and the file itself travels in the separate "file" part.
                Dim signedCmssign As New System.Security.Cryptography.Pkcs.SignedCms(contentInfosign, True)

                Dim cmsSignersign As New System.Security.Cryptography.Pkcs.CmsSigner(System.Security.Cryptography.Pkcs.SubjectIdentifierType.IssuerAndSerialNumber, certificatesign)

                ' Passing False for silent allows Windows to prompt the user, for example for a
                ' smart-card PIN, while signing.
                signedCmssign.ComputeSignature(cmsSignersign, False)

                messageBytessign = signedCmssign.Encode()

                ' The Base64 DER signature is sent as the "params" part; without AUTHEN that part
                ' is an empty string.
                SignData = System.Convert.ToBase64String(messageBytessign)
            Else
                SignData = ""
            End If

            Dim timestamp As Date = Now
            Dim actualdate As String = timestamp.ToString("yyyy-MM-dd HH:mm:ss")

            '----------------------------------------------------------------------
            Dim req As String = ""
            '----------------------------------------------------------------------
            req = File.ReadAllText(filepathDec)
            req = req.Replace("""", "").Replace("[", "")

            Dim reqDec As String = ""
            ' With documentNo always empty in this method, this string and its checksum are the
            ' same on every call.
            reqDec = "xxxxxx " & documentNo & Chr(34) & "]"
            Dim inputbyte1 As Byte() = Encoding.UTF8.GetBytes(reqDec)
            Dim cenDec = FieldCRCString(reqDec)
            Dim cenEnc = FieldEnCrypt(cenDec, aesKey)
            reqHeader = FileKey & "~" & cenEnc & "~" & fileChecksum

            Dim rest As String = ""
            Dim uploadBytes As Byte() = System.IO.File.ReadAllBytes(filepathDec)

            '--------------------------------------------------------------------------------
            Logger.WriteLog(LogCategory.Informational, "calling TobaccoExportAPIURL")
            Logger.WriteLog(LogCategory.Informational, "TobaccoExportAPI: " & fileUploadApiURL)
            Logger.WriteLog(LogCategory.Informational, "FileKey: " & FileKey)
            ' The token is masked as "***" in the log whenever it is non-empty.
            Logger.WriteLog(LogCategory.Informational, "Token: " & If(String.IsNullOrEmpty(cenEnc), "", "***"))
            Logger.WriteLog(LogCategory.Informational, "PostParameter: " & fileChecksum)
            Logger.WriteLog(LogCategory.Informational, "File Path: " & fileName)

            'Creating the HttpClient instance 
            Dim muClient As New HttpClient

            'Creating the HttpContent object 
            Dim mcontent = New MultipartFormDataContent

            ' Headers are set on a new client for each upload, so nothing carries over between
            ' calls.
            muClient.DefaultRequestHeaders.Add("Accept", "application/json, text/plain, */*")
            muClient.DefaultRequestHeaders.Add("serviceName", FileKey)
            muClient.DefaultRequestHeaders.Add("Authorization", cenEnc)
            muClient.DefaultRequestHeaders.Add("FileName", fileChecksum)

            mcontent.Add(New StringContent(documentNo), "DocumentNo")
            ' The bytes come from filePath; fileName only labels the multipart part.
            mcontent.Add(New ByteArrayContent(uploadBytes), "file", fileName)
            mcontent.Add(New StringContent(SignData), "params")
            ' Result blocks until the server answers; a failed request surfaces as an
            ' AggregateException caught by the outer handler.
            Dim result = muClient.PostAsync(fileUploadApiURL, mcontent).Result

            Dim content = result.Content
            Dim returnStr = content.ReadAsStringAsync.Result
            Logger.WriteLog(LogCategory.Informational, "Result Response Success from TokenAPI: " & returnStr)


            Dim fileuploadData As New DataTable
            fileuploadData = JsonStringToDataTable(returnStr)
            Dim FailReasonVD As String = ""
            ' The calling thread pauses for ten seconds after parsing the reply and before acting
            ' on it.
            Threading.Thread.Sleep(10000)

            If fileuploadData.Columns.Contains("errorCode") Then
                ' Upload success is CN000, while both the key lookup and the status check expect
                ' CN001.
                If fileuploadData.Rows(0)("errorCode").ToString.Trim = "CN000" Then
                    Dim SuccessUniqueRefNo As String = fileuploadData.Rows(0)("data").ToString.Trim()
                    Logger.WriteLog(LogCategory.Informational, "FailUniqueRefNo : " & SuccessUniqueRefNo)
                    '----------------------------------------------------------------------
                    Dim statusReq As String = "[" & Chr(34) & SuccessUniqueRefNo & Chr(34) & "]"
                    Dim statusChecksum As String = FieldCRCString(statusReq)
                    Dim statusChecksumEnc As String = FieldEnCrypt(statusChecksum, aesKey)
                    ' The two-part header makes CallUrl's POST branch send FileKey as serviceName
                    ' and the encrypted checksum as Authorization.
                    reqHeader = FileKey & "~" & statusChecksumEnc

                    strRes = "" & CallUrl(vStatusUploadApiURL, "", statusReq, "POST", reqHeader) & ""
                    Dim vstatusData As New DataTable
                    vstatusData = JsonStringToDataTable(strRes)
                    ' This reads errorCode before the column check below, so a status reply
                    ' without that column throws into the outer handler.
                    If UCase(vstatusData.Rows(0)("errorCode").ToString.Trim) = "CN001" Then
                        Dim vR3 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("พบ Upload File :", Text)
                        Dim msgreturn As String = String.Empty
                        Logger.WriteLog(LogCategory.Informational, "File Path: " & fileName & "" & SuccessUniqueRefNo & "" & pcdoc & "")
                        ' objclsExportData must already be assigned here, or the
                        ' NullReferenceException goes to the outer handler after the success
                        ' message has been shown.
                        msgreturn = objclsExportData.setexportAPIupload(ZENSATRO, 1, fileName, SuccessUniqueRefNo, pcdoc, "", "", "", vfslogin)
                        Logger.WriteLog(LogCategory.Informational, msgreturn)
                        Dim intReUpload As Integer = 0
                        Try
                            ' A return code that CInt cannot convert is reported with no owner
                            ' form; the method exits either way.
                            intReUpload = CInt(fncReturnCode(msgreturn, Nothing))
                        Catch ex2 As System.Exception
                            callerr(ex2, Nothing)
                            Exit Sub
                        End Try
                        Exit Sub
                    End If
                    ' Any status code other than CN001 is shown to the user and ends the upload.
                    If vstatusData.Columns.Contains("errorCode") Then
                        FailReasonVD = vstatusData.Rows(0)("errorCode").ToString.Trim
                        Dim ans = DevExpress.XtraEditors.XtraMessageBox.Show("เอกสารนี้ Upload ไปแล้ว : " & FailReasonVD, Me.Text)
                        Exit Sub
                    End If
                Else
                    ' Any upload code other than CN000 is shown, and the status check is skipped.
                    FailReasonVD = fileuploadData.Rows(0)("errorCode").ToString.Trim
                    Dim ans = DevExpress.XtraEditors.XtraMessageBox.Show("เอกสารนี้ Upload ไปแล้ว : " & FailReasonVD, Me.Text)
                    Exit Sub
                End If
            End If
        Catch ex As System.Exception
            ' Any failure in the whole sequence, including network, file and certificate errors,
            ' is reported through callerr.
            callerr(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Sends tcUserAuth as a UTF-8 text/plain body to lcUrl and returns the response body; tcoption
    ''' only selects which "~" parts of tcHeader become headers, and Token is not read.
    ''' </summary>
    Function CallUrl(ByVal lcUrl As String, ByVal Token As String, ByVal tcUserAuth As String, ByVal tcoption As String, ByVal tcHeader As String) As String
        Dim rtCall As String
        Logger.WriteLog(LogCategory.Informational, "===Call CallUrl Function=== ")
        Logger.WriteLog(LogCategory.Informational, "method: " & tcoption)
        Logger.WriteLog(LogCategory.Informational, "URL: " & lcUrl)
        Logger.WriteLog(LogCategory.Informational, "Header: " & If(String.IsNullOrEmpty(tcHeader), "", "***"))
        Logger.WriteLog(LogCategory.Informational, "PostParameter: " & If(String.IsNullOrEmpty(tcUserAuth), "", "***"))
        Dim wproxy As System.Net.WebProxy = Nothing
        Dim rawJsonRtn As String
        Dim httpClientHandlerRtn As New HttpClientHandler

        ' A proxy is built only when both clProxy and clProxyPort are non-blank; a non-numeric
        ' port throws here, outside the Try, so the exception reaches the caller.
        If System.Configuration.ConfigurationManager.AppSettings("clProxy") IsNot Nothing AndAlso System.String.IsNullOrWhiteSpace(System.Configuration.ConfigurationManager.AppSettings("clProxy")) = False AndAlso System.Configuration.ConfigurationManager.AppSettings("clProxyPort") IsNot Nothing AndAlso System.String.IsNullOrWhiteSpace(System.Configuration.ConfigurationManager.AppSettings("clProxyPort")) = False Then
            wproxy = New System.Net.WebProxy(System.Configuration.ConfigurationManager.AppSettings("clProxy"), System.Convert.ToInt32(System.Configuration.ConfigurationManager.AppSettings("clProxyPort"))) With {
                                    .UseDefaultCredentials = True
            }
            ' Explicit credentials replace the default ones only when both username and password
            ' are non-blank.
            If System.Configuration.ConfigurationManager.AppSettings("clProxyUsername") IsNot Nothing AndAlso System.String.IsNullOrWhiteSpace(System.Configuration.ConfigurationManager.AppSettings("clProxyUsername")) = False AndAlso System.Configuration.ConfigurationManager.AppSettings("clProxyPassword") IsNot Nothing AndAlso System.String.IsNullOrWhiteSpace(System.Configuration.ConfigurationManager.AppSettings("clProxyPassword")) = False Then
                wproxy.Credentials = New System.Net.NetworkCredential(System.Configuration.ConfigurationManager.AppSettings("clProxyUsername"), System.Configuration.ConfigurationManager.AppSettings("clProxyPassword"))
            End If
            httpClientHandlerRtn.Proxy = wproxy
        End If

        ' This sets the protocol for the whole process, not just this request.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.SystemDefault
        Try
            Dim byteData As Byte()
            Dim utf32 As New System.Text.UTF8Encoding()
            byteData = utf32.GetBytes(tcUserAuth.ToString())

            Dim request = CType(System.Net.WebRequest.Create(lcUrl), System.Net.HttpWebRequest)

            ' The HTTP method is POST even when tcoption is "GET".
            request.Method = "POST"
            request.ContentType = "text/plain"

            If tcoption = "GET" Then
                ' "H" splits to one element, so Authorization is "H".
                Dim txH = tcHeader.Split("~"c)
                If txH.Count > 0 Then
                    request.Headers.Add("Authorization", txH(0))
                Else
                    Throw New System.Exception(tcoption & " Header not found.")
                End If

            ElseIf tcoption = "POST" Then
                ' "K~T" sends serviceName K and Authorization T; a header without "~" makes txH(1)
                ' throw, which the Catch below handles.
                Dim txH = tcHeader.Split("~"c)
                If txH.Count > 0 Then
                    request.Headers.Add("serviceName", txH(0))
                    request.Headers.Add("Authorization", txH(1))
                Else
                    Throw New System.Exception(tcoption & " Header not found.")
                End If
            End If

            ' The length counts UTF-8 bytes rather than characters and must be set before the
            ' request stream is opened.
            request.ContentLength = byteData.Length

            Dim dataStream As System.IO.Stream = request.GetRequestStream()
            dataStream.Write(byteData, 0, byteData.Length)

            System.Console.WriteLine("Post Request")

            ' A non-success HTTP status raises a WebException, which goes to the Catch below.
            Dim response As System.Net.HttpWebResponse = CType(request.GetResponse(), System.Net.HttpWebResponse)

            dataStream = response.GetResponseStream()

            Dim reader As New System.IO.StreamReader(dataStream)

            System.Console.WriteLine("HttpWebResponse")

            rawJsonRtn = reader.ReadToEnd()
            Logger.WriteLog(LogCategory.Informational, "===API RETURN=== " & rawJsonRtn)
            Logger.WriteLog(LogCategory.Informational, "===END POST API===")
            CallUrl = rawJsonRtn
        Catch ex As System.Exception
            ' On failure the function name is never assigned, so the function returns Nothing;
            ' callers that concatenate it receive an empty string.
            Logger.WriteLog(LogCategory.Exception, "API StackTrace: " & lcUrl & " exception: " & ex.Message & " stacktrace: " & ex.StackTrace)
            rtCall = ("ERROR:" & ex.Message)
        End Try
        ' Returns the value assigned to the function name on the success path.
        Return CallUrl
    End Function

End Class
