' Runs one complete exchange with an external HTTP API. It reads a token endpoint and a cached
' token from the database and renews the token when it has expired. It then runs a stored
' procedure that names a file of JSON lines, downloads that file and posts one AES-encrypted
' request per line. In lookup mode each line's key goes to a query endpoint and then a status
' endpoint, and the rows are written back by three array-bound statements in one transaction. In
' upload mode the line itself is posted, the results are written back the same way, and the stored
' files for the last key are pushed to two SFTP servers with retries. Database reads go through
' CommonCryptoEngine.EncryptSql and GetDataTable_Auto, each API body is wrapped by EncryptAES and
' unwrapped by DecryptAES with one configured key, and the result comes back as
' ConvertDataTabletoString text, a raw token response, or Nothing.
#Region "NameSpace"
Imports CCMService.Common
Imports CCMService.DAL
Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.Json
Imports System.Text.Json.Nodes
Imports System.Threading
Imports Oracle.ManagedDataAccess.Client
Imports Renci.SshNet
#End Region
Partial Public Class DataService
    Implements IDataService
    ''' <summary>
    ''' Returns the text form of the result table, the decrypted token response when the token
    ''' endpoint answers with its second status value, or Nothing when a step throws. lckraoption
    ''' picks the mode: one value sends each line's key to the lookup endpoints, another posts each
    ''' line unchanged, and a third only selects the other procedure and adds p_ucccategory.
    ''' pConnection must already be open, because the method starts transactions and runs writes on
    ''' it. lcpanCVL is overwritten for each line in lookup mode.
    ''' </summary>
    Private Function UploadtoCVLKRAAPI(lckraoption As String, pConnection As OracleConnection, p_clientcode As String, p_comclno As Integer, p_DateFrom As String, p_DateTo As String, p_ucccategory As String, lcpanCVL As String, dtKRAappdt As String, chkSelectAll As Integer, cmbckycoption As String, cboclientstatus As String, cmbDateCriteria As String, lekraupdateFlag As String, CallFromEXE As Boolean, ckycoption As String) As Object
        Try
            Dim lcStatus As String = String.Empty
            Dim lcMessage As String = String.Empty
            Dim lcErrMsg As String = String.Empty
            Dim lcUserId As String = String.Empty
            Dim lcPassword As String = String.Empty
            Dim lcPosCode As String = String.Empty
            Dim lcMiCode As String = String.Empty
            Dim lcRemarks As String = String.Empty
            Dim strsql As String = String.Empty
            Dim dta As New DataTable
            Dim lcTokenUrl As String = String.Empty
            Dim lcEncryptionKey As String = String.Empty
            Dim dtTemp As New DataTable
            Dim lcProcResult As String
            Dim lcToken As String = String.Empty
            Dim lcApiKey As String = String.Empty

            ' Credentials come from globals set elsewhere. The user id and password appear only
            ' inside the encrypted token request, while lcPosCode is also spliced into the lookup
            ' and status request bodies.
            lcUserId = gcCVLKRAUserId
            lcPassword = gcCVLKRAPassword
            lcPosCode = gcCVLKRAPosCode
            lcMiCode = gcCVLKRAMiCode
            CalledFrom = "[185645]"

            ' gcEnvironment picks which query column holds the token URL and which configuration
            ' entry supplies the AES key. gcKRAEnvironment picks between two queries inside each
            ' branch.
            If gcEnvironment = "[180716]" Then
                strsql = String.Empty
                If gcKRAEnvironment = "[180716]" Then
                    strsql = "[185668]"
                Else
                    strsql = "[185846]"
                End If
                ' A fresh Rnd() value appended to each query makes every issued query text differ
                ' from the previous one. The plain text is logged before EncryptSql transforms it
                ' for GetDataTable_Auto.
                RandomNum = Rnd()
                strsql += "[76036]" & RandomNum
                WriteLog(LogCategory.Information, "[184973]" & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, "[185006]")
                dta = GetDataTable_Auto(strsql, gcDataSource)
                If Not dta Is Nothing Then
                    If dta.Rows.Count > 0 Then
                        ' Only the first row is read, and lcTokenUrl ends as the trimmed column
                        ' text whichever IIf arm is taken. IIf evaluates both arms, so a DBNull in
                        ' that column makes Trim throw an InvalidCastException, which the outer
                        ' handler turns into Nothing.
                        lcTokenUrl = IIf(Trim(dta.Rows(0)("[186042]")) = "", "", Trim(dta.Rows(0)("[186042]")))
                    End If
                End If
                ' This key encrypts and decrypts every request and response in the call, including
                ' the token exchange.
                lcEncryptionKey = ConfigurationManager.AppSettings("[186055]")
                WriteLog(LogCategory.Information, "[186094]" & lcTokenUrl)
                WriteLog(LogCategory.Information, "[186121]")
            Else
                strsql = String.Empty
                If gcKRAEnvironment = "[180716]" Then
                    strsql = "[186134]"
                Else
                    strsql = "[186314]"
                End If
                WriteLog(LogCategory.Information, "[186512]" & strsql)
                RandomNum = Rnd()
                strsql += "[76036]" & RandomNum
                WriteLog(LogCategory.Information, "[184973]" & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, "[185006]")
                dta = GetDataTable_Auto(strsql, gcDataSource)
                If Not dta Is Nothing Then
                    WriteLog(LogCategory.Information, "[186543]" & dta.Rows.Count)
                    If dta.Rows.Count > 0 Then
                        WriteLog(LogCategory.Information, "[186584]" & Trim(dta.Rows(0)("[186617]")))
                        lcTokenUrl = IIf(Trim(dta.Rows(0)("[186617]")) = "", "", Trim(dta.Rows(0)("[186617]")))
                    End If
                End If
                ' Same key lookup as the other branch, but from a different configuration entry.
                lcEncryptionKey = ConfigurationManager.AppSettings("[186630]")
                WriteLog(LogCategory.Information, "[186671]" & lcTokenUrl)
                WriteLog(LogCategory.Information, "[186121]")
            End If

            strsql = String.Empty
            Dim lcSavedToken As String = String.Empty
            Dim lcTokenExpiry As String = String.Empty
            strsql = String.Empty
            ' The cached token and its expiry come from one row of this query.
            strsql = "[186700]"
            RandomNum = Rnd()
            strsql += "[76036]" & RandomNum
            WriteLog(LogCategory.Information, "[184973]" & strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "[185006]")
            dta = GetDataTable_Auto(strsql, gcDataSource)
            WriteLog(LogCategory.Information, "[186543]" & dta.Rows.Count)
            If Not dta Is Nothing Then
                If dta.Rows.Count > 0 Then
                    ' Only the token column is checked for DBNull. When it is null, both values
                    ' stay empty, which forces a renewal below.
                    If Not IsDBNull(dta.Rows(0)("[186821]")) Then
                        lcSavedToken = IIf(Trim(dta.Rows(0)("[186821]")) = "", "", Trim(dta.Rows(0)("[186821]")))
                        lcTokenExpiry = IIf(Trim(dta.Rows(0)("[186840]")) = "", "", Trim(dta.Rows(0)("[186840]")))
                    End If
                End If
            End If
            lcToken = lcSavedToken
            ' The expiry is compared with now as text in the same format, so the check holds only
            ' while the stored expiry uses that format. An empty expiry sorts before any non-empty
            ' lcNow, so a missing or null row always clears the token. For example, a stored
            ' expiry one minute after lcNow in the same format keeps the cached token.
            Dim lcNow As String = DateTime.Now.ToString("[186867]")
            If lcTokenExpiry < lcNow Then lcToken = String.Empty
            WriteLog(LogCategory.Information, "[186896]")
            WriteLog(LogCategory.Information, "[186913]" & lcTokenExpiry)
            WriteLog(LogCategory.Information, "[186938]" & lcNow)
            ' The API key is read once and sent as a header on every request in this call.
            lcApiKey = ConfigurationManager.AppSettings("[186963]")

            ' Renewal runs only when no unexpired token is cached. Otherwise the saved token is
            ' reused for all requests below.
            If lcToken = String.Empty Then
                Dim lcTokenRequest As String = String.Empty
                Dim lcEncTokenRequest As String = String.Empty
                Dim lcTokenResponse As String = String.Empty
                Dim lcEncTokenResponse As String = String.Empty
                CalledFrom = "[186988]"
                ' SecurityProtocol is process-wide, so this setting affects every outgoing
                ' connection in the service, not only this client. It is reassigned before each
                ' later call as well.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
                Dim wcToken As New WebClient()
                ' Two fixed headers plus the API key form the base header set. The later lookup,
                ' status and upload clients add the token header on top.
                wcToken.Headers("[187005]") = "[181656]"
                wcToken.Headers("[187030]") = "[181656]"
                wcToken.Headers("[187043]") = lcApiKey
                WriteLog(LogCategory.Information, "[187058]")
                ' The body is a fixed template with the trimmed user id, lcPosCode and password
                ' joined in by plain concatenation.
                lcTokenRequest = "[187075]" & lcUserId.Trim() & "[187102]" & lcPosCode.Trim() & "[187129]" & lcPassword.Trim() & "[180893]"
                WriteLog(LogCategory.Information, "[186121]")
                WriteLog(LogCategory.Information, "[187158]")
                ' The ciphertext is wrapped with the same marker on both sides. Each response is
                ' unwrapped by removing every occurrence of that marker before DecryptAES, so the
                ' ciphertext itself must not contain it.
                lcEncTokenRequest = "[187201]" & EncryptAES(lcTokenRequest, lcEncryptionKey) & "[187201]"
                WriteLog(LogCategory.Information, "[187204]" & lcEncTokenRequest)
                wcToken.Encoding = Encoding.UTF8
                Try
                    ' UploadString posts the body and returns the reply as a string. The Finally
                    ' disposes the client even when the post throws, and that exception then
                    ' reaches the outer handler and ends the call with Nothing.
                    lcEncTokenResponse = wcToken.UploadString(lcTokenUrl, lcEncTokenRequest)
                Finally
                    wcToken.Dispose()
                End Try
                lcTokenResponse = DecryptAES(lcEncTokenResponse.Replace("[187201]", ""), lcEncryptionKey)
                WriteLog(LogCategory.Information, "[187247]")
                Dim dtToken As New DataTable()
                Try
                    Dim lcTokenMsg As String = String.Empty
                    ' One substring is rewritten before JsonStringToDataTable turns the JSON into
                    ' rows. Only the first row's status column is examined.
                    lcTokenResponse = lcTokenResponse.Replace("[187292]", "[187309]")
                    dtToken = JsonStringToDataTable(lcTokenResponse)
                    If dtToken.Rows.Count > 0 Then
                        ' On the success status, the new token replaces lcToken and is saved with
                        ' its expiry through LD_ExecuteQuery_Async on pConnection, outside any
                        ' transaction. Later calls reuse it until the expiry test above fails.
                        If dtToken.Rows(0)("[187324]") = "[17129]" Then
                            lcToken = CStr(dtToken.Rows(0)("[187339]"))
                            Dim lcTokenSql As String = String.Empty
                            lcTokenSql = "[187350]"
                            lcTokenSql &= "[187419]" & dtToken.Rows(0)("[187339]") & "[187458]"
                            lcTokenSql &= "[187465]" & dtToken.Rows(0)("[187514]") & "[76555]"
                            Dim liTokenSaved As Integer = gcconnection.LD_ExecuteQuery_Async(lcTokenSql, pConnection)
                        End If
                        ' On this status the method returns the decrypted token response itself
                        ' instead of a result table, so callers can receive either shape. Any
                        ' other status leaves lcToken empty, and processing continues without a
                        ' token.
                        If dtToken.Rows(0)("[187324]") = "[16192]" Then
                            Return lcTokenResponse
                        End If
                    End If
                    WriteLog(LogCategory.Information, "[187531]")
                Catch exToken As Exception
                    WriteLog(LogCategory.Information, "[187560]" & exToken.Message & exToken.StackTrace)
                    Return Nothing
                End Try
            End If

            ' The procedure takes positional string entries. The EXE path forwards the caller's
            ' filters, while the other path sends fixed entries in place of dtKRAappdt,
            ' chkSelectAll, cmbckycoption, cboclientstatus, cmbDateCriteria and lekraupdateFlag.
            Dim _params As ArrayList
            _params = New ArrayList
            With _params
                If CallFromEXE Then
                    With _params
                        .Add("[187607]")
                        .Add("[187632]" & gcUserName)
                        .Add("[187673]" & p_DateFrom)
                        .Add("[187704]" & p_DateTo)
                        .Add("[187731]" & dtKRAappdt)
                        .Add("[187770]" & chkSelectAll)
                        .Add("[187803]" & p_clientcode.Trim())
                        .Add("[187834]" & cmbckycoption)
                        ' A blank cboclientstatus sends a separate fixed entry, so the procedure
                        ' never receives the status entry with an empty value.
                        If cboclientstatus.Trim() = "" Then
                            .Add("[187871]")
                        Else
                            .Add("[187912]" & cboclientstatus)
                        End If
                        .Add("[187951]" & cmbDateCriteria)
                        .Add("[187990]" & lekraupdateFlag)
                        .Add("[188025]" & ckycoption)
                        .Add("[188052]")
                        .Add("[188091]" & 0)
                        .Add("[188118]")
                    End With
                Else
                    .Add("[187607]")
                    .Add("[187632]" & gcUserName)
                    .Add("[187673]" & p_DateFrom)
                    .Add("[187704]" & p_DateTo)
                    .Add("[187731]")
                    ' The p_ucccategory entry is added only for this lckraoption value. The same
                    ' value selects the other procedure below, so the list length depends on the
                    ' option.
                    If lckraoption = "[188161]" Then
                        .Add("[188170]" & p_ucccategory)
                    End If
                    .Add("[187770]" & 0)
                    .Add("[187803]" & p_clientcode.Trim())
                    .Add("[188205]")
                    .Add("[187871]")
                    .Add("[187951]")
                    .Add("[187990]")
                    .Add("[188025]" & ckycoption)
                    .Add("[188052]")
                    .Add("[188091]" & 0)
                    .Add("[188118]")
                End If
            End With

            ' ExecuteProcedure_Async returns one string. The code below expects a file name
            ' between the first two occurrences of a marker and a count after the second one.
            If lckraoption = "[188161]" Then
                lcProcResult = ExecuteProcedure_Async("[188244]", _params, 1, gcDataSource, True)
            Else
                lcProcResult = ExecuteProcedure_Async("[188333]", _params, 1, gcDataSource, True)
            End If
            WriteLog(LogCategory.Information, "[188414]" & lcProcResult.Trim())

            Dim liCount As Integer = 0
            Dim lcBlank1 As String = ""
            Dim lcBlank2 As String = ""
            Dim lcBlank3 As String = ""
            ' InStr is 1-based. With markers at positions 5 and 18, liStart is 5 and liLength is
            ' 13, so Mid from 6 for 12 characters yields positions 6 to 17. The count text starts
            ' at 19, and Val reads its leading digits. If either marker is missing, liLength is
            ' zero or negative, Mid gets a negative length and throws, and the call ends with
            ' Nothing.
            Dim liStart As Integer = InStr(lcProcResult, "[176741]")
            Dim liLength As Integer = InStr(liStart + 1, lcProcResult, "[176741]") - liStart
            Dim lcFileName As String = Trim(Mid(lcProcResult, liStart + 1, liLength - 1))
            liCount = CInt(Val(Trim(Mid(lcProcResult, liStart + liLength + 1))))

            Dim lcRemotePath As String
            ' A blank port or the one fixed port value leaves the trimmed host as the remote path.
            ' Otherwise a trailing slash is dropped and the port is placed between two fixed
            ' strings, so a host ending in a slash and port 22 becomes host, first string, 22,
            ' second string.
            If gcSFTPPort.ToString().Trim() = "" Or gcSFTPPort = "[16192]" Then
                lcRemotePath = Trim(gcSFTPHost)
            Else
                lcRemotePath = Trim(gcSFTPHost).TrimEnd("/"c) & "[76322]" & gcSFTPPort.ToString().Trim() & "[76325]"
            End If
            Dim lcRemoteFile As String = lcRemotePath & lcFileName
            Dim lcLocalFile As String = ConfigurationManager.AppSettings("[76177]") & "[76319]" & lcFileName
            ' The remote and local names share lcFileName. The download is skipped when both full
            ' paths match ignoring case, so a remote path that points at the local folder reads
            ' the file in place.
            If UCase(lcRemoteFile) <> UCase(lcLocalFile) Then
                FtpDownloadExpFile(lcRemoteFile, lcLocalFile)
            End If

            Dim dtResult As New DataTable()
            Dim dtError As New DataTable()
            Dim dtFinal As New DataTable()
            Dim lcFileData As String = String.Empty
            ' The whole file is read into memory and split on a fixed separator. Each piece is
            ' handled below as one JSON document.
            lcFileData = File.ReadAllText(lcLocalFile)
            Dim lcLines() As String = Split(lcFileData, "[188439]")
            ' dtResult has four columns, called first to fourth below. The first holds a line's
            ' key, and the second holds the value the lookup branch treats as objStatus. Every
            ' branch adds rows in this column order, and this table is what gets written back and
            ' returned.
            dtResult.Columns.Add("[188448]")
            dtResult.Columns.Add("[188469]")
            dtResult.Columns.Add("[188490]")
            dtResult.Columns.Add("[188521]")

            ' Each pass handles one line. dtPan is rebuilt per line, while lcToken, lcpanCVL and
            ' dtResult carry over from line to line.
            For liLine As Integer = 0 To lcLines.Count() - 1
                lcFileData = lcLines(liLine)
                ' Two substrings are stripped before parsing. The parse sits outside any per-line
                ' Try, so a piece that is not JSON, including an empty one after a trailing
                ' separator, ends the whole call through the outer handler.
                lcFileData = lcFileData.Replace("[188546]", "")
                lcFileData = lcFileData.Replace("[188549]", "")
                Dim dtPan As New DataTable()
                Dim jsLine As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(lcFileData)
                dtPan.Columns.Add("[188448]")
                ' The key is read from the same nested path whether the line is a JSON array (only
                ' its first element is used) or a single object. A missing node yields Nothing,
                ' and the next indexer throws, which also ends the call.
                If TypeOf jsLine Is JsonArray Then
                    dtPan.Rows.Add(jsLine(0)("[188552]")("[188561]")("[188448]").ToString())
                Else
                    dtPan.Rows.Add(jsLine("[188552]")("[188561]")("[188448]").ToString())
                End If

                ' Lookup mode sends only the key and lcPosCode, with the token header, to one of
                ' two fixed endpoints chosen by gcEnvironment.
                If lckraoption = "[188576]" Then
                    Dim lcPanRequest As String = String.Empty
                    Dim lcEncPanRequest As String = String.Empty
                    Dim lcPanResponse As String = String.Empty
                    Dim lcEncPanResponse As String = String.Empty
                    CalledFrom = "[188576]"
                    ' lcpanCVL takes this line's key, and the status request further down reads it
                    ' from here.
                    lcpanCVL = CStr(dtPan.Rows(0)("[188448]"))
                    WriteLog(LogCategory.Information, "[188597]")
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
                    Dim wcPan As New WebClient()
                    wcPan.Headers("[187005]") = "[181656]"
                    wcPan.Headers("[187030]") = "[181656]"
                    wcPan.Headers("[188644]") = lcToken
                    wcPan.Headers("[187043]") = lcApiKey
                    lcPanRequest = "[188655]" & lcpanCVL & "[187102]" & lcPosCode.Trim() & "[180893]"
                    WriteLog(LogCategory.Information, "[186121]")
                    WriteLog(LogCategory.Information, "[188672]" & lcPanRequest)
                    lcEncPanRequest = "[187201]" & EncryptAES(lcPanRequest, lcEncryptionKey) & "[187201]"
                    WriteLog(LogCategory.Information, "[188725]" & lcEncPanRequest)
                    wcPan.Encoding = Encoding.UTF8
                    If gcEnvironment = "[180716]" Then
                        WriteLog(LogCategory.Information, "[188772]")
                        lcEncPanResponse = wcPan.UploadString("[188772]", lcEncPanRequest)
                    Else
                        WriteLog(LogCategory.Information, "[188877]")
                        lcEncPanResponse = wcPan.UploadString("[188877]", lcEncPanRequest)
                    End If
                    ' The client is disposed only after a successful post. A failing post throws
                    ' to the outer handler, abandoning the remaining lines and every write-back.
                    wcPan.Dispose()
                    WriteLog(LogCategory.Information, "[188964]" & lcEncPanResponse)
                    Try
                        lcPanResponse = DecryptAES(lcEncPanResponse.Replace("[187201]", ""), lcEncryptionKey)
                        WriteLog(LogCategory.Information, "[189009]" & lcPanResponse)
                        ' The response field read here holds JSON as a string, so it is parsed a
                        ' second time. The nested node fills the first three columns, and the
                        ' fourth is left empty.
                        Dim jsPanResponse As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(lcPanResponse)
                        Dim jsPanData As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(jsPanResponse("[189062]").ToString())("[189077]")
                        dtResult.Rows.Add(jsPanData("[188448]"), jsPanData("[188469]"), jsPanData("[188490]"), "")
                    Catch exPan As Exception
                        ' A decrypt or parse failure skips the rest of this line, including the
                        ' status call, and adds no row for it.
                        WriteLog(LogCategory.Information, "[189100]" & exPan.Message & exPan.StackTrace)
                        Continue For
                    End Try
                End If

                ' dtResult always has the second column because it is added before the loop, so
                ' this block runs for every lookup-mode line that got past Continue For. It reads
                ' the last row, which is the one just added.
                If dtResult.Columns.Contains("[188469]") And lckraoption = "[188576]" Then
                    Dim liRows As Integer = dtResult.Rows.Count
                    Dim lcPanNo As String = String.Empty
                    CalledFrom = "[189141]"
                    lcPanNo = CStr(dtResult.Rows(liRows - 1)("[188448]"))
                    Dim lcAppDate As String = String.Empty
                    Dim lcStatusGroup As String = String.Empty
                    Dim objStatus As Object = dtResult.Rows(liRows - 1)("[188469]")
                    strsql = String.Empty
                    ' lcAppDate comes from the first row for this key. No row or DBNull leaves it
                    ' empty, and the empty value is still sent in the status request.
                    strsql = "[189160]" & lcPanNo.Trim() & "[76555]"
                    RandomNum = Rnd()
                    strsql += "[76036]" & RandomNum
                    WriteLog(LogCategory.Information, "[184973]" & strsql)
                    strsql = CommonCryptoEngine.EncryptSql(strsql, "[185006]")
                    dta = GetDataTable_Auto(strsql, gcDataSource)
                    If Not dta Is Nothing Then
                        If dta.Rows.Count > 0 Then
                            If Not IsDBNull(dta.Rows(0)("[189281]")) Then lcAppDate = Trim(dta.Rows(0)("[189281]"))
                        End If
                    End If

                    ' The second-column value is sorted into one of six groups by exact
                    ' comparison. ElseIf stops at the first match, so a value listed in both the
                    ' first and second lists lands in the first group. Any unlisted value falls
                    ' into the same group as the first list. objStatus is an Object, so each = is
                    ' a late-bound comparison.
                    If objStatus = "[189306]" Or objStatus = "[189313]" Or objStatus = "[189320]" Or objStatus = "[189327]" Or objStatus = "[189334]" Or objStatus = "[189341]" Or objStatus = "[189348]" Or objStatus = "[189355]" Or objStatus = "[189362]" Or objStatus = "[189369]" Or objStatus = "[189376]" Or objStatus = "[189383]" Or objStatus = "[189390]" Or objStatus = "[189397]" Then
                        lcStatusGroup = "[189404]"
                    ElseIf objStatus = "[174370]" Or objStatus = "[189417]" Or objStatus = "[78134]" Or objStatus = "[86027]" Or objStatus = "[86034]" Or objStatus = "[189424]" Or objStatus = "[78141]" Or objStatus = "[77815]" Or objStatus = "[189431]" Or objStatus = "[86048]" Or objStatus = "[86055]" Or objStatus = "[189438]" Or objStatus = "[189397]" Then
                        lcStatusGroup = "[188161]"
                    ElseIf objStatus = "[189445]" Or objStatus = "[189452]" Or objStatus = "[189459]" Or objStatus = "[189466]" Or objStatus = "[189473]" Or objStatus = "[86286]" Or objStatus = "[86293]" Or objStatus = "[86300]" Or objStatus = "[86307]" Or objStatus = "[86314]" Or objStatus = "[86321]" Then
                        lcStatusGroup = "[189480]"
                    ElseIf objStatus = "[189491]" Or objStatus = "[189498]" Or objStatus = "[86377]" Or objStatus = "[86384]" Or objStatus = "[189505]" Or objStatus = "[86391]" Or objStatus = "[189512]" Or objStatus = "[189519]" Or objStatus = "[86412]" Or objStatus = "[86419]" Or objStatus = "[77822]" Then
                        lcStatusGroup = "[189526]"
                    ElseIf objStatus = "[189535]" Or objStatus = "[189542]" Or objStatus = "[189549]" Or objStatus = "[189556]" Or objStatus = "[189563]" Or objStatus = "[189570]" Or objStatus = "[189577]" Or objStatus = "[77964]" Or objStatus = "[189584]" Or objStatus = "[189591]" Or objStatus = "[189598]" Then
                        lcStatusGroup = "[189605]"
                    ElseIf objStatus = "[189616]" Or objStatus = "[86426]" Or objStatus = "[189623]" Or objStatus = "[189630]" Or objStatus = "[189637]" Or objStatus = "[189644]" Or objStatus = "[189651]" Or objStatus = "[189658]" Or objStatus = "[189665]" Or objStatus = "[189672]" Or objStatus = "[189679]" Then
                        lcStatusGroup = "[189686]"
                    Else
                        lcStatusGroup = "[189404]"
                    End If

                    ' The status request carries lcpanCVL, lcAppDate, lcPosCode twice and the
                    ' chosen group, sent to one of two endpoints by gcEnvironment.
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
                    Dim wcStatus As New WebClient()
                    Dim lcStatusRequest As String = String.Empty
                    Dim lcEncStatusRequest As String = String.Empty
                    Dim lcStatusResponse As String = String.Empty
                    Dim lcEncStatusResponse As String = String.Empty
                    WriteLog(LogCategory.Information, "[189693]")
                    wcStatus.Headers("[187005]") = "[181656]"
                    wcStatus.Headers("[187030]") = "[181656]"
                    wcStatus.Headers("[188644]") = lcToken
                    wcStatus.Headers("[187043]") = lcApiKey
                    lcStatusRequest = "[189738]" & lcpanCVL & "[182428]"
                    lcStatusRequest &= "[189831]" & lcAppDate & "[189868]" & lcPosCode & "[182428]"
                    lcStatusRequest &= "[189905]" & lcPosCode & "[189938]" & lcStatusGroup & "[182428]"
                    lcStatusRequest += "[189975]"
                    WriteLog(LogCategory.Information, "[186121]")
                    WriteLog(LogCategory.Information, "[190014]" & lcStatusRequest)
                    lcEncStatusRequest = "[187201]" & EncryptAES(lcStatusRequest, lcEncryptionKey) & "[187201]"
                    WriteLog(LogCategory.Information, "[190063]" & lcEncStatusRequest)
                    wcStatus.Encoding = Encoding.UTF8
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
                    If gcEnvironment = "[180716]" Then
                        WriteLog(LogCategory.Information, "[190108]")
                        lcEncStatusResponse = wcStatus.UploadString("[190108]", lcEncStatusRequest)
                    Else
                        WriteLog(LogCategory.Information, "[190246]")
                        lcEncStatusResponse = wcStatus.UploadString("[190246]", lcEncStatusRequest)
                    End If
                    wcStatus.Dispose()
                    WriteLog(LogCategory.Information, "[190365]" & lcEncStatusResponse)
                    ' A decrypt failure is logged and leaves lcStatusResponse empty. The decrypted
                    ' answer is only logged and never reaches dtResult, so status calls do not
                    ' change the returned rows.
                    Try
                        lcStatusResponse = DecryptAES(lcEncStatusResponse.Replace("[187201]", ""), lcEncryptionKey)
                    Catch exStatus As Exception
                        WriteLog(LogCategory.Information, "[190406]" & exStatus.Message & exStatus.StackTrace)
                    End Try
                    WriteLog(LogCategory.Information, "[190445]" & lcStatusResponse)
                End If

                ' Upload mode posts the stripped line itself as the request body, so the endpoint
                ' receives the procedure's JSON with only encryption applied.
                If lckraoption = "[190496]" Then
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
                    Dim wcUpload As New WebClient()
                    Dim lcUploadRequest As String = String.Empty
                    Dim lcEncUploadRequest As String = String.Empty
                    Dim lcUploadResponse As String = String.Empty
                    Dim lcEncUploadResponse As String = String.Empty
                    CalledFrom = "[190503]"
                    WriteLog(LogCategory.Information, "[190518]")
                    wcUpload.Headers("[187005]") = "[181656]"
                    wcUpload.Headers("[187030]") = "[181656]"
                    wcUpload.Headers("[188644]") = lcToken
                    wcUpload.Headers("[187043]") = lcApiKey
                    lcFileData = lcFileData.Replace("[188546]", "")
                    lcFileData = lcFileData.Replace("[188549]", "")
                    lcUploadRequest = If(lcFileData, "")
                    ' lcFileData is cleared once copied into the request, and the next pass
                    ' refills it from lcLines.
                    lcFileData = String.Empty
                    WriteLog(LogCategory.Information, "[190571]" & lcUploadRequest)
                    lcEncUploadRequest = "[187201]" & EncryptAES(lcUploadRequest, lcEncryptionKey) & "[187201]"
                    WriteLog(LogCategory.Information, "[190628]" & lcEncUploadRequest)
                    wcUpload.Encoding = Encoding.UTF8
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
                    If gcEnvironment = "[180716]" Then
                        WriteLog(LogCategory.Information, "[190681]")
                        lcEncUploadResponse = wcUpload.UploadString("[190681]", lcEncUploadRequest)
                    Else
                        WriteLog(LogCategory.Information, "[190804]")
                        lcEncUploadResponse = wcUpload.UploadString("[190804]", lcEncUploadRequest)
                    End If
                    wcUpload.Dispose()
                    WriteLog(LogCategory.Information, "[190909]")
                    WriteLog(LogCategory.Information, "[190956]" & lcEncUploadResponse)
                    ' A decrypt failure leaves lcUploadResponse empty. Contains is then false and
                    ' the empty string fails to parse, so the row falls to the Catch below with
                    ' only the key.
                    Try
                        lcUploadResponse = DecryptAES(lcEncUploadResponse.Replace("[187201]", ""), lcEncryptionKey)
                    Catch exDecrypt As Exception
                        WriteLog(LogCategory.Information, "[191005]" & exDecrypt.Message & exDecrypt.StackTrace)
                    End Try
                    WriteLog(LogCategory.Information, "[191052]" & lcUploadResponse)
                    Try
                        ' A reply containing this marker is treated as an error. Its nested error
                        ' node fills the first two columns, and the empty fourth column means the
                        ' row is written back later.
                        If lcUploadResponse.Contains("[191111]") Then
                            Dim jsErrResponse As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(lcUploadResponse)
                            Dim jsErrData As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(jsErrResponse("[189062]").ToString())("[191122]")
                            dtResult.Rows.Add(jsErrData("[191145]"), jsErrData("[191166]"), "", "")
                        Else
                            Dim jsUploadResponse As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(lcUploadResponse)
                            ' Otherwise the double-parsed data node supplies the values, and its
                            ' second-column value is looked up to obtain lcKraValue.
                            Dim jsUploadData As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(jsUploadResponse("[189062]").ToString())("[188561]")
                            Dim lcKraValue As String = String.Empty
                            strsql = "[191185]" & jsUploadData("[188469]").ToString().Trim() & "[76555]"
                            RandomNum = Rnd()
                            strsql += "[76036]" & RandomNum
                            WriteLog(LogCategory.Information, "[184973]" & strsql)
                            strsql = CommonCryptoEngine.EncryptSql(strsql, "[185006]")
                            Dim dtKra As DataTable = GetDataTable_Auto(strsql, gcDataSource)
                            WriteLog(LogCategory.Information, "[191294]" & strsql)
                            WriteLog(LogCategory.Information, "[191311]" & dtKra.Rows.Count)
                            ' When the lookup finds a row, the fourth column gets the fixed value
                            ' that the write-back loop skips, and the key is updated at once by a
                            ' single statement instead. When nothing is found, the reply's own
                            ' fourth value is stored and the row joins the batch write-back.
                            If dtKra IsNot Nothing AndAlso dtKra.Rows.Count > 0 Then
                                If dtKra.Rows.Count > 0 Then lcKraValue = CStr(dtKra.Rows(0)("[191364]"))
                                dtResult.Rows.Add(jsUploadData("[188448]"), jsUploadData("[188469]"), lcKraValue, "[16192]")
                                Dim lcUpdateSql As String = ""
                                lcUpdateSql &= "[191385]" & jsUploadData("[188469]").ToString().Trim() & "[76555]"
                                lcUpdateSql += "[191480]"
                                lcUpdateSql &= "[191543]" & jsUploadData("[188448]").ToString().Trim() & "[170123]"
                                ' An update failure is logged as an error and processing
                                ' continues. The row keeps the skip value, so it is not written
                                ' again in the batch.
                                Try
                                    WriteLog(LogCategory.err, "[191683]" & lcUpdateSql)
                                    Dim liUpdated As Integer = gcconnection.LD_ExecuteQuery_Async(lcUpdateSql, pConnection)
                                Catch exUpdate As Exception
                                    WriteLog(LogCategory.err, "[191730]" & lcUpdateSql & "[170301]" & exUpdate.Message & "[180493]" & exUpdate.StackTrace)
                                End Try
                            Else
                                dtResult.Rows.Add(jsUploadData("[188448]"), jsUploadData("[188469]"), "", jsUploadData("[188521]"))
                            End If
                        End If
                    Catch exParse As Exception
                        ' Any parse failure in this branch adds a row holding only the key. As a
                        ' result, every upload-mode line that gets this far leaves a row in
                        ' dtResult.
                        dtError = Nothing
                        WriteLog(LogCategory.Information, exParse.Message & exParse.StackTrace)
                        dtResult.Rows.Add(dtPan.Rows(0)("[188448]"), "", "", "")
                    End Try
                End If
            Next

            ' Lookup mode writes all collected rows back in one transaction. A failure rolls back,
            ' is rethrown, and this Catch logs it and returns Nothing.
            If lckraoption = "[188576]" Then
                Try
                    CalledFrom = "[188576]"
                    WriteLog(LogCategory.Information, "[191783]" & dtResult.Columns.Contains("[188469]"))
                    If dtResult.Columns.Contains("[188469]") Then
                        ' cmdBulk and trnBulk both run on pConnection, so it must be open with no
                        ' other transaction active.
                        Dim cmdBulk As OracleCommand = pConnection.CreateCommand()
                        Dim trnBulk As OracleTransaction = pConnection.BeginTransaction()
                        Dim lcBulkSql As String = String.Empty
                        Dim lstStatus As New List(Of String)
                        Dim lstPan As New List(Of String)
                        Dim lstName As New List(Of String)
                        ' The three parameters are created once and reattached before each
                        ' statement. Each holds an array, and with ArrayBindCount set, one
                        ' ExecuteNonQuery runs the statement once per element in a single round
                        ' trip. BindByName means the statement text must use these exact parameter
                        ' names.
                        Dim prmStatus As OracleParameter = cmdBulk.Parameters.Add("[191842]", OracleDbType.Char, ParameterDirection.Input)
                        Dim prmPan As OracleParameter = cmdBulk.Parameters.Add("[191867]", OracleDbType.Char, ParameterDirection.Input)
                        Dim prmName As OracleParameter = cmdBulk.Parameters.Add("[191884]", OracleDbType.Char, ParameterDirection.Input)
                        Dim lcResultString As String
                        Try
                        ' Each dtResult row feeds the three parallel lists in order, so element i
                        ' of each array belongs to row i. A cell left null by a missing JSON field
                        ' makes CStr throw, which rolls back the whole batch.
                        For liRow As Integer = 0 To dtResult.Rows.Count - 1
                            lstStatus.Add(CStr(dtResult.Rows(liRow)("[188469]")))
                            lstPan.Add(CStr(dtResult.Rows(liRow)("[188448]")))
                            lstName.Add(CStr(dtResult.Rows(liRow)("[188490]")))
                            WriteLog(LogCategory.Information, "[191915]" & dtResult.Rows(liRow)("[188469]"))
                            WriteLog(LogCategory.Information, "[191940]" & dtResult.Rows(liRow)("[188448]"))
                            WriteLog(LogCategory.Information, "[191957]" & dtResult.Rows(liRow)("[188490]"))
                        Next
                        ' With no rows, nothing executes and the transaction is only disposed in
                        ' Finally. With rows, the three statements run in order and commit
                        ' together.
                        If lstStatus.Count > 0 Then
                            cmdBulk.CommandType = CommandType.Text
                            cmdBulk.CommandText = lcBulkSql
                            cmdBulk.Transaction = trnBulk
                            cmdBulk.BindByName = True
                            cmdBulk.ArrayBindCount = lstStatus.Count
                            prmStatus.Value = lstStatus.ToArray()
                            prmPan.Value = lstPan.ToArray()
                            prmName.Value = lstName.ToArray()
                            If prmStatus.Value.ToString() <> "" Then
                                lcBulkSql = String.Empty
                                lcBulkSql += "[191988]"
                                lcBulkSql += "[192031]"
                                lcBulkSql += "[192177]"
                                lcBulkSql += "[191480]"
                                lcBulkSql += "[192284]"
                                WriteLog(LogCategory.Information, "[192438]" & lcBulkSql)
                                cmdBulk.CommandText = lcBulkSql
                                ' Clearing and re-adding the same parameter objects gives each
                                ' statement the same bound arrays under the same names.
                                cmdBulk.Parameters.Clear()
                                cmdBulk.Parameters.Add(prmStatus)
                                cmdBulk.Parameters.Add(prmPan)
                                cmdBulk.Parameters.Add(prmName)
                                cmdBulk.ExecuteNonQuery()
                                lcBulkSql = String.Empty
                                lcBulkSql += "[192467]"
                                lcBulkSql += "[192522]"
                                lcBulkSql += "[192670]"
                                lcBulkSql += "[192733]"
                                WriteLog(LogCategory.Information, "[192887]" & lcBulkSql)
                                cmdBulk.CommandText = lcBulkSql
                                cmdBulk.Parameters.Clear()
                                cmdBulk.Parameters.Add(prmStatus)
                                cmdBulk.Parameters.Add(prmPan)
                                cmdBulk.Parameters.Add(prmName)
                                cmdBulk.ExecuteNonQuery()
                                lcBulkSql = String.Empty
                                lcBulkSql += "[192916]"
                                lcBulkSql += "[193076]"
                                lcBulkSql += "[193218]"
                                lcBulkSql += "[193265]"
                                WriteLog(LogCategory.Information, "[193401]" & lcBulkSql)
                                cmdBulk.CommandText = lcBulkSql
                                cmdBulk.Parameters.Clear()
                                cmdBulk.Parameters.Add(prmStatus)
                                cmdBulk.Parameters.Add(prmPan)
                                cmdBulk.Parameters.Add(prmName)
                                cmdBulk.ExecuteNonQuery()
                            End If
                            ' trnBulk is set to Nothing after commit, so the Catch cannot roll
                            ' back a committed transaction and Finally does not dispose it a
                            ' second time.
                            trnBulk.Commit()
                            trnBulk.Dispose()
                            trnBulk = Nothing
                        End If
                        Catch exTrn As Exception
                            If trnBulk IsNot Nothing Then trnBulk.Rollback()
                            Throw
                        Finally
                            If trnBulk IsNot Nothing Then trnBulk.Dispose()
                        End Try
                        ' On success the caller receives dtResult in the text form produced by
                        ' ConvertDataTabletoString.
                        lcResultString = ConvertDataTabletoString(dtResult)
                        Return lcResultString
                    End If
                Catch exBulk As Exception
                    WriteLog(LogCategory.Information, "[193430]" & exBulk.Message & exBulk.StackTrace)
                    Return Nothing
                End Try
            Else
                ' Upload mode ends here, and so does any lckraoption value that matches neither
                ' mode; in that case dtResult is empty, nothing is written, and an empty table's
                ' text is returned.
                CalledFrom = "[190503]"
                Dim lcFinalString As String
                If dtResult.Columns.Contains("[188469]") Then
                    Dim cmdUpload As OracleCommand = pConnection.CreateCommand()
                    Dim trnUpload As OracleTransaction = pConnection.BeginTransaction()
                    Dim lcUploadSql As String = String.Empty
                    Dim lstStatus As New List(Of String)
                    Dim lstPan As New List(Of String)
                    Dim lstRemark As New List(Of String)
                    Dim lcLastPan As String = String.Empty
                    Dim prmStatus As OracleParameter = cmdUpload.Parameters.Add("[191842]", OracleDbType.Char, ParameterDirection.Input)
                    Dim prmPan As OracleParameter = cmdUpload.Parameters.Add("[191867]", OracleDbType.Char, ParameterDirection.Input)
                    Dim prmRemark As OracleParameter = cmdUpload.Parameters.Add("[193437]", OracleDbType.Char, ParameterDirection.Input)
                    Try
                    ' Rows whose fourth column holds the skip value were already updated one by
                    ' one, so they are left out. lcLastPan ends as the key of the last included
                    ' row, and only that key drives the file transfer. With three rows where only
                    ' the second is marked, the arrays get rows 1 and 3, and lcLastPan is row 3's
                    ' key.
                    For liRow As Integer = 0 To dtResult.Rows.Count - 1
                        If dtResult.Rows(liRow)("[188521]") <> "[16192]" Then
                            lstStatus.Add(CStr(dtResult.Rows(liRow)("[188469]")))
                            lstPan.Add(CStr(dtResult.Rows(liRow)("[188448]")))
                            lstRemark.Add(CStr(dtResult.Rows(liRow)("[188521]")))
                            lcLastPan = CStr(dtResult.Rows(liRow)("[188448]"))
                            WriteLog(LogCategory.Information, "[191915]" & dtResult.Rows(liRow)("[188469]"))
                            WriteLog(LogCategory.Information, "[191940]" & dtResult.Rows(liRow)("[188448]"))
                            WriteLog(LogCategory.Information, "[193462]" & lcLastPan)
                            WriteLog(LogCategory.Information, "[193485]" & dtResult.Rows(liRow)("[188521]"))
                        End If
                    Next
                    ' The three array-bound statements commit before any file transfer, so a later
                    ' SFTP failure cannot undo these database writes.
                    If lstPan.Count > 0 Then
                        cmdUpload.CommandType = CommandType.Text
                        cmdUpload.CommandText = lcUploadSql
                        cmdUpload.Transaction = trnUpload
                        cmdUpload.BindByName = True
                        cmdUpload.ArrayBindCount = lstStatus.Count
                        prmStatus.Value = lstStatus.ToArray()
                        prmPan.Value = lstPan.ToArray()
                        prmRemark.Value = lstRemark.ToArray()
                        lcUploadSql = String.Empty
                        lcUploadSql += "[191988]"
                        lcUploadSql += "[193510]"
                        lcUploadSql += "[193627]"
                        lcUploadSql += "[192670]"
                        lcUploadSql += "[192733]"
                        WriteLog(LogCategory.Information, "[192438]" & lcUploadSql)
                        cmdUpload.CommandText = lcUploadSql
                        cmdUpload.Parameters.Clear()
                        cmdUpload.Parameters.Add(prmStatus)
                        cmdUpload.Parameters.Add(prmPan)
                        cmdUpload.Parameters.Add(prmRemark)
                        cmdUpload.ExecuteNonQuery()
                        lcUploadSql = String.Empty
                        lcUploadSql += "[193769]"
                        lcUploadSql += "[192670]"
                        lcUploadSql += "[192733]"
                        WriteLog(LogCategory.Information, "[192887]" & lcUploadSql)
                        cmdUpload.CommandText = lcUploadSql
                        cmdUpload.Parameters.Clear()
                        cmdUpload.Parameters.Add(prmStatus)
                        cmdUpload.Parameters.Add(prmPan)
                        cmdUpload.Parameters.Add(prmRemark)
                        cmdUpload.ExecuteNonQuery()
                        lcUploadSql = String.Empty
                        lcUploadSql += "[192916]"
                        lcUploadSql += "[193886]"
                        lcUploadSql += "[193218]"
                        lcUploadSql += "[193265]"
                        WriteLog(LogCategory.Information, "[193401]" & lcUploadSql)
                        cmdUpload.CommandText = lcUploadSql
                        cmdUpload.Parameters.Clear()
                        cmdUpload.Parameters.Add(prmStatus)
                        cmdUpload.Parameters.Add(prmPan)
                        cmdUpload.Parameters.Add(prmRemark)
                        cmdUpload.ExecuteNonQuery()
                        trnUpload.Commit()
                        trnUpload.Dispose()
                        ' With trnUpload set to Nothing, the Catch below has nothing to roll back.
                        ' Exceptions inside the retry loop are caught there and never reach it.
                        trnUpload = Nothing

                        ' Up to six attempts are made. Each failure waits one second and
                        ' increments liRetry, and the loop stops once an attempt finishes or
                        ' liRetry reaches 6. Every attempt reruns the query and resends all files,
                        ' including those sent before the failure. When all attempts fail, the
                        ' method still returns the results.
                        Dim liRetry As Integer = 0
                        Dim lbUploaded As Boolean = False
                        Do
                            Try
                                WriteLog(LogCategory.Information, "[193955]" & lcLastPan)
                                Dim lcDbFileName, lcFileNameOut As String
                                Dim lcFileSql As String = String.Empty
                                lcFileSql += "[193978]"
                                lcFileSql += "[194103]"
                                lcFileSql += "[194228]"
                                lcFileSql += "[194353]"
                                lcFileSql += "[194464]"
                                lcFileSql += "[194624]"
                                lcFileSql += "[194782]"
                                lcFileSql += "[194891]"
                                ' Stored files are selected for lcLastPan only. With no rows, the
                                ' For body is skipped and the attempt counts as complete.
                                lcFileSql &= "[194952]" & lcLastPan & "[76555]"
                                RandomNum = Rnd()
                                lcFileSql += "[76036]" & RandomNum
                                WriteLog(LogCategory.Information, "[184973]" & lcFileSql)
                                lcFileSql = CommonCryptoEngine.EncryptSql(lcFileSql, "[185006]")
                                Dim dtFiles As DataTable = GetDataTable_Auto(lcFileSql, gcDataSource)
                                WriteLog(LogCategory.Information, "[195029]" & dtFiles.Rows.Count)
                                For liFile As Integer = 0 To dtFiles.Rows.Count - 1
                                    ' lcFolder starts as today's date in one format and is
                                    ' reformatted below once the second server is connected.
                                    Dim lcFolder As String = DateTime.Today.ToString("[15822]")
                                    lcDbFileName = dtFiles.Rows(liFile)("[195074]").ToString().Trim()
                                    lcFileNameOut = dtFiles.Rows(liFile)("[195097]").ToString().Trim()
                                    lcLocalFile = ConfigurationManager.AppSettings("[76177]") & "[76319]" & lcFileNameOut
                                    lcRemoteFile = lcRemotePath & "[76325]" & lcFileNameOut
                                    WriteLog(LogCategory.Information, "[195116]" & lcLocalFile)
                                    WriteLog(LogCategory.Information, "[195143]" & lcDbFileName)
                                    WriteLog(LogCategory.Information, "[195156]" & lcFileNameOut)
                                    ' The stored bytes are written to a local file named by
                                    ' lcFileNameOut, replacing any existing file. Finally closes
                                    ' the stream even when Write fails.
                                    Dim bytFile As Byte() = CType(dtFiles.Rows(liFile)("[195187]"), Byte())
                                    Dim fsFile As New FileStream(lcLocalFile, FileMode.Create, FileAccess.ReadWrite)
                                    Try
                                        fsFile.Write(bytFile, 0, bytFile.Length)
                                    Finally
                                        fsFile.Close()
                                    End Try
                                    fsFile = Nothing
                                    Dim sftpKra As SftpClient
                                    ' The first SFTP target uses gcSFTPHost without its first
                                    ' seven characters, along with the configured port and
                                    ' credentials. The file is uploaded under its bare name
                                    ' relative to the session's working directory. If the session
                                    ' reports not connected, the upload is skipped without an
                                    ' error.
                                    Dim sftpSource As New SftpClient(gcSFTPHost.Substring(7), Convert.ToInt32(gcSFTPPort), gcSFTPUserId.Trim(), gcSFTPPassword.Trim())
                                    Try
                                    sftpSource.Connect()
                                    If sftpSource.IsConnected Then
                                        Using fsSource As Stream = File.OpenRead(lcLocalFile)
                                            sftpSource.UploadFile(fsSource, Path.GetFileName(lcLocalFile))
                                        End Using
                                    End If
                                    Finally
                                        sftpSource.Dispose()
                                    End Try
                                    WriteLog(LogCategory.Information, "[195116]" & lcLocalFile)
                                    WriteLog(LogCategory.Information, "[195220]" & lcRemoteFile)
                                    WriteLog(LogCategory.Information, "[195247]" & gcSFTPHOSTCVLKRA)
                                    WriteLog(LogCategory.Information, "[195282]" & gcSFTPPortCVLKRA)
                                    WriteLog(LogCategory.Information, "[195317]" & gcSFTPUserIdUploadCVLKRA)
                                    WriteLog(LogCategory.Information, "[195368]")
                                    WriteLog(LogCategory.Information, "[195401]")
                                    ' The second target has its own host, port and credentials.
                                    ' Convert.ToInt32 throws on a non-numeric port, which counts
                                    ' as a failed attempt.
                                    sftpKra = New SftpClient(gcSFTPHOSTCVLKRA, Convert.ToInt32(gcSFTPPortCVLKRA), gcSFTPUserIdUploadCVLKRA.Trim(), gcSFTPPswCVLKRA.Trim())
                                    Try
                                    sftpKra.Connect()
                                    WriteLog(LogCategory.Information, "[195448]" & sftpKra.IsConnected)
                                    If sftpKra.IsConnected Then
                                        ' CDate must be able to read the first format under the
                                        ' current culture for this reformat to succeed; the result
                                        ' names the dated folder on the server.
                                        lcFolder = CDate(lcFolder.ToString()).ToString("[195473]")
                                        ' When the dated folder is missing, it is created together
                                        ' with thirteen fixed subfolders. If it already exists, no
                                        ' subfolder is checked or created.
                                        If Not sftpKra.Exists(lcFolder) Then
                                            sftpKra.CreateDirectory(lcFolder)
                                            sftpKra.CreateDirectory(lcFolder & "[195490]")
                                            sftpKra.CreateDirectory(lcFolder & "[195501]")
                                            sftpKra.CreateDirectory(lcFolder & "[195522]")
                                            sftpKra.CreateDirectory(lcFolder & "[195537]")
                                            sftpKra.CreateDirectory(lcFolder & "[195548]")
                                            sftpKra.CreateDirectory(lcFolder & "[195559]")
                                            sftpKra.CreateDirectory(lcFolder & "[195588]")
                                            sftpKra.CreateDirectory(lcFolder & "[195617]")
                                            sftpKra.CreateDirectory(lcFolder & "[195638]")
                                            sftpKra.CreateDirectory(lcFolder & "[195669]")
                                            sftpKra.CreateDirectory(lcFolder & "[195694]")
                                            sftpKra.CreateDirectory(lcFolder & "[195715]")
                                            sftpKra.CreateDirectory(lcFolder & "[195754]")
                                        End If
                                        ' The upload target is the dated folder, then a fixed
                                        ' subpath, then the local file name.
                                        lcFolder = lcFolder & "[195793]" & Path.GetFileName(lcLocalFile)
                                        Dim liFileUpdated As Integer
                                        Using fsKra As Stream = File.OpenRead(lcLocalFile)
                                            sftpKra.UploadFile(fsKra, lcFolder)
                                        End Using
                                        ' After each upload, the record for lcLastPan is updated
                                        ' through LD_ExecuteQuery_Async, outside the committed
                                        ' transaction. The same statement runs once per uploaded
                                        ' file.
                                        lbUploaded = True
                                        lcUploadSql = String.Empty
                                        lcUploadSql += "[195810]"
                                        lcUploadSql += "[192670]"
                                        lcUploadSql &= "[195980]" & lcLastPan & "[170123]"
                                        WriteLog(LogCategory.Information, "[196118]" & lcUploadSql)
                                        liFileUpdated = gcconnection.LD_ExecuteQuery_Async(lcUploadSql, pConnection)
                                        WriteLog(LogCategory.Information, "[196179]")
                                    End If
                                    Finally
                                        sftpKra.Dispose()
                                    End Try
                                    lcFolder = ""
                                Next
                                ' Reaching this point means every file row went through without an
                                ' exception, which ends the retry loop.
                                lbUploaded = True
                            Catch exSftp As Exception
                                Thread.Sleep(1000)
                                liRetry += 1
                                WriteLog(LogCategory.Information, "[196228]" & exSftp.Message)
                                WriteLog(LogCategory.Information, "[196281]" & liRetry)
                            End Try
                        Loop Until lbUploaded OrElse Not liRetry < 6
                    End If
                    Catch exTrn As Exception
                        If trnUpload IsNot Nothing Then trnUpload.Rollback()
                        Throw
                    Finally
                        If trnUpload IsNot Nothing Then trnUpload.Dispose()
                    End Try
                End If
                ' Merge copies dtResult's columns and rows into the empty dtFinal, and its text
                ' form is returned.
                dtFinal.Merge(dtResult)
                lcFinalString = ConvertDataTabletoString(dtFinal)
                Return lcFinalString
            End If
        Catch ex As Exception
            ' Any exception not handled above ends here, so callers get Nothing alike for token,
            ' procedure, download, parse, HTTP and write-back failures.
            WriteLog(LogCategory.Information, "[196338]" & ex.Message & ex.StackTrace)
            Return Nothing
        End Try

    End Function


End Class
