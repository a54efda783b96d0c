' Runs one automated account-processing cycle for a client. Settings come from encrypted queries
' run by ExecuteQueryinPostgreSql, an access token is reused or fetched by login, and
' PostPayrollJSON names a file of JSON lines that is downloaded and read. Each non-blank line goes
' through AES-encrypted status, update and submit calls over WebClient, and the replies collect in
' one DataTable that is written to the Oracle connection in array-bound batches. Documents for the
' last selected application are then pushed over SFTP to two servers, with up to three attempts.
' Form-level fields such as gRandomSuffix and the p_access values keep this run's settings
' afterwards.
Option Compare Text

Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Text.Json
Imports System.Text.Json.Nodes
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Imports Renci.SshNet

Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Returns a tuple of success flag, message and status code. Most failures inside are logged
    ''' and turned into (False, exception message, String.Empty) rather than thrown. lckraoption
    ''' only changes the parameter list and call made to PostPayrollJSON, and p_clientcode becomes
    ''' the p_link_server_name parameter. p_oracleconnection must already be open, because
    ''' transactions are begun on it directly.
    ''' </summary>
    Public Function UploadtoKRAAPI_Autprocess(lckraoption As String, p_oracleconnection As OracleConnection, p_clientcode As String, p_comclno As Integer) As Tuple(Of Boolean, String, String)

        ' Declared outside the Try blocks and assigned only when the setup row exists; it later
        ' selects the login lookup and the endpoints for the status, update and submit calls.
        Dim environmentFlag As String
        ' Declared outside the inner Try so that the catch around the PostPayrollJSON step can
        ' still put the reply text into its failure message.
        Dim uploadstring As String

        Try
            Dim filepath, errormessagevar, statuscodematcher, kraurlintvar, integrationType, serverUrl, serverUsername, serverPassword, serverPort, applicationnumber As String
            filepath = "" : errormessagevar = "" : statuscodematcher = "" : kraurlintvar = "" : integrationType = ""
            serverUrl = "" : serverUsername = "" : serverPassword = "" : serverPort = "" : applicationnumber = ""
            Dim resultReference As String = String.Empty
            ' The setup query is built from literal fragments and then gets a fresh Rnd() value
            ' appended. The same sequence of build, log, EncryptSql and ExecuteQueryinPostgreSql
            ' repeats for every lookup in this method.
            Dim strsql As String = String.Empty
            strsql = ""
            strsql += ""
            strsql += ""
            strsql += ""
            strsql += ""
            strsql += ""
            strsql += ""
            strsql += ""
            strsql += ""
            strsql += ""
            ' Rnd returns a Single in [0, 1). Its string form is stored in the shared
            ' gRandomSuffix field and appended to the query, so the plain query text written to
            ' the log changes from call to call.
            gRandomSuffix = CStr(Rnd())
            strsql = strsql & "" & gRandomSuffix

            Logger.WriteLog(LogCategory.Information, "strsql :" & strsql)
            ' The query is logged in plain form first and only then passed through
            ' CommonCryptoEngine.EncryptSql. ExecuteQueryinPostgreSql receives the encrypted text
            ' together with gSqlPassphrase.
            strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<SQL_PASSPHRASE>")
            Logger.WriteLog(LogCategory.Information, "Final Query to be executed---")

            Dim dt As New DataTable
            dt = ExecuteQueryinPostgreSql(strsql, gSqlPassphrase)
            ' Everything below reads row 0 only. When the query returns Nothing or no rows, the
            ' locals keep their initial values and the form-level fields keep whatever an earlier
            ' call left in them.
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                resourceclientcode = dt.Rows(0)("branch_code").ToString().Trim()
                uploadid = dt.Rows(0)("Accountmgr_url_api").ToString().Trim()
                kraintvar = dt.Rows(0)("Account_Cons_Key").ToString().Trim()
                ' Unlike its neighbours, this value is not trimmed here. The login and status
                ' payloads trim it, while the update payload uses it as stored.
                kraurlintvar = dt.Rows(0)("Account_Cons_Secret").ToString()

                filepath = "bin\"
                serverUrl = dt.Rows(0)("").ToString().Trim()
                serverUsername = dt.Rows(0)("").ToString().Trim()
                serverPassword = dt.Rows(0)("").ToString().Trim()
                serverPort = dt.Rows(0)("").ToString()
                environmentFlag = dt.Rows(0)("").ToString().Trim()

                ' These p_access values feed the second SFTP client, which archives documents into
                ' dated folders near the end of the method.
                p_accessportnumber = dt.Rows(0)("").ToString().Trim()
                p_accessip = dt.Rows(0)("").ToString().Trim()
                p_accessusername = dt.Rows(0)("").ToString().Trim()
                p_accessdirectory = dt.Rows(0)("").ToString().Trim()
                p_accesspassword = dt.Rows(0)("").ToString().Trim()

                submitSetupValue1 = dt.Rows(0)("").ToString().Trim()
                submitSetupValue2 = dt.Rows(0)("").ToString().Trim()
                submitSetupValue3 = dt.Rows(0)("").ToString().Trim()
                statuscodematcher = dt.Rows(0)("").ToString().Trim()
                integrationType = dt.Rows(0)("").ToString().Trim()
            End If

            Try

                Dim globError As String = String.Empty
                Dim globErrumsg As String = String.Empty
                Dim globstatus As String = String.Empty
                Dim apiClientId As String = String.Empty
                Dim apiClientSecret As String = String.Empty
                Dim globcompanycode As String = String.Empty
                Dim globKraKey As String = String.Empty
                Dim globBranchcode As String = String.Empty
                Dim strSqlSetup As String = String.Empty

                Dim SQLSTRING As New DataTable()
                Dim finalurl As String = String.Empty
                Dim encryptionKey As String = String.Empty
                Dim accessToken As String = String.Empty
                Dim apiHeaderValue As String = String.Empty

                ' The four credentials are relabelled. apiClientId comes from the branch_code
                ' column, apiClientSecret from Accountmgr_url_api, globcompanycode from
                ' Account_Cons_Secret and globKraKey from Account_Cons_Key.
                apiClientId = resourceclientcode
                apiClientSecret = uploadid
                globcompanycode = kraurlintvar
                globKraKey = kraintvar

                ' environmentFlag picks one of two near-identical branches. Both look up finalurl,
                ' the URL the login request is posted to, with a query chosen by integrationType,
                ' and both read encryptionKey from AppSettings; the second branch only adds extra
                ' logging.
                If environmentFlag = "" Then
                    strSqlSetup = String.Empty
                    If integrationType = "" Then
                        strSqlSetup = ""
                    Else
                        strSqlSetup = ""
                    End If
                    gRandomSuffix = CStr(Rnd())
                    strSqlSetup = strSqlSetup & "" & gRandomSuffix
                    Logger.WriteLog(LogCategory.Information, "strsql :" & strSqlSetup)
                    strSqlSetup = CCMService.Common.CommonCryptoEngine.EncryptSql(strSqlSetup, "<SQL_PASSPHRASE>")
                    SQLSTRING = ExecuteQueryinPostgreSql(strSqlSetup, gSqlPassphrase)
                    If SQLSTRING IsNot Nothing Then
                        If SQLSTRING.Rows.Count > 0 Then
                            ' IIf evaluates both of its value arguments, so the column is read
                            ' twice. A DBNull there makes CStr throw InvalidCastException, which
                            ' reaches the outer catch and becomes a failure tuple. Otherwise
                            ' finalurl is the trimmed value, or a fixed fallback literal when the
                            ' value is blank.
                            finalurl = CStr(IIf(Trim(CStr(SQLSTRING.Rows(0)(""))) = "", "", Trim(CStr(SQLSTRING.Rows(0)("")))))
                        End If
                    End If
                    ' ConfigurationManager.AppSettings returns Nothing for a missing key, so
                    ' encryptionKey can be Nothing here. It is the one key used by every
                    ' EncryptAES and DecryptAES call below.
                    encryptionKey = ConfigurationManager.AppSettings("")
                    Logger.WriteLog(LogCategory.Information, "" & finalurl)
                    Logger.WriteLog(LogCategory.Information, "" & "********")
                Else
                    strSqlSetup = String.Empty
                    If integrationType = "" Then
                        strSqlSetup = ""
                    Else
                        strSqlSetup = ""
                    End If
                    Logger.WriteLog(LogCategory.Information, "" & strSqlSetup)
                    gRandomSuffix = CStr(Rnd())
                    strSqlSetup = strSqlSetup & "" & gRandomSuffix
                    Logger.WriteLog(LogCategory.Information, "strsql :" & strSqlSetup)
                    strSqlSetup = CCMService.Common.CommonCryptoEngine.EncryptSql(strSqlSetup, "<SQL_PASSPHRASE>")
                    SQLSTRING = ExecuteQueryinPostgreSql(strSqlSetup, gSqlPassphrase)
                    If SQLSTRING IsNot Nothing Then
                        Logger.WriteLog(LogCategory.Information, "" & SQLSTRING.Rows.Count)
                        If SQLSTRING.Rows.Count > 0 Then
                            Logger.WriteLog(LogCategory.Information, "" & Trim(CStr(SQLSTRING.Rows(0)(""))))
                            finalurl = CStr(IIf(Trim(CStr(SQLSTRING.Rows(0)(""))) = "", "", Trim(CStr(SQLSTRING.Rows(0)("")))))
                        End If
                    End If
                    encryptionKey = ConfigurationManager.AppSettings("")
                    Logger.WriteLog(LogCategory.Information, "" & finalurl)
                    Logger.WriteLog(LogCategory.Information, "" & "********")
                End If

                ' Loads the stored access token and its expiry text, so that a login round trip
                ' can be skipped while the token is still current.
                strSqlSetup = String.Empty
                Dim storedToken As String = String.Empty
                Dim tokenExpiry As String = String.Empty
                strSqlSetup = String.Empty
                strSqlSetup = ""
                gRandomSuffix = CStr(Rnd())
                strSqlSetup = strSqlSetup & "" & gRandomSuffix
                Logger.WriteLog(LogCategory.Information, "strsql :" & strSqlSetup)
                strSqlSetup = CCMService.Common.CommonCryptoEngine.EncryptSql(strSqlSetup, "<SQL_PASSPHRASE>")
                SQLSTRING = ExecuteQueryinPostgreSql(strSqlSetup, gSqlPassphrase)
                ' Rows.Count is logged before the Nothing check below. A Nothing result therefore
                ' throws here and is handled by the outer catch.
                Logger.WriteLog(LogCategory.Information, "" & SQLSTRING.Rows.Count)
                If SQLSTRING IsNot Nothing Then
                    If SQLSTRING.Rows.Count > 0 Then
                        ' Both values come from row 0, and only when the checked column is not
                        ' DBNull. Otherwise storedToken stays String.Empty, so accessToken is
                        ' empty and the login block runs.
                        If Not IsDBNull(SQLSTRING.Rows(0)("")) Then
                            storedToken = CStr(IIf(Trim(CStr(SQLSTRING.Rows(0)(""))) = "", "", Trim(CStr(SQLSTRING.Rows(0)("")))))
                            tokenExpiry = CStr(IIf(Trim(CStr(SQLSTRING.Rows(0)(""))) = "", "", Trim(CStr(SQLSTRING.Rows(0)("")))))
                        End If
                    End If
                End If

                accessToken = storedToken
                Dim currentDate As DateTime
                currentDate = DateTime.Now
                Dim currentTimestamp As String = currentDate.ToString("")
                ' Expiry is decided by comparing two strings. Under Option Compare Text this is a
                ' culture-aware, case-insensitive text comparison, not a date comparison. It
                ' orders correctly only if the stored expiry uses the same fixed-width,
                ' most-significant-first layout as currentTimestamp. An expired token is cleared,
                ' which makes the login block run.
                If tokenExpiry < currentTimestamp Then
                    accessToken = String.Empty
                End If
                Logger.WriteLog(LogCategory.Information, "" & "********")
                Logger.WriteLog(LogCategory.Information, "" & tokenExpiry)
                Logger.WriteLog(LogCategory.Information, "" & currentTimestamp)

                ' apiHeaderValue is sent as a header on the login call and on every status, update
                ' and submit call.
                apiHeaderValue = ConfigurationManager.AppSettings("")

                ' Login runs only when no usable token exists. The request body wraps the
                ' AES-encrypted credential JSON, and the reply is expected to be AES-encrypted
                ' text as well.
                If accessToken = String.Empty Then
                    Dim loginJson As String = String.Empty
                    Dim loginPayload As String = String.Empty
                    Dim loginResponseDecrypted As String = String.Empty
                    Dim loginResponse As String = String.Empty

                    ' ServicePointManager.SecurityProtocol is a process-wide setting, so it stays
                    ' in force after this method returns. The method sets it again before each
                    ' later request.
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
                    Dim client_login As New WebClient
                    client_login.Headers("") = "application/json"
                    client_login.Headers("") = "application/json"
                    client_login.Headers("") = apiHeaderValue
                    Logger.WriteLog(LogCategory.Information, "" & apiHeaderValue)

                    ' The credential JSON is built by plain concatenation without JSON escaping.
                    ' The three values must therefore not contain quotes or backslashes, or the
                    ' text will not be valid JSON.
                    loginJson = "" & apiClientId.Trim() & "" & globcompanycode.Trim() & "" & apiClientSecret.Trim() & ""
                    Logger.WriteLog(LogCategory.Information, "" & "********")
                    Logger.WriteLog(LogCategory.Information, "" & "********")
                    loginPayload = "" & EncryptAES(loginJson, encryptionKey) & ""
                    Logger.WriteLog(LogCategory.Information, "" & loginPayload)
                    client_login.Encoding = System.Text.Encoding.UTF8
                    ' WebClient.UploadString sends the payload with HTTP POST and returns the
                    ' response body as a string. A non-success HTTP status raises WebException,
                    ' which is not caught in this block and ends the method through the outer
                    ' catch as (False, message).
                    loginResponse = client_login.UploadString(finalurl, loginPayload)
                    Logger.WriteLog(LogCategory.Information, "" & loginResponse)
                    client_login.Dispose()

                    ' Characters are replaced in the reply before DecryptAES and again after it,
                    ' so only the cleaned JSON text reaches DeserializeJsonToDataTable.
                    loginResponseDecrypted = DecryptAES(loginResponse.Replace("", ""), encryptionKey)
                    Logger.WriteLog(LogCategory.Information, "" & loginResponseDecrypted)

                    Dim dtLoginResponse As New DataTable
                    Try
                        Dim loginStatus As String = String.Empty
                        loginResponseDecrypted = loginResponseDecrypted.Replace("", "")
                        ' The decrypted reply becomes a DataTable, and only row 0 is inspected.
                        ' The first check stores the new token and writes it back with its
                        ' companion value. When the second check matches, the whole method ends
                        ' early with success and the decrypted login reply, skipping the download
                        ' and all per-line processing.
                        dtLoginResponse = DeserializeJsonToDataTable(loginResponseDecrypted)
                        If dtLoginResponse.Rows.Count > 0 Then
                            If dtLoginResponse.Rows(0)("") = "" Then
                                accessToken = CStr(dtLoginResponse.Rows(0)(""))
                                Dim tokenSql As String = String.Empty
                                tokenSql = ""
                                ' Single quotes are doubled so the token values can sit inside SQL
                                ' string literals. The statement is encrypted like the queries and
                                ' run through ExecuteNonQueryinPostgreSql, and its result string
                                ' is not examined.
                                tokenSql &= "" & dtLoginResponse.Rows(0)("").ToString().Replace("'", "''") & ""
                                tokenSql &= "" & dtLoginResponse.Rows(0)("").ToString().Replace("'", "''") & ""
                                gRandomSuffix = CStr(Rnd())
                                tokenSql = tokenSql & "" & gRandomSuffix
                                Logger.WriteLog(LogCategory.Information, "strsql :" & tokenSql)
                                tokenSql = CCMService.Common.CommonCryptoEngine.EncryptSql(tokenSql, "<SQL_PASSPHRASE>")
                                Dim tokenSaveResult As String = ExecuteNonQueryinPostgreSql(tokenSql, gSqlPassphrase)
                            End If
                            If dtLoginResponse.Rows(0)("") = "" Then
                                Return Tuple.Create(True, loginResponseDecrypted, String.Empty)
                            End If
                        End If
                        ' If neither check matched, accessToken is still String.Empty, and the
                        ' later status, update and submit requests go out with that blank token
                        ' header.
                        Logger.WriteLog(LogCategory.Information, "" & "********")
                    Catch ex As Exception
                        Logger.WriteLog(LogCategory.Information, "" & ex.Message & ex.StackTrace)
                        Return Tuple.Create(False, ex.Message, String.Empty)
                    End Try
                End If

                Dim compcode As Integer
                Dim delimiter, uploadid_Global, uploadedfilename_SELECTEDCLIENT, datcreated_SELECTEDCLIENT As String
                Dim indexofclientcode, firstoccurance As Integer
                Dim remoteBaseUrl As String = String.Empty
                Dim weburl As String = String.Empty
                Dim localFilePath As String = String.Empty

                Try
                    ' The ArrayList passed to PostPayrollJSON starts with a fixed identifier and
                    ' then carries "name :value" strings. p_option is added only for Create
                    ' Account, which makes the list one item longer in that case.
                    Dim parameters_SELECTEDCLIENT As New ArrayList
                    With parameters_SELECTEDCLIENT
                        .Add("67")
                        .Add("p_my_applicant_id :" & filepath)
                        .Add("p_link_id :1")
                        .Add("p_ref_table :Push_To_Logs")
                        .Add("p_status_link_tbl :0")

                        If lckraoption = "Create Account" Then
                            .Add("p_option :Create Account")
                        End If

                        .Add("p_ref_no :" & 0)
                        .Add("p_link_server_name :" & p_clientcode.Trim())
                        .Add("p_link_server_status :No")
                        .Add("")
                        .Add("")
                        .Add("")
                        .Add("")
                        .Add("p_link_ref_no :" & 0)
                        .Add("p_link_kra_module :No")
                        .Add("p_error_dump :No")
                    End With

                    ' Both branches pass the same list, passphrase, key, first IV entry and Oracle
                    ' connection. lckraoption alone chooses between them.
                    If lckraoption = "Create Account" Then
                        uploadstring = CStr(PostPayrollJSON("", parameters_SELECTEDCLIENT, gPassphrase, gKey, gIV(0), 1, p_oracleconnection))
                    Else
                        uploadstring = CStr(PostPayrollJSON("", parameters_SELECTEDCLIENT, gPassphrase, gKey, gIV(0), 1, p_oracleconnection))
                    End If

                    ' Trim on a Nothing reply raises NullReferenceException, which the surrounding
                    ' catch turns into a failure tuple.
                    Logger.WriteLog(LogCategory.Information, "OUR JSON DATA UPLOAD ID RES:" & uploadstring.Trim())

                    compcode = 0 : delimiter = "" : uploadid_Global = "" : datcreated_SELECTEDCLIENT = ""
                    ' The reply is parsed as text#filename#number. For "OK#file.json#12", the
                    ' first # is at 3 and the next at 13, so firstoccurance is 10; Mid(…, 4, 9)
                    ' gives "file.json", and Val of the text from position 14 gives compcode 12.
                    ' With no #, firstoccurance is 0 and Mid gets a length of -1, which throws
                    ' ArgumentException and leads to the failure return.
                    indexofclientcode = InStr(uploadstring, "#", CompareMethod.Text)
                    firstoccurance = InStr(indexofclientcode + 1, uploadstring, "#", CompareMethod.Text) - indexofclientcode
                    uploadedfilename_SELECTEDCLIENT = Trim(Mid(uploadstring, indexofclientcode + 1, firstoccurance - 1))
                    compcode = CInt(Val(Trim(Mid(uploadstring, indexofclientcode + firstoccurance + 1))))

                    ' With a blank serverPort, the base URL is serverUrl as it is. Otherwise
                    ' trailing slashes are removed and the port is inserted between two literal
                    ' pieces. The same remoteBaseUrl is reused later for the document URLs that
                    ' are logged.
                    If serverPort.ToString().Trim() = "" Or serverPort = "" Then
                        remoteBaseUrl = Trim(serverUrl)
                    Else
                        remoteBaseUrl = Trim(serverUrl).TrimEnd("/"c) & "" & serverPort.ToString().Trim() & ""
                    End If

                    weburl = remoteBaseUrl & uploadedfilename_SELECTEDCLIENT
                    ' The local copy lives under the KraFileDirectory app setting. If that setting
                    ' is missing it reads as Nothing, which concatenates as nothing and leaves a
                    ' path that starts with a backslash.
                    localFilePath = ConfigurationManager.AppSettings("KraFileDirectory") & "\" & uploadedfilename_SELECTEDCLIENT

                    ' The download is skipped only when the two paths are equal ignoring case;
                    ' both UCase and Option Compare Text make the test case-insensitive. When it
                    ' is skipped, the file must already exist locally for the read that follows.
                    If UCase(weburl) <> UCase(localFilePath) Then
                        DownloadFileFromUrl(weburl, localFilePath)
                    End If
                Catch ex As Exception
                    Return Tuple.Create(False, uploadstring & "", String.Empty)
                End Try

                Dim dtFullCurrentlystrikedoffapi As New DataTable
                Dim dtFullCurrentlyexcise As New DataTable
                Dim dtins As New DataTable

                Dim strjsonresponse As String = String.Empty
                ' ReadAllText sits outside the inner Try, so a missing file goes to the outer
                ' catch and ends the method. The text is split on vbNewLine (CR+LF), so a file
                ' that uses bare LF line endings arrives as a single part.
                strjsonresponse = File.ReadAllText(localFilePath)
                Dim parts As String() = Split(strjsonresponse, vbNewLine)

                ' One row is added to this table for each parsed status reply and for each submit
                ' reply, across all lines. Its four string columns are later bound into the Oracle
                ' batches and decide the return value.
                dtFullCurrentlystrikedoffapi.Columns.Add("applicationnumber")
                dtFullCurrentlystrikedoffapi.Columns.Add("errormessage")
                dtFullCurrentlystrikedoffapi.Columns.Add("Accountstatus")
                dtFullCurrentlystrikedoffapi.Columns.Add("lcStatusCodeMatcher")

                ' Each non-blank part is one application record. It goes through the status call,
                ' the update call, the Oracle write and the submit call in that order.
                For partIndex As Integer = 0 To parts.Count - 1

                    strjsonresponse = parts(partIndex)
                    If strjsonresponse.Trim() = "" Then Continue For
                    strjsonresponse = strjsonresponse.Replace(vbCrLf, "")
                    strjsonresponse = strjsonresponse.Replace(vbTab, "")

                    Dim dtApplication As New DataTable
                    ' The line is parsed as JSON. A top-level array is read from its first element
                    ' and an object is read directly, and applicationnumber is taken two
                    ' properties deep. A missing property yields Nothing, and the following
                    ' ToString throws, which ends the whole method through the outer catch.
                    Dim applicationNode As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(strjsonresponse)
                    dtApplication.Columns.Add("applicationnumber")
                    If TypeOf applicationNode Is JsonArray Then
                        dtApplication.Rows.Add(applicationNode(0)("")("")("applicationnumber").ToString())
                    Else
                        dtApplication.Rows.Add(applicationNode("")("")("applicationnumber").ToString())
                    End If

                    Dim statusJson As String = String.Empty
                    Dim statusPayload As String = String.Empty
                    Dim statusResponseDecrypted As String = String.Empty
                    Dim statusResponse As String = String.Empty

                    ' applicationnumber is overwritten for each line. It is also the identifier
                    ' recorded when submit handling fails.
                    applicationnumber = CStr(dtApplication.Rows(0)("applicationnumber"))
                    Logger.WriteLog(LogCategory.Information, "" & "********")

                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
                    Dim client_status As New WebClient
                    client_status.Headers("") = "application/json"
                    client_status.Headers("") = "application/json"
                    ' The token header carries whatever accessToken holds: the stored token, the
                    ' one returned by login, or String.Empty.
                    client_status.Headers("") = accessToken
                    client_status.Headers("") = apiHeaderValue

                    statusJson = "" & applicationnumber & "" & globcompanycode.Trim() & ""
                    Logger.WriteLog(LogCategory.Information, "" & "********")
                    Logger.WriteLog(LogCategory.Information, "" & statusJson)
                    statusPayload = "" & EncryptAES(statusJson, encryptionKey) & ""
                    Logger.WriteLog(LogCategory.Information, "" & statusPayload)
                    client_status.Encoding = System.Text.Encoding.UTF8

                    ' environmentFlag selects between two fixed endpoints, and the update and
                    ' submit calls below make the same choice. A WebException from any of these
                    ' posts is not caught inside the loop and ends the whole method through the
                    ' outer catch.
                    If environmentFlag = "" Then
                        Logger.WriteLog(LogCategory.Information, "")
                        statusResponse = client_status.UploadString("", statusPayload)
                    Else
                        Logger.WriteLog(LogCategory.Information, "")
                        statusResponse = client_status.UploadString("", statusPayload)
                    End If
                    client_status.Dispose()
                    Logger.WriteLog(LogCategory.Information, "" & statusResponse)

                    Dim client_submit As WebClient
                    Dim submitJson, submitPayload, submitResponseDecrypted, submitResponse As String

                    Try
                        statusResponseDecrypted = DecryptAES(statusResponse.Replace("", ""), encryptionKey)
                        Logger.WriteLog(LogCategory.Information, "" & statusResponseDecrypted)
                        ' The reply is nested: a property of the decrypted root holds JSON as a
                        ' string, which is parsed a second time before the data node is taken. Its
                        ' applicationnumber, errormessage and Accountstatus fill a new row, and
                        ' that row's lcStatusCodeMatcher gets a fixed literal.
                        Dim statusRoot As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(statusResponseDecrypted)
                        Dim statusData As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(statusRoot("").ToString())("")
                        dtFullCurrentlystrikedoffapi.Rows.Add(statusData("applicationnumber"), statusData("errormessage"), statusData("Accountstatus"), "")
                    Catch ex As Exception
                        Logger.WriteLog(LogCategory.Information, "" & ex.Message & ex.StackTrace)
                        ' A decrypt or parse failure skips the rest of this line, including the
                        ' update call, the Oracle write and the submit call, and moves on to the
                        ' next part.
                        Continue For
                    End Try

                    ' The errormessage column is added before the loop, so this test holds on
                    ' every pass.
                    If dtFullCurrentlystrikedoffapi.Columns.Contains("errormessage") Then

                        Dim numRows As Integer = dtFullCurrentlystrikedoffapi.Rows.Count
                        Dim strpincheck2 As String = String.Empty
                        ' The last row is the one just added from the status reply, so
                        ' strpincheck2 and statusCode both belong to the current line.
                        strpincheck2 = CStr(dtFullCurrentlystrikedoffapi.Rows(numRows - 1)("applicationnumber"))

                        Dim pinValue As String = String.Empty
                        Dim statusDescription As String = String.Empty
                        Dim statusCode As Object = dtFullCurrentlystrikedoffapi.Rows(numRows - 1)("errormessage")

                        strSqlSetup = String.Empty
                        ' The application number, with quotes doubled, is used to look up
                        ' pinValue. If no row or a DBNull comes back, pinValue stays String.Empty
                        ' and is sent that way in the update payload.
                        strSqlSetup = "" & strpincheck2.Trim().Replace("'", "''") & ""
                        gRandomSuffix = CStr(Rnd())
                        strSqlSetup = strSqlSetup & "" & gRandomSuffix
                        Logger.WriteLog(LogCategory.Information, "strsql :" & strSqlSetup)
                        strSqlSetup = CCMService.Common.CommonCryptoEngine.EncryptSql(strSqlSetup, "<SQL_PASSPHRASE>")
                        SQLSTRING = ExecuteQueryinPostgreSql(strSqlSetup, gSqlPassphrase)
                        If SQLSTRING IsNot Nothing Then
                            If SQLSTRING.Rows.Count > 0 Then
                                If Not IsDBNull(SQLSTRING.Rows(0)("")) Then
                                    pinValue = Trim(CStr(SQLSTRING.Rows(0)("")))
                                End If
                            End If
                        End If

                        ' statusCode is tested against groups of literal codes in order, and the
                        ' first group that matches sets statusDescription; the second group yields
                        ' "Create Account". A code that matches no group falls to the final
                        ' default. Because statusCode is an Object, each = is a late-bound
                        ' comparison, done as a text comparison under Option Compare Text.
                        If statusCode = "" Or statusCode = "" Or statusCode = "" Or statusCode = "" Or
                           statusCode = "" Or statusCode = "" Or statusCode = "" Or statusCode = "" Or
                           statusCode = "" Or statusCode = "" Or statusCode = "" Or statusCode = "" Or
                           statusCode = "" Or statusCode = "" Then
                            statusDescription = ""
                        ElseIf statusCode = "" Or statusCode = "" Or statusCode = "" Or statusCode = "" Or
                               statusCode = "" Or statusCode = "" Or statusCode = "" Or statusCode = "" Or
                               statusCode = "" Or statusCode = "" Or statusCode = "" Or statusCode = "" Or
                               statusCode = "" Then
                            statusDescription = "Create Account"
                        ElseIf statusCode = "" Or statusCode = "" Or statusCode = "" Or statusCode = "" Or
                               statusCode = "" Or statusCode = "" Or statusCode = "" Or statusCode = "" Or
                               statusCode = "" Or statusCode = "" Or statusCode = "" Then
                            statusDescription = ""
                        ElseIf statusCode = "" Or statusCode = "" Or statusCode = "" Or statusCode = "" Or
                               statusCode = "" Or statusCode = "" Or statusCode = "" Or statusCode = "" Or
                               statusCode = "" Or statusCode = "" Or statusCode = "" Then
                            statusDescription = ""
                        ElseIf statusCode = "" Or statusCode = "" Or statusCode = "" Or statusCode = "" Or
                               statusCode = "" Or statusCode = "" Or statusCode = "" Or statusCode = "" Or
                               statusCode = "" Or statusCode = "" Or statusCode = "" Then
                            statusDescription = ""
                        Else
                            statusDescription = ""
                        End If

                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
                        Dim client_update As New WebClient
                        Dim updateJson As String = String.Empty
                        Dim updatePayload As String = String.Empty
                        Dim updateResponseDecrypted As String = String.Empty
                        Dim updateResponse As String = String.Empty
                        Logger.WriteLog(LogCategory.Information, "" & "********")
                        client_update.Headers("") = "application/json"
                        client_update.Headers("") = "application/json"
                        client_update.Headers("") = accessToken
                        client_update.Headers("") = apiHeaderValue

                        ' The update payload joins applicationnumber, pinValue, globcompanycode
                        ' (twice) and statusDescription by concatenation. It is encrypted with the
                        ' same key and sent with the same headers as the status call.
                        updateJson = "" & applicationnumber & ""
                        updateJson = updateJson & "" & pinValue & "" & globcompanycode & ""
                        updateJson = updateJson & "" & globcompanycode & "" & statusDescription & ""
                        updateJson += ""
                        Logger.WriteLog(LogCategory.Information, "" & "********")
                        Logger.WriteLog(LogCategory.Information, "" & updateJson)
                        updatePayload = "" & EncryptAES(updateJson, encryptionKey) & ""
                        Logger.WriteLog(LogCategory.Information, "" & updatePayload)
                        client_update.Encoding = System.Text.Encoding.UTF8
                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13

                        If environmentFlag = "" Then
                            Logger.WriteLog(LogCategory.Information, "")
                            updateResponse = client_update.UploadString("", updatePayload)
                        Else
                            Logger.WriteLog(LogCategory.Information, "")
                            updateResponse = client_update.UploadString("", updatePayload)
                        End If
                        client_update.Dispose()
                        Logger.WriteLog(LogCategory.Information, "" & updateResponse)

                        ' A reply that cannot be decrypted is only logged, and processing
                        ' continues to the Oracle write.
                        Try
                            updateResponseDecrypted = DecryptAES(updateResponse.Replace("", ""), encryptionKey)
                        Catch ex As Exception
                            Logger.WriteLog(LogCategory.Information, "" & ex.Message & ex.StackTrace)
                        End Try
                        Logger.WriteLog(LogCategory.Information, "" & updateResponseDecrypted)
                    End If

                    ' Writes every row collected so far to Oracle in one transaction. The table
                    ' keeps growing across lines, so each pass binds rows from earlier lines again
                    ' along with the current one.
                    Dim cmd As OracleCommand = Nothing
                    Dim tr As OracleTransaction = Nothing
                    Try
                        Logger.WriteLog(LogCategory.Information, "" & dtFullCurrentlystrikedoffapi.Columns.Contains("errormessage"))
                        If dtFullCurrentlystrikedoffapi.Columns.Contains("errormessage") Then

                            cmd = p_oracleconnection.CreateCommand()
                            tr = p_oracleconnection.BeginTransaction()

                            Dim sql As String = String.Empty

                            Dim listErrorMessages As New List(Of String)
                            Dim listAppNumbers As New List(Of String)
                            Dim listStatuses As New List(Of String)

                            ' The names are the SQL placeholders; the values bound to them are the
                            ' errormessage column for p_applicationnumber, the application numbers
                            ' for p_statuscode, and the Accountstatus values for p_erremessge.
                            ' With BindByName set, the SQL must use exactly these names.
                            Dim params11 As OracleParameter = cmd.Parameters.Add("p_applicationnumber", OracleDbType.Char, ParameterDirection.Input)
                            Dim params22 As OracleParameter = cmd.Parameters.Add("p_statuscode", OracleDbType.Char, ParameterDirection.Input)
                            Dim params33 As OracleParameter = cmd.Parameters.Add("p_erremessge", OracleDbType.Char, ParameterDirection.Input)

                            For rowIndex As Integer = 0 To dtFullCurrentlystrikedoffapi.Rows.Count - 1
                                ' A property missing from a reply is stored in the row as DBNull.
                                ' CStr on it throws InvalidCastException, which the catch below
                                ' logs before rolling back.
                                listErrorMessages.Add(CStr(dtFullCurrentlystrikedoffapi.Rows(rowIndex)("errormessage")))
                                listAppNumbers.Add(CStr(dtFullCurrentlystrikedoffapi.Rows(rowIndex)("applicationnumber")))
                                listStatuses.Add(CStr(dtFullCurrentlystrikedoffapi.Rows(rowIndex)("Accountstatus")))

                                Logger.WriteLog(LogCategory.Information, "" & dtFullCurrentlystrikedoffapi.Rows(rowIndex)("errormessage"))
                                Logger.WriteLog(LogCategory.Information, "" & dtFullCurrentlystrikedoffapi.Rows(rowIndex)("applicationnumber"))
                                Logger.WriteLog(LogCategory.Information, "" & dtFullCurrentlystrikedoffapi.Rows(rowIndex)("Accountstatus"))
                            Next

                            If listErrorMessages.Count > 0 Then
                                cmd.CommandType = CommandType.Text
                                ' CommandText is set here while sql is still String.Empty; it is
                                ' replaced before any statement runs.
                                cmd.CommandText = sql
                                cmd.Transaction = tr
                                cmd.BindByName = True
                                ' ArrayBindCount makes each ExecuteNonQuery run the statement once
                                ' per array element. With n collected rows, each of the three
                                ' statements therefore runs n times.
                                cmd.ArrayBindCount = listErrorMessages.Count
                                params11.Value = listErrorMessages.ToArray
                                params22.Value = listAppNumbers.ToArray
                                params33.Value = listStatuses.ToArray

                                If params11.Value.ToString <> "" Then

                                    sql = String.Empty
                                    sql += ""
                                    sql += ""
                                    sql += ""
                                    sql += ""
                                    sql += ""

                                    Logger.WriteLog(LogCategory.Information, "" & sql)

                                    cmd.CommandText = sql
                                    ' Clear removes the three parameter objects from the
                                    ' collection, and they are added back, so each statement
                                    ' reuses the same objects with their bound arrays and no
                                    ' duplicate names build up.
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.Add(params11)
                                    cmd.Parameters.Add(params22)
                                    cmd.Parameters.Add(params33)

                                    cmd.ExecuteNonQuery()

                                    sql = String.Empty
                                    sql += ""
                                    sql += ""
                                    sql += ""
                                    sql += ""

                                    Logger.WriteLog(LogCategory.Information, "" & sql)

                                    cmd.CommandText = sql
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.Add(params11)
                                    cmd.Parameters.Add(params22)
                                    cmd.Parameters.Add(params33)

                                    cmd.ExecuteNonQuery()

                                    sql = String.Empty
                                    sql += ""
                                    sql += ""
                                    sql += ""
                                    sql += ""

                                    Logger.WriteLog(LogCategory.Information, "" & sql)

                                    cmd.CommandText = sql
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.Add(params11)
                                    cmd.Parameters.Add(params22)
                                    cmd.Parameters.Add(params33)

                                    cmd.ExecuteNonQuery()

                                End If

                                ' After Commit, the transaction is disposed and set to Nothing so
                                ' that the Finally block does not dispose it again. If anything
                                ' throws first, the catch rolls back and the error is not
                                ' rethrown, so the loop carries on to the submit call.
                                tr.Commit()
                                tr.Dispose()
                                tr = Nothing

                            End If
                        End If
                    Catch ex As Exception
                        Logger.WriteLog(LogCategory.Information, "" & ex.Message & ex.StackTrace)
                        If tr IsNot Nothing Then tr.Rollback()
                    Finally
                        If tr IsNot Nothing Then tr.Dispose()
                        If cmd IsNot Nothing Then cmd.Dispose()
                    End Try

                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
                    client_submit = New WebClient
                    submitJson = String.Empty
                    submitPayload = String.Empty
                    submitResponseDecrypted = String.Empty
                    submitResponse = String.Empty
                    Logger.WriteLog(LogCategory.Information, "" & "********")
                    client_submit.Headers("") = "application/json"
                    client_submit.Headers("") = "application/json"
                    client_submit.Headers("") = accessToken
                    client_submit.Headers("") = apiHeaderValue

                    ' The submit payload is the current line itself, with CR+LF and tabs removed.
                    ' strjsonresponse is cleared once it has been copied into submitJson.
                    strjsonresponse = strjsonresponse.Replace(vbCrLf, "")
                    strjsonresponse = strjsonresponse.Replace(vbTab, "")
                    submitJson = If(strjsonresponse, "")
                    strjsonresponse = String.Empty

                    Logger.WriteLog(LogCategory.Information, "" & submitJson)
                    submitPayload = "" & EncryptAES(submitJson, encryptionKey) & ""
                    Logger.WriteLog(LogCategory.Information, "" & submitPayload)
                    client_submit.Encoding = System.Text.Encoding.UTF8
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13

                    If environmentFlag = "" Then
                        Logger.WriteLog(LogCategory.Information, "")
                        submitResponse = client_submit.UploadString("", submitPayload)
                    Else
                        Logger.WriteLog(LogCategory.Information, "")
                        submitResponse = client_submit.UploadString("", submitPayload)
                    End If
                    client_submit.Dispose()
                    Logger.WriteLog(LogCategory.Information, "" & "********")
                    Logger.WriteLog(LogCategory.Information, "" & submitResponse)

                    Try
                        ' A decrypt failure is only logged. submitResponseDecrypted then stays
                        ' String.Empty and goes on to the parsing below.
                        submitResponseDecrypted = DecryptAES(submitResponse.Replace("", ""), encryptionKey)
                    Catch ex As Exception
                        Logger.WriteLog(LogCategory.Information, "" & ex.Message & ex.StackTrace)
                    End Try
                    Logger.WriteLog(LogCategory.Information, "" & submitResponseDecrypted)

                    Try
                        ' A reply containing the marker text is read as success, and two of its
                        ' data fields are appended as a new row. Any other reply is treated as an
                        ' error, and its errormessage is looked up to find a reference value.
                        If submitResponseDecrypted.Contains("") Then
                            Dim submitRoot As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(submitResponseDecrypted)
                            Dim submitData As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(submitRoot("").ToString())("")
                            dtFullCurrentlystrikedoffapi.Rows.Add(submitData(""), submitData(""), "", "")
                        Else
                            Dim responseRoot As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(submitResponseDecrypted)
                            Dim responseData As JsonNode = JsonSerializer.Deserialize(Of JsonNode)(responseRoot("").ToString())("")
                            ' The errormessage text, with quotes doubled, is the key for the
                            ' reference lookup. When a row is found, resultReference takes its
                            ' value and keeps it into the final return, that value goes into the
                            ' new row's Accountstatus column, and a follow-up statement records
                            ' the result against the application number. A failure of that
                            ' statement is only logged at Debug level.
                            strSqlSetup = "" & responseData("errormessage").ToString().Trim().Replace("'", "''") & ""
                            gRandomSuffix = CStr(Rnd())
                            strSqlSetup = strSqlSetup & "" & gRandomSuffix
                            Logger.WriteLog(LogCategory.Information, "strsql :" & strSqlSetup)
                            strSqlSetup = CCMService.Common.CommonCryptoEngine.EncryptSql(strSqlSetup, "<SQL_PASSPHRASE>")
                            Dim dtReference As DataTable = ExecuteQueryinPostgreSql(strSqlSetup, gSqlPassphrase)
                            Logger.WriteLog(LogCategory.Information, "" & strSqlSetup)
                            ' dtReference.Rows.Count is logged before the Nothing check, so a
                            ' Nothing result throws here and lands in the catch below.
                            Logger.WriteLog(LogCategory.Information, "" & dtReference.Rows.Count)

                            If dtReference IsNot Nothing AndAlso dtReference.Rows.Count > 0 Then
                                If dtReference.Rows.Count > 0 Then
                                    resultReference = CStr(dtReference.Rows(0)(""))
                                End If
                                dtFullCurrentlystrikedoffapi.Rows.Add(responseData("applicationnumber"), responseData("errormessage"), resultReference, "")

                                Dim updateSql As String = ""
                                updateSql = updateSql & "" & responseData("errormessage").ToString().Trim().Replace("'", "''") & ""
                                updateSql += ""
                                updateSql = updateSql & "" & responseData("applicationnumber").ToString().Trim().Replace("'", "''") & ""

                                Try
                                    Logger.WriteLog(LogCategory.Debug, "" & updateSql)
                                    Dim updateResult As String = ExecuteNonQueryinPostgreSql(updateSql, gSqlPassphrase)
                                Catch ex As Exception
                                    Logger.WriteLog(LogCategory.Debug, "" & updateSql & "" & ex.Message & "" & ex.StackTrace)
                                End Try
                            Else
                                ' Without a reference row, the reply's own lcStatusCodeMatcher
                                ' value is kept. That column is the one the final batch filters
                                ' on.
                                dtFullCurrentlystrikedoffapi.Rows.Add(responseData("applicationnumber"), responseData("errormessage"), "", responseData("lcStatusCodeMatcher"))
                            End If
                        End If
                    Catch ex As Exception
                        Logger.WriteLog(LogCategory.Information, "" & ex.Message & ex.StackTrace)
                        ' Any failure in submit handling still records a row with
                        ' applicationnumber and the exception message, so the line appears in the
                        ' later Oracle writes.
                        dtFullCurrentlystrikedoffapi.Rows.Add(applicationnumber, ex.Message, "", "")
                        dtFullCurrentlyexcise = Nothing
                    End Try

                Next

                Dim resultStatus As String = String.Empty
                Dim resultCode As String = String.Empty

                ' Rows selected by their lcStatusCodeMatcher value are written in one more
                ' array-bound batch. The last selected row supplies lastApplicationNumber,
                ' resultStatus and resultCode for the document upload and the return value. This
                ' block has no catch of its own, so a database error ends the method through the
                ' outer catch.
                If dtFullCurrentlystrikedoffapi.Columns.Contains("errormessage") Then

                    Dim cmdFinal As OracleCommand = p_oracleconnection.CreateCommand()
                    Dim trFinal As OracleTransaction = p_oracleconnection.BeginTransaction()

                    Dim sqlFinal As String = String.Empty

                    Dim listCodes As New List(Of String)
                    Dim listApps As New List(Of String)
                    Dim listFlags As New List(Of String)
                    Dim lastApplicationNumber As String = String.Empty

                    ' As in the per-line batch, the values do not match the names.
                    ' p_applicationnumber gets the errormessage values, p_statuscode the
                    ' application numbers, and the third parameter the lcStatusCodeMatcher values.
                    Dim param1 As OracleParameter = cmdFinal.Parameters.Add("p_applicationnumber", OracleDbType.Char, ParameterDirection.Input)
                    Dim param2 As OracleParameter = cmdFinal.Parameters.Add("p_statuscode", OracleDbType.Char, ParameterDirection.Input)
                    Dim param3 As OracleParameter = cmdFinal.Parameters.Add("", OracleDbType.Char, ParameterDirection.Input)

                    For statusRowIndex As Integer = 0 To dtFullCurrentlystrikedoffapi.Rows.Count - 1
                        If dtFullCurrentlystrikedoffapi.Rows(statusRowIndex)("lcStatusCodeMatcher") <> "" Then
                            listCodes.Add(CStr(dtFullCurrentlystrikedoffapi.Rows(statusRowIndex)("errormessage")))
                            listApps.Add(CStr(dtFullCurrentlystrikedoffapi.Rows(statusRowIndex)("applicationnumber")))
                            listFlags.Add(CStr(dtFullCurrentlystrikedoffapi.Rows(statusRowIndex)("lcStatusCodeMatcher")))

                            ' Each later matching row overwrites these three values, so only the
                            ' last match is kept. If no row matches, they stay String.Empty, and
                            ' neither the batch nor the document upload runs.
                            lastApplicationNumber = CStr(dtFullCurrentlystrikedoffapi.Rows(statusRowIndex)("applicationnumber"))
                            resultStatus = CStr(dtFullCurrentlystrikedoffapi.Rows(statusRowIndex)("errormessage"))
                            resultCode = CStr(dtFullCurrentlystrikedoffapi.Rows(statusRowIndex)("lcStatusCodeMatcher"))

                            Logger.WriteLog(LogCategory.Information, "" & dtFullCurrentlystrikedoffapi.Rows(statusRowIndex)("errormessage"))
                            Logger.WriteLog(LogCategory.Information, "" & dtFullCurrentlystrikedoffapi.Rows(statusRowIndex)("applicationnumber"))
                            Logger.WriteLog(LogCategory.Information, "" & lastApplicationNumber)
                            Logger.WriteLog(LogCategory.Information, "" & dtFullCurrentlystrikedoffapi.Rows(statusRowIndex)("lcStatusCodeMatcher"))
                        End If
                    Next

                    If listApps.Count > 0 Then
                        cmdFinal.CommandType = CommandType.Text
                        cmdFinal.CommandText = sqlFinal
                        cmdFinal.Transaction = trFinal
                        cmdFinal.BindByName = True
                        cmdFinal.ArrayBindCount = listCodes.Count
                        param1.Value = listCodes.ToArray
                        param2.Value = listApps.ToArray
                        param3.Value = listFlags.ToArray

                        sqlFinal = String.Empty
                        sqlFinal += ""
                        sqlFinal += ""
                        sqlFinal += ""
                        sqlFinal += ""
                        sqlFinal += ""

                        Logger.WriteLog(LogCategory.Information, "" & sqlFinal)

                        cmdFinal.CommandText = sqlFinal
                        cmdFinal.Parameters.Clear()
                        cmdFinal.Parameters.Add(param1)
                        cmdFinal.Parameters.Add(param2)
                        cmdFinal.Parameters.Add(param3)

                        cmdFinal.ExecuteNonQuery()

                        sqlFinal = String.Empty
                        sqlFinal += ""
                        sqlFinal += ""
                        sqlFinal += ""

                        Logger.WriteLog(LogCategory.Information, "" & sqlFinal)

                        cmdFinal.CommandText = sqlFinal
                        cmdFinal.Parameters.Clear()
                        cmdFinal.Parameters.Add(param1)
                        cmdFinal.Parameters.Add(param2)
                        cmdFinal.Parameters.Add(param3)

                        cmdFinal.ExecuteNonQuery()

                        sqlFinal = String.Empty
                        sqlFinal += ""
                        sqlFinal += ""
                        sqlFinal += ""
                        sqlFinal += ""

                        Logger.WriteLog(LogCategory.Information, "" & sqlFinal)

                        cmdFinal.CommandText = sqlFinal
                        cmdFinal.Parameters.Clear()
                        cmdFinal.Parameters.Add(param1)
                        cmdFinal.Parameters.Add(param2)
                        cmdFinal.Parameters.Add(param3)

                        cmdFinal.ExecuteNonQuery()

                        ' The transaction is committed only after all three array-bound statements
                        ' have run. It is then disposed and set to Nothing before the document
                        ' upload starts.
                        trFinal.Commit()
                        trFinal.Dispose()
                        trFinal = Nothing

                        ' The document upload is tried up to three times. Success sets uploadDone
                        ' and ends the loop, and each caught exception increments retryCount, so
                        ' three failures (retryCount 1, 2, 3) also stop it. A retry starts again
                        ' from the first document, so files that went out before the failure are
                        ' written and sent again.
                        Dim retryCount As Integer = 0
                        Dim uploadDone As Boolean = False
                        Do
                            Try
                                Logger.WriteLog(LogCategory.Information, "" & lastApplicationNumber)
                                strsql = String.Empty
                                strsql += ""
                                strsql += ""
                                strsql += ""
                                strsql += ""
                                strsql += ""
                                strsql += ""
                                strsql += ""
                                strsql += ""
                                ' The document query is filtered by lastApplicationNumber with
                                ' quotes doubled. Each returned row supplies a document name, a
                                ' file name and the file bytes.
                                strsql = strsql & "" & lastApplicationNumber.Replace("'", "''") & ""
                                gRandomSuffix = CStr(Rnd())
                                strsql = strsql & "" & gRandomSuffix
                                Logger.WriteLog(LogCategory.Information, "strsql :" & strsql)
                                strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<SQL_PASSPHRASE>")

                                Dim documentName, documentFileName As String
                                Dim dtDocuments As DataTable = ExecuteQueryinPostgreSql(strsql, gSqlPassphrase)
                                Logger.WriteLog(LogCategory.Information, "" & dtDocuments.Rows.Count)

                                For docIndex As Integer = 0 To dtDocuments.Rows.Count - 1
                                    currentDate = DateTime.Today
                                    ' remoteFolder first holds today's date formatted as text.
                                    ' Once the archive server is connected, it is parsed back with
                                    ' CDate and reformatted, so the first format must be one CDate
                                    ' can read under the current culture.
                                    Dim remoteFolder As String = currentDate.ToString("")
                                    documentName = dtDocuments.Rows(docIndex)("").ToString().Trim()
                                    documentFileName = dtDocuments.Rows(docIndex)("").ToString().Trim()

                                    localFilePath = ConfigurationManager.AppSettings("KraFileDirectory") & "\" & documentFileName
                                    weburl = remoteBaseUrl & "" & documentFileName

                                    Logger.WriteLog(LogCategory.Information, "" & localFilePath)
                                    Logger.WriteLog(LogCategory.Information, "" & documentName)
                                    Logger.WriteLog(LogCategory.Information, "" & documentFileName)

                                    ' The bytes are cast straight from the row, so a DBNull value
                                    ' makes CType throw InvalidCastException and counts as a
                                    ' failed attempt. FileMode.Create overwrites any file of the
                                    ' same name in KraFileDirectory.
                                    Dim fileBytes As Byte() = CType(dtDocuments.Rows(docIndex)(""), Byte())
                                    Dim fsOutput As New FileStream(localFilePath, FileMode.Create, FileAccess.ReadWrite)
                                    fsOutput.Write(fileBytes, 0, fileBytes.Length)
                                    fsOutput.Close()
                                    fsOutput = Nothing

                                    ' The host is serverUrl without its first seven characters,
                                    ' and the port comes from serverPort. A blank serverPort,
                                    ' which is allowed when building remoteBaseUrl, makes
                                    ' Convert.ToInt32 throw FormatException here and counts as a
                                    ' failed attempt. The file is uploaded to the server's default
                                    ' directory under its bare file name.
                                    Dim sftpSource As New SftpClient(serverUrl.Substring(7), Convert.ToInt32(serverPort), serverUsername.Trim(), serverPassword.Trim())
                                    Dim sftpArchive As SftpClient
                                    Try
                                        sftpSource.Connect()
                                    ' If Connect returns without a connection, the upload to this
                                    ' server is skipped without an error, and processing moves on
                                    ' to the archive server.
                                    If sftpSource.IsConnected Then
                                        Using uploadStream As Stream = File.OpenRead(localFilePath)
                                            sftpSource.UploadFile(uploadStream, Path.GetFileName(localFilePath))
                                        End Using
                                    End If
                                    Finally
                                        sftpSource.Dispose()
                                    End Try

                                    Logger.WriteLog(LogCategory.Information, "" & localFilePath)
                                    Logger.WriteLog(LogCategory.Information, "" & weburl)
                                    Logger.WriteLog(LogCategory.Information, "" & p_accessip)
                                    Logger.WriteLog(LogCategory.Information, "" & p_accessportnumber)
                                    Logger.WriteLog(LogCategory.Information, "" & p_accessusername)
                                    Logger.WriteLog(LogCategory.Information, "" & "********")
                                    Logger.WriteLog(LogCategory.Information, "" & "********")

                                    ' The archive server uses the p_access values from the setup
                                    ' row, and its port text must also be numeric for
                                    ' Convert.ToInt32.
                                    sftpArchive = New SftpClient(p_accessip, Convert.ToInt32(p_accessportnumber), p_accessusername.Trim(), p_accesspassword.Trim())
                                    Try
                                        sftpArchive.Connect()
                                    Logger.WriteLog(LogCategory.Information, "" & sftpArchive.IsConnected)

                                    If sftpArchive.IsConnected Then
                                        currentDate = CDate(remoteFolder.ToString())
                                        remoteFolder = currentDate.ToString("")
                                        ' Only the dated root folder is checked. When it is
                                        ' missing, the root and a fixed set of subfolders under it
                                        ' are created; when the root already exists, the
                                        ' subfolders are not checked.
                                        If Not sftpArchive.Exists(remoteFolder) Then
                                            sftpArchive.CreateDirectory(remoteFolder)
                                            sftpArchive.CreateDirectory(remoteFolder & "")
                                            sftpArchive.CreateDirectory(remoteFolder & "")
                                            sftpArchive.CreateDirectory(remoteFolder & "")
                                            sftpArchive.CreateDirectory(remoteFolder & "")
                                            sftpArchive.CreateDirectory(remoteFolder & "")
                                            sftpArchive.CreateDirectory(remoteFolder & "")
                                            sftpArchive.CreateDirectory(remoteFolder & "")
                                            sftpArchive.CreateDirectory(remoteFolder & "")
                                            sftpArchive.CreateDirectory(remoteFolder & "")
                                            sftpArchive.CreateDirectory(remoteFolder & "")
                                            sftpArchive.CreateDirectory(remoteFolder & "")
                                            sftpArchive.CreateDirectory(remoteFolder & "")
                                            sftpArchive.CreateDirectory(remoteFolder & "")
                                        End If
                                        ' The archive path is the dated folder, then a literal
                                        ' piece, then the local file's name.
                                        remoteFolder = remoteFolder & "" & Path.GetFileName(localFilePath)

                                        Dim updateResult As String
                                        Using archiveStream As Stream = File.OpenRead(localFilePath)
                                            sftpArchive.UploadFile(archiveStream, remoteFolder)
                                        End Using
                                        ' uploadDone is set as soon as one archive upload
                                        ' succeeds. A statement keyed by lastApplicationNumber
                                        ' then records the upload, and its result string is not
                                        ' examined.
                                        uploadDone = True

                                        sqlFinal = String.Empty
                                        sqlFinal += ""
                                        sqlFinal += ""
                                        sqlFinal = sqlFinal & "" & lastApplicationNumber & ""
                                        Logger.WriteLog(LogCategory.Information, "" & sqlFinal)
                                        updateResult = ExecuteNonQueryinPostgreSql(sqlFinal, gSqlPassphrase)
                                        Logger.WriteLog(LogCategory.Information, "")
                                    End If
                                    Finally
                                        sftpArchive.Dispose()
                                    End Try
                                    remoteFolder = ""
                                Next
                                ' uploadDone is also set when the document loop finishes normally.
                                ' This includes the cases where the query returned no rows or
                                ' neither server connected, so those cases end the loop without a
                                ' retry.
                                uploadDone = True
                            Catch ex As Exception
                                retryCount += 1
                                Logger.WriteLog(LogCategory.Information, "" & ex.Message)
                                Logger.WriteLog(LogCategory.Information, "" & retryCount)
                            End Try
                        Loop Until uploadDone OrElse retryCount >= 3
                    End If
                End If

                ' resultCode starts as String.Empty and is only assigned through CStr, so this
                ' failure branch applies only if it has become Nothing.
                If resultCode Is Nothing Then
                    Return Tuple.Create(False, resultStatus, resultCode)
                End If
                If resultStatus = "" Then
                    resultStatus = ""
                End If
                ' Success returns resultStatus joined to resultReference (the last reference found
                ' during submit handling), with resultCode as the third item. Both status values
                ' come from the last row selected for the final batch, or keep their initial
                ' values if no row was selected.
                Return Tuple.Create(True, resultStatus & "" & resultReference, resultCode)

            Catch ex As Exception
                ' Any exception not handled closer, from the login lookup onward, ends here as
                ' (False, message, String.Empty).
                Logger.WriteLog(LogCategory.Information, "" & ex.Message & ex.StackTrace)
                Return Tuple.Create(False, ex.Message, String.Empty)
            End Try
        Catch ex As Exception
            ' Has the same shape as the inner catch, and also covers the setup query and its field
            ' assignments that run before the inner Try begins.
            Logger.WriteLog(LogCategory.Information, "" & ex.Message & ex.StackTrace)
            Return Tuple.Create(False, ex.Message, String.Empty)
        End Try

    End Function


End Class
