' Uploads a document file to a remote signing service and then registers the stored file through
' an export call. The form's fields (endpoint URLs, app id, secret, encryption key, signing type
' and the import/export helper) must be set before postImport runs. postImport logs in through
' CallUrl to get a token and optionally builds a CMS signature of the file. It then posts the file
' as multipart form data, waits, and confirms the returned storage path with a second CallUrl. On
' success it records the result via clsImportExports. Option Compare Text makes every plain =
' string comparison in this file case-insensitive, including the typeTTD and "success" checks.
Option Compare Text

Imports System.Data.OleDb
Imports System.IO
Imports System.ComponentModel
Imports System.ServiceModel.Security
Imports Microsoft.VisualBasic.FileIO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.Odbc
Imports System.Threading
Imports System.Net.Http
Imports CCMService.Authentication
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors
Imports CCMService.Entity

Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

    ' urldinas dan img dibawah ini adalah untuk Integrasi ESS
    Private urldinasESS_img_store As String
    ''' <summary>
    ''' Endpoint that receives the stored file path in the second CallUrl after the upload succeeds.
    ''' </summary>
    Private urldinasESS_pengajuan As String
    ''' <summary>
    ''' Sent as the appid value in the login payload.
    ''' </summary>
    Private cekSignature As String
    ''' <summary>
    ''' Secret that is encrypted with key and sent as the login password.
    ''' </summary>
    Private cekret As String
    ''' <summary>
    ''' Shared key for every SCY.Encryption call in postImport: password, login signature, upload
    ''' signature and path signature.
    ''' </summary>
    Private key As String
    ''' <summary>
    ''' A value of "BSRE" (in any letter case, because of Option Compare Text) turns on the CMS
    ''' signing branch; any other value sends an empty Metode field.
    ''' </summary>
    Private typeTTD As String
    ''' <summary>
    ''' Login endpoint that postImport calls first to obtain the access token.
    ''' </summary>
    Private urldinasESS_img_template As String
    ''' <summary>
    ''' Must be assigned before a successful upload reaches setexportAPIupload.
    ''' </summary>
    Private clsImportExports As TORVEDOR.clsImportExport


    ''' <summary>
    ''' idSuratDinas is the upload's file name and the export record id, FilePath is the file read
    ''' and uploaded, ketSigned is passed through to the export, and pUser is the login user name.
    ''' </summary>
    Private Sub postImport(idSuratDinas As String, FilePath As String, ketSigned As String, pUser As String)

        Try
            Dim accessToken As String
            Dim userLogin As String
            Dim responseString As String
            Dim targetType As String
            Dim signedFolder As String
            Dim encryptedSecret As String
            Dim loginPayload As String
            Dim hashLoginPayload As String
            Dim encryptLoginPayload As String
            Dim combainAllData As String

            accessToken = String.Empty
            userLogin = pUser
            responseString = String.Empty
            targetType = "Lampiran Berita Acara"
            signedFolder = Path.GetDirectoryName(FilePath) & "\Signed"
            ' The password sent is the secret encrypted with key, never the raw secret.
            encryptedSecret = CCMService.Common.SCY.Encryption(cekret, key)
            loginPayload = "username=" & userLogin & "&appid=" & cekSignature & "&password=" & encryptedSecret & "&type=login"
            ' The request signature is the SHA-256 of the exact query string, encrypted with key,
            ' so any change to field order or values changes the signature.
            hashLoginPayload = SHA256Encode(loginPayload)
            encryptLoginPayload = CCMService.Common.SCY.Encryption(hashLoginPayload, key)
            combainAllData = encryptLoginPayload
            ' Concatenating with "" turns a Nothing result into an empty string before parsing.
            responseString = "" & CallUrl(urldinasESS_img_template, "", loginPayload, "login", combainAllData) & ""

            Dim dtToken As DataTable = New DataTable
            dtToken = jsn2DT(responseString)
            Dim infoResponse As String = String.Empty
            ' A reply with no status column counts as a failed login, and the raw response is
            ' shown instead.
            If dtToken.Columns.Contains("status") Then
                ' The login succeeds only when the first row's status reads BERHASIL after
                ' trimming.
                If UCase(dtToken.Rows(0)("status").ToString.Trim) = "BERHASIL" Then
                    accessToken = dtToken.Rows(0)("token").ToString
                    ' Line breaks and Chr(26) are stripped because the token becomes an
                    ' Authorization header value, and HttpClient rejects header values that
                    ' contain line breaks.
                    accessToken = Regex.Replace(accessToken, Environment.NewLine, "", RegexOptions.None, TimeSpan.FromSeconds(1))
                    accessToken = accessToken.Replace(Chr(26), "").Replace(vbCrLf, "")
                Else
                    infoResponse = dtToken.Rows(0)("info").ToString
                    MessageBox.Show("Gagal mengambil token : " & infoResponse)
                    Exit Sub
                End If
            Else
                Dim msgResult As DialogResult = MessageBox.Show("Gagal mengambil token : " & responseString)
                Exit Sub
            End If

            Dim PdfSigned As String
            Dim byteDataSigned() As Byte
            Dim dataKeySigned As String
            Dim PayloadSigned As String
            Dim NewHashPayloadSigned As String

            PdfSigned = FilePath
            byteDataSigned = File.ReadAllBytes(PdfSigned)
            ' The Base64 text of the whole file goes into the Encrypt header.
            dataKeySigned = Convert.ToBase64String(byteDataSigned)
            PayloadSigned = Convert.ToBase64String(byteDataSigned)
            NewHashPayloadSigned = CCMService.Common.SCY.Encryption(PayloadSigned, key)

            Dim encryptmetodeTTD As String
            If typeTTD = "BSRE" Then
                Dim dataSignDoc As Byte()
                Dim signer As String
                Dim x509certificate2 As System.Security.Cryptography.X509Certificates.X509Certificate2
                Dim x509Store As System.Security.Cryptography.X509Certificates.X509Store

                dataSignDoc = byteDataSigned
                signer = String.Empty
                x509certificate2 = New System.Security.Cryptography.X509Certificates.X509Certificate2()
                x509Store = New System.Security.Cryptography.X509Certificates.X509Store()
                ' The parameterless X509Store is the current user's personal store.
                x509Store.Open(System.Security.Cryptography.X509Certificates.OpenFlags.ReadOnly)

                Dim x509certificatecection As System.Security.Cryptography.X509Certificates.X509Certificate2Collection = x509Store.Certificates
                ' The Certificates collection is taken before Close, so Find works on that
                ' collection rather than on the open store.
                x509Store.Close()
                ' Certificates are matched by serial number against signer, with validOnly False,
                ' so expired or untrusted certificates can still match.
                Dim findResult As System.Security.Cryptography.X509Certificates.X509Certificate2Collection = x509certificatecection.Find(System.Security.Cryptography.X509Certificates.X509FindType.FindBySerialNumber, signer, False)

                ' Only the first matching certificate is used for signing.
                x509certificate2 = findResult(0)
                Dim contentInfo As New System.Security.Cryptography.Pkcs.ContentInfo(dataSignDoc)
                ' The True argument makes the signature detached: the encoded CMS holds no file
                ' content, and the server receives the file separately in the form.
                Dim signedData As New System.Security.Cryptography.Pkcs.SignedCms(contentInfo, True)
                Dim cmsSigner As New System.Security.Cryptography.Pkcs.CmsSigner(System.Security.Cryptography.Pkcs.SubjectIdentifierType.IssuerAndSerialNumber, x509certificate2)
                ' silent False lets Windows prompt the user if the private key requires it.
                signedData.ComputeSignature(cmsSigner, False)

                dataSignDoc = signedData.Encode()

                ' The Base64 CMS blob is sent as the Metode form field.
                encryptmetodeTTD = System.Convert.ToBase64String(dataSignDoc)
            Else
                encryptmetodeTTD = String.Empty
            End If

            Dim dataDeadline As String
            dataDeadline = Now.ToString("yyyy-MM-dd")

            Dim entries As String
            entries = String.Empty
            entries = File.ReadAllText(PdfSigned)
            entries = entries.Replace(Chr(26), "").Replace(vbCrLf, "")

            Dim filePath2 As String
            filePath2 = String.Empty

            ' Second signature: the hash of the type/key string, encrypted with key, sent as the
            ' Signature header.
            filePath2 = "type=" & targetType & "&key=YOUR_API_KEY"
            Dim bytesfilePath() As Byte = Encoding.UTF8.GetBytes(filePath2)
            Dim hasilSHAfilePath As String = SHA256Encode(filePath2)

            Dim encryptfilePath As String = CCMService.Common.SCY.Encryption(hasilSHAfilePath, key)
            combainAllData = accessToken & ";" & encryptfilePath & ";" & dataKeySigned

            Dim jsonData As String
            jsonData = String.Empty
            Dim byteFile() As Byte
            byteFile = File.ReadAllBytes(PdfSigned)

            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Service, "Mulai Simpan TTD")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Service, "URL Simpan TTD : " & urldinasESS_img_store)
            ' The token is masked as *** in the log rather than written out.
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Service, "token : " & If(String.IsNullOrEmpty(accessToken), String.Empty, "***"))
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Service, "Signature : " & encryptfilePath)
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Service, "Encrypt : " & dataKeySigned)
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Service, "idSuratDinas : " & idSuratDinas)

            Dim client As New HttpClient()
            Dim form As New MultipartFormDataContent()

            client.DefaultRequestHeaders.Add("Key", "YOUR_API_KEY")
            client.DefaultRequestHeaders.Add("Authorization", accessToken)
            client.DefaultRequestHeaders.Add("Signature", encryptfilePath)
            client.DefaultRequestHeaders.Add("Encrypt", dataKeySigned)
            form.Add(New StringContent(targetType), "type")
            ' The file part uses idSuratDinas as its file name, which is how the server links the
            ' upload to the document.
            form.Add(New ByteArrayContent(byteFile), "file", idSuratDinas)
            form.Add(New StringContent(encryptmetodeTTD), "Metode")

            Dim response As HttpResponseMessage = Nothing
            Dim jsonContent As String = String.Empty
            Try
                ' .Result blocks the calling thread until the upload finishes; failures surface as
                ' an AggregateException caught by the outer handler, after Finally has disposed
                ' the response, form and client.
                response = client.PostAsync(urldinasESS_img_store, form).Result
                Dim responseContent As HttpContent = response.Content
                jsonContent = responseContent.ReadAsStringAsync().Result
            Finally
                If response IsNot Nothing Then response.Dispose()
                form.Dispose()
                client.Dispose()
            End Try

            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Service, "SimpanTTD : " & jsonContent)
            Dim dt_ReturnJSONSimpanFIle As DataTable = New DataTable
            'convert data json ke datatable
            dt_ReturnJSONSimpanFIle = jsn2DT(jsonContent)

            Dim infoReturnFile As String = String.Empty

            ' A fixed ten-second pause runs before the upload reply is examined and the path is
            ' confirmed.
            Threading.Thread.Sleep(10000)
            ' If the reply lacks status_eksekusi, the method ends without any message.
            If dt_ReturnJSONSimpanFIle.Columns.Contains("status_eksekusi") Then
                If dt_ReturnJSONSimpanFIle.Rows(0)("status_eksekusi").ToString.Trim = "success" Then
                    Dim getpath As String
                    getpath = dt_ReturnJSONSimpanFIle.Rows(0)("data").ToString.Trim
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Service, "Data Signature File : " & getpath)
                    Dim postSignature As String

                    ' The path returned by the upload is signed the same way as the login: query
                    ' string, SHA-256, then encryption with key.
                    postSignature = "path=" & getpath & "&key=YOUR_API_KEY"

                    Dim hashPostSignature As String
                    hashPostSignature = SHA256Encode(postSignature)

                    Dim newSignature As String
                    newSignature = CCMService.Common.SCY.Encryption(hashPostSignature, key)
                    combainAllData = accessToken & ";" & newSignature

                    ' The confirmation call sends the token and path signature together, separated
                    ' by a semicolon, as combined data.
                    responseString = "" & CallUrl(urldinasESS_pengajuan, "", postSignature, "path", combainAllData) & ""
                    Dim dtinfo As New DataTable
                    dtinfo = jsn2DT(responseString)
                    ' AndAlso keeps Rows(0) from being read when the column is missing.
                    If dtinfo.Columns.Contains("status_eksekusi") AndAlso UCase(dtinfo.Rows(0)("status_eksekusi").ToString.Trim) = "BERHASIL" Then

                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Service, "SUKSES EKSEKUSI")

                        Dim resultExp As String = String.Empty

                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Service, "idSuratDinas : " & idSuratDinas & ", path : " & getpath & ", ketSigned : " & ketSigned & "")

                        ' Only after both the upload and the path confirmation succeed is the
                        ' stored path recorded through the export helper.
                        resultExp = clsImportExports.setexportAPIupload(CCMService.ClsCommon.AuthServices.APIuploadInfoBA, 1, idSuratDinas, getpath, ketSigned, "", "", "", True)
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Service, resultExp)

                        Dim autoCreantKertasKerja As Integer = 0
                        Try
                            ' The export result is parsed by getinformasiColomdata and converted
                            ' to an integer; a failed conversion is shown as an error and ends the
                            ' method.
                            autoCreantKertasKerja = CInt(getinformasiColomdata(resultExp, True))
                        Catch ex As Exception
                            ShowErrorMessage(ex, Nothing)
                            Exit Sub
                        End Try

                    ElseIf dtinfo.Columns.Contains("message") Then
                        ' A confirmation failure with a message is only logged, and no message box
                        ' appears.
                        infoReturnFile = dtinfo.Rows(0)("message").ToString.Trim
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Service, "message : " & infoReturnFile)
                    End If
                Else
                    ' An upload failure shows the server's message to the user as well as logging
                    ' it.
                    infoReturnFile = dt_ReturnJSONSimpanFIle.Rows(0)("message").ToString.Trim
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Service, "message : " & infoReturnFile)
                    MessageBox.Show("Gagal simpan file : " & infoReturnFile)
                End If
            End If

        Catch ex As Exception
            ' Any other exception, including file read or network errors, is shown with this form
            ' as owner.
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
End Class
