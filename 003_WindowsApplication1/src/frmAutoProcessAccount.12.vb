' Backs a DevExpress form that shows client rows in a grid and talks to a remote HTTP service to
' change a password. changeBSEPassword prepares the request: MD5Encrypt hashes the old password,
' SHA256Encode hashes the form-encoded body, and RSAEncrypt encrypts that hash with an XML public
' key. It joins the parts with '~' and calls CallUrl with option "3", which posts the body and
' returns raw text. changeBSEPassword then wraps that text in brackets and turns it into a
' DataTable. CheckHeaderDetails checks a remote folder before converting header XML to Excel, and
' CloseFrm checks the grid before re-enabling menu items and tearing the form down.
Option Compare Text
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Http
Imports Oracle.ManagedDataAccess.Client
Imports <xmlns:ns="ACCOUNTBSE.xsd">
Imports System.IO
Imports System.Net.Security
Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"

    ''' <summary>
    ''' Set to True by CloseFrm only after the confirmation and unsaved-row checks have passed.
    ''' </summary>
    Private mblnclose As Boolean
#End Region

#Region "Private Subs"

    ''' <summary>
    ''' Hands grvwClientList to ClsView.LoadGridView; any exception is logged through log_me rather
    ''' than raised to the caller.
    ''' </summary>
    Private Sub SetGrid()
        Dim objDT As DataTable = Nothing
        Try
            ClsView.LoadGridView(grvwClientList, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            ClsComFunctions.log_me(ex, Me)
        Finally
            If objDT IsNot Nothing Then
                objDT.Dispose()
            End If
            objDT = Nothing
        End Try
    End Sub

#End Region

#Region "Common Function"

    ''' <summary>
    ''' Always returns a DataTable. On success it holds the parsed JSON reply; on any failure it
    ''' holds two columns, "Error Response" and "Response", with one row whose code is "9999" and
    ''' which carries the message or raw text, so callers can tell the cases apart by column name.
    ''' </summary>
    Public Function changeBSEPassword(ByVal p_url As String, p_userid As String, p_oldpassword As String, p_newpassword As String, p_bseRSAKey As String, p_bseMembercode As String) As DataTable
        Dim objResult As New DataTable
        Try
            Dim bseUserID As String = p_bseMembercode

            Dim objTUFileList As New DataSet
            Dim strProcess As String = AppVar.BSEProcess.chngPass

            Dim objchngPassResp As New DataSet
            Dim strReturnCode As String = AppVar.LocalPath

            ' Or evaluates all four checks, so a Nothing argument throws in Trim and ends in the
            ' outer Catch as a 9999 row; the RSA key and member code are not checked here.
            If p_url.Trim() = String.Empty Or p_userid.Trim() = String.Empty Or p_oldpassword.Trim() = String.Empty Or p_newpassword.Trim() = String.Empty Then
                Throw New Exception("URL / UserID / Old Password / New password cannot be null or empty.")
            End If
            Dim lcUrl As String = p_url
            Dim tcUserAuth As String = p_userid
            ' The header password is the 64-character lowercase SHA-256 hex of the old password,
            ' not the password itself.
            Dim tcPass As String = MD5Encrypt(p_oldpassword)
            Dim tcPublickey As String = p_bseRSAKey
            Dim sRet As String = String.Empty
            Dim objreturntable As New DataTable

            ' Old password "a" and new password "b" give "pwd=a&newpwd=b&type=normal"; this exact
            ' string is both the POST body and the input to the hash.
            Dim rawValue As String = "pwd=" & p_oldpassword & "&newpwd=" & p_newpassword & "&type=normal"
            Dim hashValue As String = SHA256Encode(rawValue)
            ' An unparsable key makes RSAEncrypt return "", so the PassKey header is then sent
            ' empty rather than raising an error.
            Dim encValue As String = RSAEncrypt(tcPublickey, hashValue)
            ' The order must match CallUrl option "3", which reads index 0 as MemberCode, 1 as
            ' UserId, 2 as Password and 3 as PassKey; a '~' inside any part would shift every
            ' later header.
            Dim strHeadDatatails As String = bseUserID + "~" + tcUserAuth + "~" + tcPass + "~" + encValue

            ' The brackets turn a single JSON object into a one-element array for
            ' ConvertJsonToDataTable; CallUrl's "Error at Service ..." text is not JSON, so it
            ' reaches the inner Catch when parsing throws.
            sRet = "[" & CallUrl(lcUrl & "/ChangePassword", "", rawValue, "3", strHeadDatatails) & "]"
            Try
                objResult = ClsUtility.ConvertJsonToDataTable(sRet)
            Catch ex As Exception
                ' Keeps the whole bracketed reply in Response under code 9999, so a non-JSON
                ' server answer is still visible to the caller.
                objResult.Columns.Add("Error Response")
                objResult.Columns.Add("Response")
                Dim objDr As DataRow = objResult.Rows.Add("9999", sRet)
            End Try
            Return objResult
        Catch ex As Exception
            Dim dtCol As DataColumn = objResult.Columns.Add("Error Response")
            objResult.Columns.Add("Response")
            Dim objDr As DataRow = objResult.Rows.Add("9999", ex.Message)
        End Try
        Return objResult
    End Function


    ''' <summary>
    ''' Computes SHA-256 over the code page 1252 bytes of the text and returns lowercase hex, always
    ''' 64 characters. Characters outside that code page are replaced before hashing, so they change
    ''' the result.
    ''' </summary>
    Public Shared Function MD5Encrypt(ByVal strText As String) As String
        Dim objMD5CryptoService As New SHA256CryptoServiceProvider
        Dim bytArr() As Byte = Encoding.GetEncoding(1252).GetBytes(strText)
        bytArr = objMD5CryptoService.ComputeHash(bytArr)
        Dim oStringBuilder As New StringBuilder
        Dim bytVal As Byte
        For Each bytVal In bytArr
            oStringBuilder.Append(bytVal.ToString("x2").ToLower)
        Next
        Return oStringBuilder.ToString
    End Function

    ''' <summary>
    ''' Uses Encoding.Default, the system ANSI code page, rather than 1252. For non-ASCII input the
    ''' result can therefore differ from MD5Encrypt, even though both return 64 lowercase hex
    ''' characters.
    ''' </summary>
    Public Function SHA256Encode(inputString As String) As String
        Dim sha256 As SHA256 = SHA256.Create()
        Dim rawBytes As Byte() = Encoding.Default.GetBytes(inputString)
        Dim rawHashedBytes As Byte() = sha256.ComputeHash(rawBytes)
        Dim builder As StringBuilder = New StringBuilder()

        For i As Integer = 0 To rawHashedBytes.Length - 1
            builder.Append(rawHashedBytes(i).ToString("x2"))
        Next

        Return builder.ToString()
    End Function

    ''' <summary>
    ''' Expects publicKey as RSA key XML, which replaces the 2048-bit key generated by the
    ''' constructor. It encrypts the UTF-8 bytes of data with OAEP padding and returns Base64 text;
    ''' any failure, including a bad key, returns "".
    ''' </summary>
    Public Function RSAEncrypt(ByVal publicKey As String, ByVal data As String) As String
        Dim encryptedData As String = publicKey
        Dim encrypted As Byte() = Encoding.UTF8.GetBytes(data)
        Using csp = New RSACryptoServiceProvider(2048)
            Try
                csp.FromXmlString(encryptedData.ToString())

                ' encrypt method accepts: raw data, OAEP padding (bool, true is more 
                ' secure, such as OAEPWithSHA1AndMGF1Padding, false is less secure, 
                ' such as PKCS#1 v1.5, but is compatible with encrypted data from 
                ' other systems).
                Dim encryptedByteArray As Byte() = csp.Encrypt(encrypted, True)
                ' With a 2048-bit key the ciphertext is 256 bytes, which Base64 turns into 344
                ' characters; the 64-character hash fits well under OAEP's limit of 214 bytes for
                ' that key size.
                Dim newEncryptedAndEncodedData As String = Convert.ToBase64String(encryptedByteArray)

                Return newEncryptedAndEncodedData
            Catch generatedExceptionName As Exception
                Return ""
            Finally
                ' Avoid full CspParameters by doing only what's needed
                csp.PersistKeyInCsp = False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Returns True only when the platform found no SSL policy errors, so a certificate that fails
    ''' default validation still stops the connection.
    ''' </summary>
    Public Function AcceptAllCertifications(ByVal sender As Object, ByVal certification As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        If sslPolicyErrors = SslPolicyErrors.None Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' POSTs tcUserAuth as a UTF-8 form body to lcUrl, adds headers chosen by tcoption and returns
    ''' the response body. An HTTP error with a body also returns that body, and other failures
    ''' return "Error at Service " plus the message. Proxy setup runs before the Try, so a
    ''' non-numeric proxyPort throws out of CallUrl.
    ''' </summary>
    Public Function CallUrl(ByVal lcUrl As String, ByVal Token As String, tcUserAuth As String, ByVal tcoption As String, ByVal tcHeader As String) As String

        Logger.WriteLog(LogCategory.Debug, "callHTTPURL :: Start")
        Logger.WriteLog(LogCategory.Debug, "tcoption :: " & tcoption)
        Logger.WriteLog(LogCategory.Debug, "lcUrl :: " & lcUrl)
        ' Logs only whether the header and body are present, writing "[hidden]" in place of their
        ' values.
        Logger.WriteLog(LogCategory.Debug, "tcHeader :: " & If(String.IsNullOrEmpty(tcHeader), String.Empty, "[hidden]"))
        Logger.WriteLog(LogCategory.Debug, "tcUserAuth :: " & If(String.IsNullOrEmpty(tcUserAuth), String.Empty, "[hidden]"))

        Dim proxyVar As WebProxy = Nothing
        Dim tcOutput As String

        Dim obj As New HttpClientHandler()
        'proxy code start here
        If Not (System.Configuration.ConfigurationManager.AppSettings("proxy") Is Nothing) AndAlso Not String.IsNullOrWhiteSpace(System.Configuration.ConfigurationManager.AppSettings("proxy")) AndAlso Not System.Configuration.ConfigurationManager.AppSettings("proxyPort") Is Nothing AndAlso Not String.IsNullOrWhiteSpace(System.Configuration.ConfigurationManager.AppSettings("proxyPort")) Then

            ' A proxy is used only when both proxy and proxyPort are non-blank; explicit
            ' credentials replace the default ones only when both the user name and the password
            ' are set.
            proxyVar = New WebProxy(System.Configuration.ConfigurationManager.AppSettings("proxy"), Convert.ToInt32(System.Configuration.ConfigurationManager.AppSettings("proxyPort"))) With {
                              .UseDefaultCredentials = True
                          }

            If Not (System.Configuration.ConfigurationManager.AppSettings("proxyUserName") Is Nothing) AndAlso Not String.IsNullOrWhiteSpace(System.Configuration.ConfigurationManager.AppSettings("proxyUserName")) AndAlso Not System.Configuration.ConfigurationManager.AppSettings("proxyPswd") Is Nothing AndAlso Not String.IsNullOrWhiteSpace(System.Configuration.ConfigurationManager.AppSettings("proxyPswd")) Then
                proxyVar.Credentials = New NetworkCredential(System.Configuration.ConfigurationManager.AppSettings("proxyUserName"), System.Configuration.ConfigurationManager.AppSettings("proxyPswd"))
            End If

            obj.Proxy = proxyVar
        End If

        ' end here

        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
        ' These ServicePointManager settings apply to the whole process, so they affect every
        ' later HttpWebRequest in the application.
        ServicePointManager.Expect100Continue = True
        ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications

        Try

            Dim enc As UTF8Encoding = New UTF8Encoding()
            ' A Nothing body throws here and comes back as "Error at Service ..." text from the
            ' last Catch.
            Dim data As Byte() = enc.GetBytes(tcUserAuth.ToString())

            Dim Req As HttpWebRequest = DirectCast(HttpWebRequest.Create(lcUrl), HttpWebRequest)
            If proxyVar IsNot Nothing Then
                Req.Proxy = proxyVar
            End If
            Req.Method = "Post"
            ' tcoption picks the extra headers: "2" sends an Authorization token, "3" four auth
            ' headers, "4" AuthToken, "5" MerchantID and AuthToken, and "6" five app headers; any
            ' other value sends none.
            Req.ContentType = "application/x-www-form-urlencoded"

            'This is to set header of this web request to add token, in case if it have to pass additional header value

            If tcoption = "2" Then

                If Not String.IsNullOrWhiteSpace(Token) Then
                    Req.Headers.Add("Authorization", "token " & Token)
                End If
            ElseIf tcoption = "3" Then 'This option is for bse authorization
                ' Needs at least four '~' parts; with fewer, indexing throws and the outer Catch
                ' returns "Error at Service ..." text.
                Dim objtcHeader() As String = tcHeader.Split("~"c)
                If objtcHeader.Count > 0 Then
                    Req.Headers.Add("MemberCode", objtcHeader(0))
                    Req.Headers.Add("UserId", objtcHeader(1))
                    Req.Headers.Add("Password", objtcHeader(2))
                    Req.Headers.Add("PassKey", objtcHeader(3))
                Else
                    Throw New Exception(If(tcoption = "3", "MemberCode / UserID / Password / PassKey doesn't exists.", "Authorization getting error.") & " Authorization getting error.")
                End If

            ElseIf tcoption = "4" Then
                ' Only the first '~' part is used, as AuthToken.
                Dim objtcHeader() As String = tcHeader.Split("~"c)
                If objtcHeader.Count > 0 Then
                    Req.Headers.Add("AuthToken", objtcHeader(0))
                Else
                    Throw New Exception(tcoption & " Authorization getting error.")
                End If

            ElseIf tcoption = "5" Then
                ' Expects "MerchantID~AuthToken"; a missing second part throws and is returned as
                ' error text.
                Dim objtcHeader() As String = tcHeader.Split("~"c)
                If objtcHeader.Count > 0 Then
                    Req.Headers.Add("MerchantID", objtcHeader(0))
                    Req.Headers.Add("AuthToken", objtcHeader(1))
                Else
                    Throw New Exception(tcoption & " Authorization getting error.")
                End If

            ElseIf tcoption = "6" Then
                ' Expects five parts in the order appId~appName~key~version~request-ip.
                Dim objtcHeader() As String = tcHeader.Split("~"c)
                If objtcHeader.Count > 0 Then
                    Req.Headers.Add("appId", objtcHeader(0))
                    Req.Headers.Add("appName", objtcHeader(1))
                    Req.Headers.Add("key", objtcHeader(2))
                    Req.Headers.Add("version", objtcHeader(3))
                    Req.Headers.Add("request-ip", objtcHeader(4))
                Else
                    Throw New Exception(tcoption & " Authorization getting error.")
                End If

            End If

            ' ContentLength must equal the number of bytes written below and has to be set before
            ' GetRequestStream.
            Req.ContentLength = data.Length
            ' The timeout is in milliseconds, so 100000 allows 100 seconds.
            Req.Timeout = 100000
            ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications

            Using buffer As Stream = Req.GetRequestStream()
                buffer.Write(data, 0, data.Length)
            End Using

            Console.WriteLine("Here")

            ' GetResponse raises WebException for non-success status codes, which sends such
            ' replies to the WebException handler.
            Using responseObject As HttpWebResponse = Req.GetResponse()
                Dim responseStream As Stream = responseObject.GetResponseStream()
                Using objSR As New StreamReader(responseStream)
                    Console.WriteLine("Here 2")

                    tcOutput = objSR.ReadToEnd
                End Using
            End Using
            Logger.WriteLog(LogCategory.Debug, "callHTTPURL tcResult :: " & tcOutput)

            Logger.WriteLog(LogCategory.Debug, "callHTTPURL :: End")
            Return tcOutput

        Catch wex As WebException
            ' When the server answered, for example with status 400, its body is returned like a
            ' normal reply. A timeout or DNS failure leaves wex.Response as Nothing, which throws
            ' inside the inner Try and yields "Error at Service ...".
            Logger.WriteLog(LogCategory.Error, "Call URL " & lcUrl & " :: " & wex.Message & " :: " & wex.StackTrace)
            Dim errorResponse As WebResponse = wex.Response
            Try
                Dim excp As HttpWebResponse = errorResponse
                Dim errorResponseStream As Stream = errorResponse.GetResponseStream()
                Using objSR As New StreamReader(errorResponseStream)
                    tcOutput = objSR.ReadToEnd
                End Using
                errorResponse.Close()
                Logger.WriteLog(LogCategory.Error, "Call URL " & lcUrl & " :: " & tcOutput & " :: " & tcOutput)
                Return tcOutput
            Catch exps As Exception
                Logger.WriteLog(LogCategory.Error, "Call URL " & lcUrl & " :: " & wex.Message & " :: " & exps.Message)
                tcOutput = "Error at Service " & wex.Message
                Return tcOutput
            End Try
        Catch ex As Exception
            Logger.WriteLog(LogCategory.Error, "Call URL " & lcUrl & " :: " & ex.Message & " :: " & ex.StackTrace)
            tcOutput = "Error at Service " & ex.Message
            Return tcOutput
        End Try

    End Function


    ''' <summary>
    ''' Builds the remote folder, then requires that it exists and holds at least one file before
    ''' converting header XML to Excel. With RemotePath "/in/" and AFTPath "X" the folder is
    ''' "/in/X/" plus lcFolderDesc. A blank or REMOTE AFTPath uses RemotePath unchanged, with no
    ''' separator added.
    ''' </summary>
    Private Function CheckHeaderDetails(lcFolderDesc As String) As Boolean
        Dim lcFolderPath As String = String.Empty
        If AppVar.AFTPath.Trim() = String.Empty Or AppVar.AFTPath = NCAConstants.REMOTE Then
            lcFolderPath = Trim(AppVar.RemotePath)
        Else
            lcFolderPath = Trim(AppVar.RemotePath).TrimEnd("/"c) & "/" & AppVar.AFTPath.Trim() & "/"
        End If
        ' Item1 tells whether the folder exists and Item2 is the file count, which is compared
        ' with zero below.
        Dim retrnValue = ClsLibBO.BOFolderExists(lcFolderPath & lcFolderDesc, lcFolderDesc, Nothing)
        If Not retrnValue.Item1 Then
            Logger.WriteLog(LogCategory.Error, "Folder does not exists at remote path")
            Return False
        End If
        If retrnValue.Item2.Equals(0) Then

            Logger.WriteLog(LogCategory.Error, "Folder exists at Remote path fetched 0 file.")
            Return False
        End If
        ' The conversion works from AppVar.LocalPath, and its Boolean result becomes the method's
        ' result.
        Dim blnConvertFromXML As Boolean = ClsLibBO.BOConvertHeaderFromXMLToExcel(AppVar.LocalPath, lcFolderDesc)
        Return blnConvertFromXML

    End Function

    ''' <summary>
    ''' Answering No cancels the exit. The exit is also blocked while any row has Error Status 1
    ''' with blank Error Details, which the message treats as unsaved.
    ''' </summary>
    Private Sub CloseFrm()
        If MsgBox("Are you sure you want to exit ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        If grvwClientList.RowCount > 0 Then
            For i As Integer = 0 To grvwClientList.RowCount - 1
                ' And evaluates both sides, so every row needs a numeric Error Status and a
                ' non-null Error Details, or CDec or ToString throws.
                If (CDec(grvwClientList.GetRowCellValue(i, "Error Status")) = 1 And grvwClientList.GetRowCellValue(i, "Error Details").ToString().Trim() = String.Empty) Then
                    MsgBox("Please save records before exit.", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Next
        End If
        mblnclose = True
        With frmMenu
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
            .mnuAutoprocessaccount.Enabled = True

            ' Records an Edit action against the menu item after the menu entries are re-enabled.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Edit, frmMenu.mnuAutoprocessaccount)

        End With

        ' The grid and the form are disposed before Close, and ClsBO.gcConn, which lives on ClsBO
        ' rather than the form, is disposed last.
        grvwClientList.Dispose()
        System.GC.Collect()
        System.GC.SuppressFinalize(Me)
        Dispose(True)
        Close()
        ClsBO.gcConn.Dispose()
    End Sub
#End Region

End Class
