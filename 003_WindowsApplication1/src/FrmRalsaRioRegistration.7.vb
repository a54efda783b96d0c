' Uploads a prepared file from the PACKAGEPATH folder to an exchange web service and turns the
' replies into a DataTable, using one of three flows picked by tcExchOperationcode: a token login
' and then a file post, a per-line or signed-file post, or an AES-encrypted JSON post with a
' cached bearer token. Each flow first checks its inputs and then calls CallUrl or HttpClient in
' order, merging what comes back into one result table. The third flow reads and clears the shared
' LCMCXTOKEN and LCMCXEXPIRETIME values, reads the LcMCXAESKEY, LCMCXADDURL and LCMCXUPDATEURL
' values, and uses the chkmodifieddata check box to choose between the add and update URLs. Option
' Compare Text makes every "=" string test in the file case-insensitive, so a reply starting "NO"
' or "no" counts the same as "No".
Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Security.Cryptography
Imports ADODB
Imports DevExpress.Charts.Model
Imports DevExpress.Utils.Gallery
Imports DevExpress.Utils.Spreadsheet
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraSpreadsheet.Model
Imports WindowsApplication1.SecurityVerify
Imports System.Text.Json
Imports System.Text.Json.Serialization
Imports System.Web.Script.Serialization
Imports CCMService.Common
Imports System.Text.RegularExpressions
Imports System.Net.Http
Imports System.Net.Http.Headers

Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Returns (table, "") when it succeeds and (Nothing, message) when most failures happen.
    ''' tcBSERSAkey is used as the RSA key in the BSE path and as the ServerId header in the LCMCX
    ''' path. tcPass is sent as the apikey in the first branch and as the password in the second.
    ''' tcUrl is the login URL in the first and third branches and the upload URL in the second.
    ''' </summary>
    Private Function UploadfilethruAPI(lcFilename As String, tcExchangecode As String, tcExchOperationcode As String, tcUrl As String, tcPass As String, tcUccfileuploadurl As String, tcMemberId As String, tcBSEUsername As String, tcBSERSAkey As String) As Tuple(Of DataTable, String)
        Dim lcStatus As String = String.Empty
        Dim lcFile As String = String.Empty
        Dim lcJson As String = String.Empty
        Dim lcUpload As String = String.Empty
        Dim lcFiletoken As String = String.Empty
        Dim lcServerId As String = String.Empty
        Dim dtResult As New DataTable
        ' The firm name is used only as an argument of the member-settings query below.
        Dim lcFirmName = leFirmname(glStrFirstValue, gStrSecondValue)

        Select Case tcExchOperationcode
            Case eModule.NSE, eModule.NSEFO, eModule.NSECDS

                Try
                    lcFile = lcFilename
                    ' Single quotes are doubled so that a value stays inside its SQL literal. For
                    ' example, a firm called O'Neil is sent as 'O''Neil'.
                    Dim lccommand As String = "Spar_fetch_member_settings 'SEGMENTS','" & Replace(lcFirmName, "'", "''") & "','" & Replace(tcExchangecode, "'", "''") & "','',''," & MasterDataCon_Table
                    ' When tracing is on, a random number is appended as a SQL comment and the
                    ' plain command is logged. Only after that is the text replaced by its
                    ' EncryptSql form, which is the text GetDataTableParam then runs.
                    If GetAppSettings("ENABLETRACECOMMAND") = 1 Then
                        RandomNum = Rnd()
                        lccommand = lccommand & "--" & RandomNum
                        Logger.WriteLog(LogCategory.COMMANDTRACE, "command:-" & lccommand)
                        lccommand = EncryptSql(lccommand, "encrypt")
                    End If
                    Dim dtmemtoken As DataTable = GetDataTableParam(lccommand, MasterDataCon)

                    ' Because And evaluates both operands, a Nothing table still reaches
                    ' Rows.Count and throws here. The Catch below turns that into a (Nothing,
                    ' message) result.
                    If dtmemtoken IsNot Nothing And dtmemtoken.Rows.Count > 0 Then
                        lcStatus = Convert.ToString(dtmemtoken.Rows(0)(0))
                    End If

                    ' The settings row works only as a presence check: the next line replaces its
                    ' value with the member id, and that id is what gets sent.
                    If lcStatus.Trim = "" Then Throw New Exception("Api token not found in central cloud! please check with admin.")

                    lcStatus = tcMemberId

                    If tcUrl.Trim = "" Or tcPass.Trim = "" Or tcUccfileuploadurl.Trim = "" Then Throw New Exception("Bse uploadfile is not getting from central cloud! please check with admin.")

                    Dim lcUrl As String = tcUrl
                    Dim lcPass As String = tcPass
                    Dim lcBseUploadurl As String = tcUccfileuploadurl

                    ' Form-style login body of the shape authkey=<member id>&apikey=<pass>.
                    Dim lcAuthvalue As String = "authkey=" & lcStatus & "&apikey=" & lcPass
                    Dim lcToken As String = String.Empty
                    Dim dtUpload As New DataTable
                    Logger.WriteLog(LogCategory.INFORMATION, "Login url: " & lcUrl)
                    ' From the checks below, CallUrl marks a failure by starting its reply with
                    ' "No" and putting the message after it. For example, "NoTimeout" gives
                    ' "Timeout". A reply shorter than two characters makes Substring throw, and
                    ' the Catch handles it.
                    lcToken = CallUrl(lcUrl, "", lcAuthvalue, "Nse", "")
                    If lcToken.Substring(0, 2) = "No" Then
                        Return New Tuple(Of DataTable, String)(Nothing, lcToken.Substring(2))
                    Else
                        Logger.WriteLog(LogCategory.INFORMATION, "Login NSE token: ****")
                        Dim dtToken As DataTable = JsonStringToDataTable(lcToken)

                        ' A "token" column means login worked. An "error" column gives a message
                        ' that goes back to the caller. Any other shape sends the raw reply back
                        ' as the message.
                        If dtToken IsNot Nothing And dtToken.Rows.Count > 0 And dtToken.Columns.Contains("token") Then
                            lcFiletoken = Convert.ToString(dtToken.Rows(0)("token"))
                        ElseIf dtToken IsNot Nothing And dtToken.Rows.Count > 0 And dtToken.Columns.Contains("error") Then
                            Return New Tuple(Of DataTable, String)(Nothing, Convert.ToString(dtToken.Rows(0)("error")))
                        Else
                            Return New Tuple(Of DataTable, String)(Nothing, lcToken)
                        End If

                        If lcFiletoken.Trim = "" Then
                            Return New Tuple(Of DataTable, String)(Nothing, lcToken)
                        End If
                        lcUpload = String.Empty
                        ' Unlike the BSE and LCMCX paths, this path joins PACKAGEPATH and the file
                        ' name without the application base directory.
                        Dim rstjson As String = System.IO.File.ReadAllText(AppSettings("PACKAGEPATH") & "\" & lcFile)
                        ' The upload reply is wrapped as the "status" value of a one-element JSON
                        ' array, so JsonStringToDataTable can read it.
                        lcUpload = "[ {""status"" : """ & CallUrl(lcBseUploadurl, lcFiletoken, rstjson, "Nse", "") & """} ]"
                        lcUpload = lcUpload.Replace(vbCrLf, "")
                        ' TrimEnd strips only a trailing run of one character. A wrapped string
                        ' ending in "} ]" loses its ']', and the next call then meets the space
                        ' and removes nothing.
                        lcUpload = lcUpload.TrimEnd("]")
                        lcUpload = lcUpload.TrimEnd("}")

                        If lcUpload.Substring(0, 2) = "No" Then
                            Return New Tuple(Of DataTable, String)(Nothing, lcUpload.Substring(2))
                        Else
                            Logger.WriteLog(LogCategory.INFORMATION, "Login NSE upload:" & lcUpload)

                            dtUpload = JsonStringToDataTable(lcUpload)
                            ' Merge adds the reply's columns and rows to the empty result table.
                            dtResult.Merge(dtUpload)
                        End If
                    End If
                Catch ex As Exception
                    Logger.WriteLog(LogCategory.ERROR, "File Name: -" & lcFilename & ex.Message & ex.StackTrace)
                    Return New Tuple(Of DataTable, String)(Nothing, ex.Message)
                End Try
            Case eModule.CDS, eModule.MCD, eModule.MFSS
                Try
                    lcFile = lcFilename
                    ' Same settings lookup and trace handling as the first branch, again used only
                    ' to confirm that a token row exists.
                    Dim lccommand As String = "Spar_fetch_member_settings 'SEGMENTS','" & Replace(lcFirmName, "'", "''") & "','" & Replace(tcExchangecode, "'", "''") & "','',''," & MasterDataCon_Table
                    If GetAppSettings("ENABLETRACECOMMAND") = 1 Then
                        RandomNum = Rnd()
                        lccommand = lccommand & "--" & RandomNum
                        Logger.WriteLog(LogCategory.COMMANDTRACE, "command:-" & lccommand)
                        lccommand = EncryptSql(lccommand, "encrypt")
                    End If
                    Dim dtmemtoken As DataTable = GetDataTableParam(lccommand, MasterDataCon)
                    If dtmemtoken IsNot Nothing And dtmemtoken.Rows.Count > 0 Then
                        lcStatus = Convert.ToString(dtmemtoken.Rows(0)(0))
                    End If
                    If lcStatus.Trim = "" Then Throw New Exception("Api token not found in central cloud! please check with admin.")

                    lcStatus = tcMemberId

                    Dim lcUploadJsonstr = "apiurl/" & tcExchangecode & "/v1/" & tcExchOperationcode

                    Dim dsEncrypt As DataSet = New DataSet
                    Dim pubKey = AppSettings("PACKAGEPATH")
                    ' This branch needs a URL, a user name and a password. An empty upload URL is
                    ' allowed here because it is never read.
                    If tcUrl.Trim = "" Or tcBSEUsername.Trim = "" Or tcPass.Trim = "" Then Throw New Exception("Bse uploadfile is not getting from central cloud! please check with admin.")
                    Dim lcUrl As String = tcUrl
                    Dim lcBseUsername As String = tcBSEUsername
                    Dim lcPass As String
                    ' The password is sent as given when the exchange code is NSE. For any other
                    ' code it goes through MD5Encrypt first.
                    If tcExchangecode = eModule.NSE Then lcPass = tcPass Else lcPass = MD5Encrypt(tcPass)
                    Dim lcBSeRSAkey As String = tcBSERSAkey
                    lcUpload = String.Empty
                    Dim dtUpload As New DataTable
                    Dim dtUploadone As New DataTable

                    ' An exchange code that is neither NSE nor BSE skips both blocks, and the
                    ' method returns the still-empty table with an empty message.
                    If tcExchangecode = eModule.NSE Then
                        Dim strRead As StreamReader = Nothing
                        strRead = File.OpenText(AppSettings("PACKAGEPATH") & "\" & lcFile)
                        Dim singleLine As String = ""
                        Dim singleLine1 As String = ""
                        Dim lcAuthvalue As String = ""
                        ' Each non-blank line of the file is posted as its own request. Each reply
                        ' becomes one row in the result.
                        Do While Not strRead.EndOfStream
                            singleLine = strRead.ReadLine()
                            If singleLine.Trim <> String.Empty Then
                                ' The text before the first '|' becomes the participantcode of
                                ' that line's row. For example, "AB12|x|y" gives "AB12". A line
                                ' with no '|' gives IndexOf -1, so Substring throws and the whole
                                ' call returns (Nothing, message).
                                Dim lcindex As Integer = singleLine.IndexOf("|")
                                singleLine1 = singleLine.Substring(0, lcindex)

                                ' The whole line, not only the code before the bar, is sent in the
                                ' file parameter.
                                lcAuthvalue = "authkey=" & lcBseUsername & "&username=" & lcStatus & "&password=" & lcPass & "&file=" & singleLine & "&outtype=json"

                                lcUpload = "[ {""status"" : """ & CallUrl(lcUrl, "", lcAuthvalue, eModule.NSE, "") & """} ]"
                                dtUploadone = JsonStringToDataTable(lcUpload)
                                ' Columns.Add runs on the new table from each reply, so every row
                                ' gets its own participantcode before it is merged.
                                Dim dc As DataColumn = dtUploadone.Columns.Add("participantcode")
                                dtUploadone.Rows(0)("participantcode") = singleLine1
                                dtResult.Merge(dtUploadone)
                            End If
                        Loop
                    ElseIf tcExchangecode = eModule.BSE Then
                        Dim pCurrentDirectory As String
                        Dim pFullPath As String
                        pCurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                        ' Path.Combine drops the base directory if PACKAGEPATH is an absolute
                        ' path.
                        pFullPath = IO.Path.Combine(pCurrentDirectory, AppSettings("PACKAGEPATH"), lcFile)
                        Logger.WriteLog(LogCategory.DEBUGGING, "Upload Path: - " & pFullPath)
                        ' A missing file is only logged. The ReadAllText call below then throws,
                        ' and the Catch reports the message.
                        If Not File.Exists(pFullPath) Then
                            Logger.WriteLog(LogCategory.ERROR, "Upload file Path not found.")
                        End If
                        Dim lcfileinput As String
                        lcfileinput = File.ReadAllText(pFullPath, System.Text.Encoding.[Default])
                        Dim uploadFileInfo As New FileInfo(pFullPath)
                        Logger.WriteLog(LogCategory.DEBUGGING, "File Size: - " & uploadFileInfo.Length)
                        Logger.WriteLog(LogCategory.DEBUGGING, "File Characters Count: - " & lcfileinput.Length)
                        Logger.WriteLog(LogCategory.DEBUGGING, "File Text: - " & lcfileinput)
                        Dim timeout = TimeSpan.FromMilliseconds(1000)
                        Dim rgxNewLine = New Regex(Environment.NewLine, RegexOptions.None, timeout)
                        ' Line breaks are removed before hashing: first Environment.NewLine pairs,
                        ' then any lone CR or LF. The hash therefore covers exactly the flattened
                        ' text that is posted as the body.
                        lcfileinput = Regex.Replace(lcfileinput, Environment.NewLine, "")
                        lcfileinput = lcfileinput.Replace(Chr(13), "").Replace(vbLf, "")
                        Dim lcfilesha256 As String = SHA256Encode(lcfileinput)
                        Dim lcFileRSA As String = RSAEncrypt(lcBSeRSAkey, lcfilesha256)
                        Dim lcAuthvalue As String = ""
                        ' The header joins member id, user name, password and the RSA-encrypted
                        ' hash with "||". The log line below writes the same value with the
                        ' password masked.
                        lcAuthvalue = lcStatus & "||" & lcBseUsername & "||" & lcPass & "||" & lcFileRSA
                        Logger.WriteLog(LogCategory.DEBUGGING, "Header Value: " & lcStatus & "||" & lcBseUsername & "||****||" & lcFileRSA)

                        ' The upload URL is tcUrl with lcBSEuploadversion appended. The request
                        ' body is the flattened file text.
                        lcUpload = "[ {""status"" : """ & CallUrl(lcUrl & lcBSEuploadversion, "", lcfileinput, eModule.NSE, lcAuthvalue) & """} ]"
                        If lcUpload.Substring(0, 2) = "No" Then
                            Return New Tuple(Of DataTable, String)(Nothing, lcUpload.Substring(2))
                        End If
                        Logger.WriteLog(LogCategory.DEBUGGING, "Login BSE upload:" & lcUpload)
                        ' The wrapped reply loses any trailing '}' characters and its CRLF pairs
                        ' before it is parsed into a table.
                        lcUpload = lcUpload.TrimEnd("}")
                        lcUpload = lcUpload.Replace(vbCrLf, "")
                        dtUploadone = JsonStringToDataTable(lcUpload)
                        dtResult.Merge(dtUploadone)
                    End If

                Catch ex As Exception
                    Logger.WriteLog(LogCategory.ERROR, "File Name: -" & lcFilename & ex.Message & ex.StackTrace)
                    Return New Tuple(Of DataTable, String)(Nothing, ex.Message)
                End Try

            Case eModule.LCMCX, eModule.LCMCXCDS
                Try
                    Dim tcAccesstoken As String = String.Empty
                    Dim LcMCXBasicAuth As String = String.Empty
                    Dim tcExpireTime As String = String.Empty
                    Dim ldExpireTime As Date
                    Dim tcApiKey As String = String.Empty
                    Dim tcFirmCode As String = String.Empty
                    Dim lcMCXRefreshToken As String = ""
                    Dim arrApiDelay As Integer() = {30000, 60000, 120000}
                    Dim dtLoginUpload As New DataTable

                    Dim lcResponseBody As String = String.Empty

                    Dim handler As New System.Net.Http.HttpClientHandler
                    Dim client As New HttpClient(handler)

                    lcFile = lcFilename
                    lcStatus = tcMemberId
                    ' In this branch the parameter tcBSERSAkey is used as the ServerId header
                    ' value, not as a key.
                    lcServerId = tcBSERSAkey

                    ' Trim on a blank or whitespace-only URL already throws here, before the
                    ' IsNullOrWhiteSpace test runs.
                    If tcUccfileuploadurl.Trim = "" Then Throw New Exception("LCMCX uploadfile is not getting from central cloud! please check with admin.")

                    If String.IsNullOrWhiteSpace(tcUccfileuploadurl) Then
                        Throw New Exception("LcMCX Upload URL is empty")
                    End If

                    Dim lcTime = Date.Now.ToString("yyyyMMdd")
                    ' With an empty LCMCXEXPIRETIME, ldExpireTime stays at Date's default minimum.
                    ' The next test then treats the token as expired and forces a new login.
                    If LCMCXEXPIRETIME <> "" Then
                        ldExpireTime = Date.Parse(LCMCXEXPIRETIME).ToUniversalTime()
                    End If
                    ' A stored expiry that is at or before the current UTC time clears the cached
                    ' token, so the login block runs.
                    If Not Date.UtcNow < ldExpireTime Then
                        LCMCXTOKEN = String.Empty
                        Logger.WriteLog(LogCategory.DEBUGGING, "Relogin , Expired")
                    End If

                    If LCMCXTOKEN = String.Empty Then
                        Dim lcUrl As String = tcUrl
                        Dim lcBseUploadurl As String = tcUccfileuploadurl
                        Dim lcPass As String = tcPass

                        ' Each two-character pair of LcMCXAESKEY is read as a base-16 byte. For
                        ' example, "0A1B" gives {10, 27}. Integer division drops a trailing odd
                        ' character.
                        Dim key As Byte() = Enumerable.Range(0, LcMCXAESKEY.Length \ 2).Select(Function(i) Convert.ToByte(LcMCXAESKEY.Substring(i * 2, 2), 16)).ToArray()

                        Dim json As String = "{""appName"":""MOBILETRADER"",""appVersion"":""3.11.2""}"
                        ' ServicePointManager settings apply to the whole process, so this
                        ' protocol choice also affects every later connection the application
                        ' opens.
                        ServicePointManager.SecurityProtocol = (DirectCast(3072, SecurityProtocolType) Or DirectCast(12288, SecurityProtocolType))

                        client.DefaultRequestHeaders.Clear() ' Adding custom headers
                        client.DefaultRequestHeaders.Add("AUTH_MEMBER_ID", lcStatus)
                        Logger.WriteLog(LogCategory.DEBUGGING, "Header Member code: " & lcStatus)
                        client.DefaultRequestHeaders.Add("ServerId", lcServerId)
                        Logger.WriteLog(LogCategory.DEBUGGING, "Header ServerId: " & lcServerId)
                        Dim Content = New StringContent(json, System.Text.Encoding.UTF8, "application/json")

                        ' The login post sends only the AUTH_MEMBER_ID and ServerId headers, with
                        ' no body. .Result blocks the calling thread until the reply arrives.
                        Dim responseLogin = client.PostAsync(lcUrl, Nothing).Result

                        lcResponseBody = responseLogin.Content.ReadAsStringAsync.GetAwaiter().GetResult()
                        Logger.WriteLog(LogCategory.DEBUGGING, "Login Response Message:- " & lcResponseBody)
                        ' This method works with base str64 string
                        Dim lcresponse As String = DecryptString(lcResponseBody, key)
                        Logger.WriteLog(LogCategory.DEBUGGING, "Login Response Message Decypt:- ****")
                        Console.WriteLine(lcresponse)

                        ' If the status is not a success code, parsing is skipped and
                        ' tcAccesstoken stays empty. The upload below then sends an empty bearer
                        ' token.
                        If responseLogin.IsSuccessStatusCode Then
                            Try
                                Dim dtToken As DataTable = JsonStringToDataTable(lcresponse)
                                ' An empty reply table throws, and the inner Catch returns
                                ' Nothing. In that case the caller gets Nothing instead of a
                                ' tuple.
                                If dtToken Is Nothing OrElse dtToken.Rows.Count = 0 Then
                                    Throw New Exception("Error While get LCMCX.")
                                End If

                                If dtToken.Rows.Count > 0 Then
                                    ' All four fields must exist as columns: a missing one makes
                                    ' the row lookup throw, which also ends in a Nothing result.
                                    tcAccesstoken = Convert.ToString(dtToken.Rows(0)("accessToken")).Trim
                                    Logger.WriteLog(LogCategory.DEBUGGING, "Login Response Message DT tcAccesstoken:- ****")
                                    tcApiKey = Convert.ToString(dtToken.Rows(0)("apikey"))
                                    Logger.WriteLog(LogCategory.DEBUGGING, "Login Response Message DT tcApiKey:- ****")
                                    tcExpireTime = Convert.ToString(dtToken.Rows(0)("expireTime"))
                                    Logger.WriteLog(LogCategory.DEBUGGING, "Login Response Message DT tcExpireTime:- " & tcExpireTime)
                                    lcMCXRefreshToken = Convert.ToString(dtToken.Rows(0)("refreshToken"))
                                    Logger.WriteLog(LogCategory.DEBUGGING, "Login Response Message DT lcMCXRefreshToken:- ****")
                                    Dim table As String = String.Empty
                                    ' The batch carries the access token, the server id and the
                                    ' refresh token, each with single quotes doubled. It goes
                                    ' through the same trace and EncryptSql step as the settings
                                    ' query and runs against MasterDataCon.
                                    table = "Declare @tokenA varchar(50),@tokenB varchar(200), @tokenC varchar(200), @tokenD varchar(200)"
                                    table = table & ";with tokenchange (tokenA,tokenB,tokenC,tokenD) rows"
                                    table = table & "(select '" & Replace(Convert.ToString(dtToken.Rows(0)("accessToken")), "'", "''") & "',"""",'" & Replace(lcServerId, "'", "''") & "','" & Replace(lcMCXRefreshToken, "'", "''") & "') UPDATE log_check_1 set val=@tokenA where expr1=@tokenB"
                                    table = table & ";UPDATE log_check_1 set val=@tokenB where expr1=@tokenC"
                                    table = table & ";UPDATE log_check_1 set val=@tokenC where expr1=@tokenD"
                                    If GetAppSettings("ENABLETRACECOMMAND") = 1 Then
                                        RandomNum = Rnd()
                                        table = table & "--" & RandomNum
                                        Logger.WriteLog(LogCategory.COMMANDTRACE, "command:-" & table)
                                        table = EncryptSql(table, "encrypt")
                                        Logger.WriteLog(LogCategory.COMMANDTRACE, "encrypt command:-" & table)
                                    End If
                                    Dim dt As DataTable = GetDataTableParam(table, MasterDataCon)

                                Else
                                    If String.IsNullOrWhiteSpace(tcAccesstoken) Or tcAccesstoken = "" Then
                                        Throw New Exception("access token is empty while LcMCX Login.")
                                    End If
                                End If

                            Catch ex As Exception
                                Logger.WriteLog(LogCategory.DEBUGGING, "Error : -" & ex.Message & ex.StackTrace)
                                Return Nothing
                            End Try
                        End If

                        Dim pCurrentDirectory As String
                        Dim pFullPath As String
                        Dim rstjson1 As String
                        pCurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                        pFullPath = IO.Path.Combine(pCurrentDirectory, AppSettings("PACKAGEPATH"), lcFile)
                        Logger.WriteLog(LogCategory.DEBUGGING, "Upload Path: - " & pFullPath)
                        If Not File.Exists(pFullPath) Then
                            Logger.WriteLog(LogCategory.ERROR, "Upload file Path not found.")
                        End If

                        ' Unlike the cached-token path, this path keeps the line breaks in the
                        ' JSON before encrypting it.
                        rstjson1 = System.IO.File.ReadAllText(pFullPath)

                        Logger.WriteLog(LogCategory.DEBUGGING, "Jsonstring : ------- " & rstjson1)
                        ' A fresh login uses the token just returned, not LCMCXTOKEN. This method
                        ' only ever clears LCMCXTOKEN and never stores the new token in it.
                        client.DefaultRequestHeaders.Authorization = New AuthenticationHeaderValue("Bearer", tcAccesstoken)
                        Logger.WriteLog(LogCategory.DEBUGGING, "Header Authorization: Bearer ****")
                        If chkmodifieddata.Checked = False Then
                            ' The JSON is encrypted with the AES key by EncryptToBase64 and sent
                            ' as a text body. The reply is turned back into JSON with
                            ' DecryptString, using the same key.
                            Dim uploadEncrypt = EncryptToBase64(rstjson1, key)
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload uploadEncrypt : ------- " & uploadEncrypt)
                            Dim uploadEncryptcontent = New StringContent(uploadEncrypt, System.Text.Encoding.UTF8, "application/json")
                            Dim responseuploaclient = client.PostAsync(LCMCXADDURL, uploadEncryptcontent).Result 'adds the UCC
                            Dim Uploadreponse = responseuploaclient.Content.ReadAsStringAsync.Result
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload Response message 1: - " & Uploadreponse)
                            'This method works with base str64 string
                            lcUpload = DecryptString(Uploadreponse, key)
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload Response message 1 Decypt: - " & lcUpload)
                        Else
                            Dim uploadEncrypt = EncryptToBase64(rstjson1, key)
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload uploadEncrypt : ------- " & uploadEncrypt)
                            Dim uploadEncryptcontent = New StringContent(uploadEncrypt, System.Text.Encoding.UTF8, "application/json")
                            Dim responseuploaclient = client.PostAsync(LCMCXUPDATEURL, uploadEncryptcontent).Result 'Updates the UCC
                            Dim Uploadreponse = responseuploaclient.Content.ReadAsStringAsync.Result
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload Response message 1: - " & Uploadreponse)
                            ' HttpClient buffers the response content by default, so reading it a
                            ' second time gives the same text as the first read.
                            Dim uploadresponsestring = responseuploaclient.Content.ReadAsStringAsync.Result
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload Response message 1: - " & uploadresponsestring)
                            'This method works with base str64 string
                            lcUpload = DecryptString(uploadresponsestring, key)
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload Response message 1 Decypt: - " & lcUpload)
                        End If

                    Else
                        ' Cached-token path: no login request is made, and the bearer value comes
                        ' from LCMCXTOKEN.
                        Dim lcUrl As String = tcUrl
                        Dim lcBseUploadurl As String = tcUccfileuploadurl
                        Dim lcPass As String = tcPass
                        Dim lcAuthvalue As String = String.Empty
                        Dim key As Byte() = Enumerable.Range(0, LcMCXAESKEY.Length \ 2).Select(Function(i) Convert.ToByte(LcMCXAESKEY.Substring(i * 2, 2), 16)).ToArray()

                        ServicePointManager.SecurityProtocol = (DirectCast(3072, SecurityProtocolType) Or DirectCast(12288, SecurityProtocolType))

                        ' The client was created in this call, so its header collection is empty
                        ' and no Clear is needed before these Add calls.
                        client.DefaultRequestHeaders.Add("AUTH_MEMBER_ID", lcStatus)
                        client.DefaultRequestHeaders.Add("ServerId", lcServerId)

                        Dim pCurrentDirectory As String
                        Dim pFullPath As String
                        Dim rstjson1 As String
                        pCurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                        pFullPath = IO.Path.Combine(pCurrentDirectory, AppSettings("PACKAGEPATH"), lcFile)
                        Logger.WriteLog(LogCategory.DEBUGGING, "Upload Path: - " & pFullPath)
                        If Not File.Exists(pFullPath) Then
                            Logger.WriteLog(LogCategory.ERROR, "Upload file Path not found.")
                        End If

                        rstjson1 = System.IO.File.ReadAllText(pFullPath)
                        Logger.WriteLog(LogCategory.DEBUGGING, "Jsonstring : ------- " & rstjson1)
                        Dim timeout = TimeSpan.FromMilliseconds(1000)
                        Dim rgxNewLine = New Regex(Environment.NewLine, RegexOptions.None, timeout)
                        ' Line breaks are flattened the same way as in the BSE path before the
                        ' JSON is encrypted.
                        rstjson1 = Regex.Replace(rstjson1, Environment.NewLine, "")
                        rstjson1 = rstjson1.Replace(Chr(13), "").Replace(vbLf, "")

                        client.DefaultRequestHeaders.Authorization = New AuthenticationHeaderValue("Bearer", LCMCXTOKEN)
                        Logger.WriteLog(LogCategory.DEBUGGING, "Header Authorization: Bearer ****")
                        If chkmodifieddata.Checked = False Then
                            Dim uploadEncrypt = EncryptToBase64(rstjson1, key)
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload uploadEncrypt : ------- " & uploadEncrypt)

                            Dim uploadEncryptcontent = New StringContent(uploadEncrypt, System.Text.Encoding.UTF8, "application/json")
                            Dim responseuploaclient = client.PostAsync(LCMCXADDURL, uploadEncryptcontent).Result 'adds the UCC

                            Dim Uploadreponse = responseuploaclient.Content.ReadAsStringAsync.Result
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload Response message : - " & Uploadreponse)

                            lcUpload = DecryptString(Uploadreponse, key)
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload Response message Decrypted: - " & lcUpload)
                        Else
                            Dim uploadEncrypt = EncryptToBase64(rstjson1, key)
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload uploadEncrypt : ------- " & uploadEncrypt)

                            Dim uploadEncryptcontent = New StringContent(uploadEncrypt, System.Text.Encoding.UTF8, "application/json")
                            Dim responseuploaclient = client.PostAsync(LCMCXUPDATEURL, uploadEncryptcontent).Result 'Updates the UCC

                            Dim Uploadreponse = responseuploaclient.Content.ReadAsStringAsync.Result
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload Response message : - " & Uploadreponse)

                            Dim uploadresponsestring = responseuploaclient.Content.ReadAsStringAsync.Result
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload Response message : - " & uploadresponsestring)
                            lcUpload = DecryptString(uploadresponsestring, key)
                            Logger.WriteLog(LogCategory.DEBUGGING, "Upload Response message Decrypted: - " & lcUpload)

                        End If

                    End If
                    ' Fixed result columns for the per-PAN outcomes parsed from the decrypted
                    ' reply.
                    Dim dtUpload As New DataTable
                    Dim dc As DataColumn = dtUpload.Columns.Add("Pan", GetType(String))
                    dc = dtUpload.Columns.Add("Params", GetType(String))
                    dc = dtUpload.Columns.Add("message", GetType(String))
                    dc = dtUpload.Columns.Add("returnCode", GetType(String))
                    Dim objreturn As New JavaScriptSerializer
                    ' JavaScriptSerializer turns JSON objects into Dictionary(Of String, Object)
                    ' and arrays into ArrayList. Reply text that is not valid JSON throws, and the
                    ' outer Catch handles it.
                    Dim dynaDeserilized = objreturn.Deserialize(Of Dictionary(Of String, Object))(lcUpload)
                    ' Two reply shapes are accepted: "data" as an array of items, or "data" as an
                    ' object whose own "data" is that array. Any other shape leaves the table
                    ' empty.
                    If dynaDeserilized.ContainsKey("data") Then
                        If TypeOf dynaDeserilized("data") Is ArrayList Then
                            Dim nestedTableArray = DirectCast(dynaDeserilized("data"), ArrayList)
                            For Each nestedData As Object In nestedTableArray
                                Dim nestedTable As Dictionary(Of String, Object) = nestedData
                                Dim returnval As String
                                returnval = Convert.ToString(nestedTable("returnCode"))
                                ' Items with returnCode "201" get a DBNull message, and the
                                ' message is kept only for other codes. A missing key in an item
                                ' throws KeyNotFoundException.
                                If returnval = "201" Then
                                    dtUpload.Rows.Add(nestedTable("Pan"), nestedTable("Params"), DBNull.Value, returnval)
                                Else
                                    dtUpload.Rows.Add(nestedTable("Pan"), nestedTable("Params"), nestedTable("message"), returnval)
                                End If
                            Next
                        ElseIf TypeOf dynaDeserilized("data") Is Dictionary(Of String, Object) Then
                            Dim nestedTable As Dictionary(Of String, Object) = DirectCast(dynaDeserilized("data"), Dictionary(Of String, Object))
                            If nestedTable.ContainsKey("data") Then
                                Dim nestedTableArray = DirectCast(nestedTable("data"), ArrayList)
                                Dim returnval As String
                                For Each nestedData As Object In nestedTableArray
                                    Dim nestTable1 As Dictionary(Of String, Object) = nestedData
                                    returnval = Convert.ToString(nestTable1("returnCode"))
                                    If returnval = "201" Then
                                        ' This shape converts every field to a string. The array
                                        ' shape above stores the raw deserialized objects.
                                        dtUpload.Rows.Add(Convert.ToString(nestTable1("Pan")), Convert.ToString(nestTable1("Params")), DBNull.Value, returnval)
                                    Else
                                        dtUpload.Rows.Add(Convert.ToString(nestTable1("Pan")), Convert.ToString(nestTable1("Params")), Convert.ToString(nestTable1("message")), returnval)
                                    End If
                                Next
                            End If
                        End If
                    End If
                    dtResult.Merge(dtUpload)
                    ' PANs are collected only from rows whose returnCode is "201", skipping rows
                    ' with a null PAN.
                    If dtResult.Rows.Count > 0 AndAlso dtResult.Columns.Contains("Params") AndAlso dtResult.Columns.Contains("returnCode") Then
                        Dim lcPanList As New List(Of String)()
                        For Each row As DataRow In dtResult.Rows
                            If row("returnCode") = "201" Then
                                If Not IsDBNull(row("Pan")) Then
                                    lcPanList.Add(row("Pan").ToString().Trim())
                                End If
                            End If
                        Next

                        If lcPanList.Count > 0 Then
                            ' SearchWithRetryAsync gets the PAN list, member id and server id. Its
                            ' result is only written to the console.
                            Dim strSearch = SearchWithRetryAsync(lcPanList, lcStatus, lcServerId)
                            Console.WriteLine(strSearch.ToString)
                            Dim dtUploadzero As New DataTable
                            Dim dc1 As DataColumn = dtUploadzero.Columns.Add("Pan", GetType(String))
                            dc1 = dtUploadzero.Columns.Add("Status", GetType(String))
                            dc1 = dtUploadzero.Columns.Add("Ref_no", GetType(String))
                            dc1 = dtUploadzero.Columns.Add("Initiation_Date", GetType(String))
                            Dim dynaloopDeserialize = objreturn.Deserialize(Of Dictionary(Of String, Object))(lcUpload)

                            ' The status rows are read from a "PanResult" key in the decrypted
                            ' upload reply.
                            If dynaloopDeserialize.ContainsKey("PanResult") Then
                                Dim result As Object() = DirectCast(dynaloopDeserialize("PanResult"), Object())
                                For Each res As Object In result
                                    Dim nestedTable As Dictionary(Of String, Object) = res

                                    dtUploadzero.Rows.Add(nestedTable("Pan"),
                                        nestedTable("Status"),
                                        nestedTable("Ref_no"),
                                        nestedTable("Initiation_Date"))
                                Next
                            End If
                            ' The tables have no primary key, so Merge appends the status rows as
                            ' new rows and adds the Status, Ref_no and Initiation_Date columns. It
                            ' does not join them to the existing PAN rows.
                            dtResult.Merge(dtUploadzero)
                        End If

                    End If

                Catch ex As Exception
                    ' This Catch logs the message and up to two inner exceptions but returns
                    ' nothing. Control then falls through to the final Return, which hands back
                    ' whatever was merged so far with an empty message.
                    Logger.WriteLog(LogCategory.DEBUGGING, ex.Message)
                    If ex.InnerException IsNot Nothing Then
                        Logger.WriteLog(LogCategory.DEBUGGING, ex.InnerException.Message)
                    End If
                    If ex.InnerException?.InnerException IsNot Nothing Then
                        Logger.WriteLog(LogCategory.DEBUGGING, ex.InnerException.InnerException.Message)
                    End If
                End Try
        End Select
        ' Also reached when tcExchOperationcode matches none of the cases, giving an empty table
        ' and an empty message.
        Return New Tuple(Of DataTable, String)(dtResult, String.Empty)

    End Function
End Class
