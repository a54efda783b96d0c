' Downloads a statement response for one source file and forwards it onward, in a fixed order of
' steps. First it builds an Oracle connection string from app settings and loads a GLOBALSETTINGS
' row into class-level fields. Then it gets a token from TokenURL and, if GCINTERFACE holds a
' status for the file, calls the transfer close URL. Next it fetches the file from the download
' URL, writes and unzips it, and sends the extracted file through Ftptransfer. Last, it runs a
' stored procedure. Every outcome, success or failure, comes back as a plain string, so callers
' must inspect the text rather than catch exceptions.
Imports System.IO
Imports System.IO.Compression
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Text.RegularExpressions
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Entity
Imports Oracle.ManagedDataAccess.Client
Imports Renci.SshNet
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Security.Cryptography
Imports System.Configuration

Partial Public Class DataService
    Implements IDataService

#Region "DownloadResponseCDSL"
    Public Function Downloadcdslresponse(tcDPID As String, tcsourcefilename As String) As String Implements CCMService.IDataService.Downloadcdslresponse
        ' Created before the Try so that the Catch and Finally blocks can always call Close, even
        ' when the connection string is bad or Open throws.
        Dim gcconn As New OracleConnection()

        Try
            LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, "E2E Start Downloadcdslresponse")
            ' Sets a class-level field that this method does not read again.
            CDSL_UPLOAD_PATH = "UPLOAD_DIRPATH"
            Dim TokenStr As String = String.Empty
            Dim ResponseErrorMesg As String = ""
            Dim result1 As String = String.Empty
            Dim strdoctype As String = "STM"

            LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, "E2E Start..")

            Dim recordcount As Integer = 0
            Dim Todate As String = ""

            Dim G_OPSTR As String = System.Configuration.ConfigurationManager.AppSettings("GCOPSTR")
            Dim CDSL_KEY As String = System.Configuration.ConfigurationManager.AppSettings("GCKEY")
            Dim CDSL_ENCIV As String = System.Configuration.ConfigurationManager.AppSettings("GCENCIV")

            ' The data source and password come from config values passed through Decrypt, while
            ' the user id is used as stored. All three are also kept in class-level fields that
            ' later calls in this method reuse.
            GC_DATASOURCE = Decrypt(G_OPSTR)
            GC_PASSWORD = Decrypt(CDSL_KEY)
            GC_USERID = CDSL_ENCIV
            GC_ConnectionString = "DATA SOURCE=" & GC_DATASOURCE & "; PASSWORD=" & GC_PASSWORD & " ; USER ID=" & GC_USERID & ""

            gcconn = New OracleConnection(GC_ConnectionString)
            gcconn.Open()
            ' Registers the open connection in the class-level moCallConnections collection.
            moCallConnections.Add(gcconn)

            Dim query As String = ""
            Dim errormsg As String = ""
            Dim dt_gcdetails As New DataTable
            query = ""
            dt_gcdetails = New DataTable

            ' Selects the settings row keyed by depository, application, operation and status.
            ' Only row 0 is used if several rows match.
            query = "SELECT * FROM GLOBALSETTINGS  "
            query = query & " WHERE DEPOSITORYNAME='" & "CDSL" & "' AND APPLICATIONNAME='" & "EASI2E-STATEMENT" & "' "
            query = query & " AND OPERATIONNAME='" & "Statement" & "'" & " AND STATUS='" & "D" & "'"

            ' Appends a clause comparing :param1 with a fresh Rnd() value. The whole text is then
            ' passed through EncryptSql before GetDataTable_Auto runs it on the same connection
            ' string.
            RandomNum = CStr(Rnd())
            query = query + " AND :param1 = " + RandomNum

            Common.Logger.WriteLog(Common.LogCategory.DEBUGMESSAGE, "query=" & query)
            query = CCMService.Common.CommonCryptoEngine.EncryptSql(query, "key")

            dt_gcdetails = GetDataTable_Auto(query, GC_ConnectionString)

            ' When no row matches, none of the fields below are assigned, so they keep whatever
            ' values they already held. The token call that follows then runs with those values.
            If dt_gcdetails IsNot Nothing AndAlso dt_gcdetails.Rows.Count > 0 Then

                GC_OPSTR = dt_gcdetails.Rows(0)("OPSTR").ToString().Trim
                GC_KEY = dt_gcdetails.Rows(0)("KEY").ToString().Trim
                GC_USERNAME = dt_gcdetails.Rows(0)("USERNAME").ToString().Trim
                GC_ENCKEY = dt_gcdetails.Rows(0)("ENCKEY").ToString().Trim
                CDSL_PROXY_HOST = dt_gcdetails.Rows(0)("PROXYHOST").ToString().Trim
                CDSL_PROXY_PORT = dt_gcdetails.Rows(0)("PROXYPORT").ToString().Trim
                TokenURL = dt_gcdetails.Rows(0)("TOKENURL").ToString().Trim
                Uploadurl = dt_gcdetails.Rows(0)("PREUPLOADURL").ToString().Trim
                transfercloseurl = dt_gcdetails.Rows(0)("TRANSFERCLOSEURL").ToString().Trim
                Downloadurl = dt_gcdetails.Rows(0)("DOWNLOADURL").ToString().Trim
                CDSL_CLIENT_IP = dt_gcdetails.Rows(0)("FTPHOST").ToString().Trim
                CDSL_CLIENT_LOGIN = dt_gcdetails.Rows(0)("FTPUSERID").ToString().Trim
                CDSL_CLIENT_PWD = dt_gcdetails.Rows(0)("FTPPASSWORD").ToString().Trim
                CDSL_CLIENT_PORT = dt_gcdetails.Rows(0)("FTPPORT").ToString()
                ' Only the exact text "Y" gives True. A blank, "y" or any other value gives False.
                CDSL_PROXY_REQD = CBool(IIf(dt_gcdetails.Rows(0)("ISPROXY").ToString() = "Y", True, False))
                IsFTPRequired = CBool(IIf(dt_gcdetails.Rows(0)("ISFTPREQUIRED").ToString() = "Y", True, False))

            End If

            dt_gcdetails = Nothing
            ' The encrypted user name goes into the token request body as the encry value.
            Dim CDSL_USERNAME As String = EncryptString(GC_USERNAME, GC_ENCKEY)

            'for Token 
            Dim Tokenstr1 As String = "opstr=" & tcDPID & "&key=" & GC_KEY & "&encry=" & CDSL_USERNAME & ""
            ' The request text is "opstr=<DPID>&key=<KEY>&encry=<encrypted user>". Its
            ' SHA256Encode hash, encrypted with GC_ENCKEY, is passed to CallUrl as the URL
            ' parameter, while the plain text is passed as the body.
            Dim Tokenstr2 As String = SHA256Encode(Tokenstr1)
            Dim tokenencrypt As String = EncryptString(Tokenstr2, GC_ENCKEY)

            Dim urlparam As String = tokenencrypt

            ' Square brackets turn the single JSON reply into a one-element array before
            ' JsonStringToDataTable parses it, so row 0 holds the reply's fields.
            result1 = "[" & CallUrl(TokenURL, "", Tokenstr1, "Token", urlparam) & "]"

            Dim tokendt As New DataTable
            tokendt = JsonStringToDataTable(result1)
            Dim ErrorMessage As String = ""
            ' A reply without a responseData column is returned whole, prefixed with
            ' "ErrorMessage=". A responseData other than "TRUE" (case-insensitive) returns the
            ' reply's message instead.
            If tokendt.Columns.Contains("responseData") Then
                If UCase(tokendt.Rows(0)("responseData").ToString().Trim) = "TRUE" Then
                    TokenStr = tokendt.Rows(0)("token").ToString()
                    ' Newlines and both kinds of quote are stripped from the token, because it is
                    ' later joined with "|" into the URL parameter of every following call.
                    TokenStr = System.Text.RegularExpressions.Regex.Replace(TokenStr, Environment.NewLine, "", RegexOptions.None, TimeSpan.FromSeconds(1))
                    TokenStr = TokenStr.Replace("""", "").Replace("'", "")
                Else
                    ErrorMessage = tokendt.Rows(0)("message").ToString()
                    LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, "ErrorMessage=" & ErrorMessage)
                    Return "ErrorMessage=" & ErrorMessage
                End If
            Else
                Return "ErrorMessage=" & result1
            End If

            Dim sTransferstatus As String = String.Empty
            Dim gcexception As String = String.Empty
            Dim TransferResult As Boolean = False
            '5.2.3	Transfer Close URL
            query = "SELECT  STATUS FROM GCINTERFACE WHERE sourcefile='" & tcsourcefilename.Replace("'", "''") & "'"

            LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, "GCINTERFACE query=" & query)
            RandomNum = CStr(Rnd())
            query = query + " AND :param1 = " + RandomNum
            Common.Logger.WriteLog(Common.LogCategory.DEBUGMESSAGE, "query=" & query)
            query = CCMService.Common.CommonCryptoEngine.EncryptSql(query, "key")

            dt_gcdetails = GetDataTable_Auto(query, GC_ConnectionString)

            If dt_gcdetails IsNot Nothing AndAlso dt_gcdetails.Rows.Count > 0 Then
                sTransferstatus = dt_gcdetails.Rows(0)("STATUS").ToString().Trim
            End If
            ' An empty status means either that no GCINTERFACE row exists or that its STATUS is
            ' blank. In both cases the transfer close call is skipped and the download goes ahead.
            If sTransferstatus = String.Empty Then
                TransferResult = True

            Else
                ' The stored status itself is sent as the opstr value of the transfer close
                ' request.
                Dim transfertext1 As String = "opstr=" & sTransferstatus & ""
                Dim Tokenstr2ofTransferURL As String = SHA256Encode(transfertext1)
                Dim transferurlTokencloseencryt As String = EncryptString(Tokenstr2ofTransferURL, GC_ENCKEY)

                ' Each call after the token uses "token|encrypted hash" as its URL parameter.
                urlparam = TokenStr & "|" & transferurlTokencloseencryt
                Dim lctransfercloseurl As String = transfercloseurl
                Dim lcresponse As String = ""
                Dim result2 As String = "[" & CallUrl(lctransfercloseurl, "", transfertext1, "TransferStatus of TransferCloseURL", urlparam) & "]"
                Dim transfertext2 As New DataTable
                transfertext2 = JsonStringToDataTable(result2)
                ' Success is any casing of "true" in the status field. Anything else counts as
                ' failure.
                If UCase(transfertext2.Rows(0)("status").ToString().Trim()) = "TRUE" Then
                    TransferResult = True
                Else
                    TransferResult = False
                    If transfertext2.Columns.Contains("message") Then
                        gcexception = transfertext2.Rows(0)("message").ToString().Trim
                        LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, gcexception)
                    End If
                    ' On failure, the message is first written into the row's status, and then the
                    ' row is deleted. Either statement throwing returns "Error - 0" before the
                    ' failure text is returned.
                    Dim strsql_comstatus As String = "update gcinterface set status='" & gcexception.Replace("'", "''") & "' where  sourcefile='" & tcsourcefilename.Replace("'", "''") & "'"
                    Try
                        LogDebugMessage(Common.LogCategory.EXCEPTION, "EXP>> " + strsql_comstatus)
                        Dim result_comstatus As Integer = gcconnection.LD_ExecuteQuery_Async(strsql_comstatus, gcconn)
                    Catch ex As Exception
                        Return "Error - " & CStr(0)
                    End Try

                    strsql_comstatus = "delete from gcinterface where sourcefile='" & tcsourcefilename.Replace("'", "''") & "'"
                    Try
                        LogDebugMessage(Common.LogCategory.EXCEPTION, "EXP>> " + strsql_comstatus)
                        Dim result_comstatus As Integer = gcconnection.LD_ExecuteQuery_Async(strsql_comstatus, gcconn)
                    Catch ex As Exception
                        Return "Error - " & CStr(0)
                    End Try

                    Return "Fails at transfer close URL.  " & gcexception

                End If
            End If

            ' TransferResult is True here in every case, because the failed close path has already
            ' returned.
            If TransferResult Then

                '5.2.1	Pre Download URL 

                Dim text2 As String = "opstr=" & strdoctype & "&key=" & tcsourcefilename.Replace(".zip", "") & "&encry=" & ""
                Dim Tokenstr2ofDownloadURL As String = SHA256Encode(text2)
                Dim predownloadencrypt As String = EncryptString(Tokenstr2ofDownloadURL, GC_ENCKEY)

                urlparam = TokenStr & "|" & predownloadencrypt
                Dim lcdownloadurl As String = Downloadurl
                Dim result3 As String = "[" & CallUrl(lcdownloadurl, "", text2, "TransferStatus of TransferCloseURL", urlparam) & "]"
                Dim downloadtext As New DataTable
                downloadtext = JsonStringToDataTable(result3)

                ' Only the exact lowercase "true" counts as success here, unlike the UCase check
                ' on the transfer close reply. Any other value returns the reply's message.
                If downloadtext.Rows(0)("status").ToString().Trim() = "true" Then
                    Dim strFileContent As String = downloadtext.Rows(0)("fileContent").ToString()
                    ' The file arrives as base64 text in fileContent. Invalid base64 throws, and
                    ' the outer Catch returns that exception's message.
                    Dim arrayFileContent() As Byte = System.Convert.FromBase64String(strFileContent)
                    Dim strFileName As String = downloadtext.Rows(0)("fileName").ToString()
                    Dim strLocalPath As String = System.Configuration.ConfigurationManager.AppSettings("DOWNLOAD_DIRPATH") & "\Response"
                    If (Not System.IO.Directory.Exists(strLocalPath)) Then
                        Dim localPathdi As System.IO.DirectoryInfo = System.IO.Directory.CreateDirectory(strLocalPath)
                    End If
                    Dim strFile As String = strLocalPath & "\" & strFileName
                    Dim strExtractToDirPath As String = strLocalPath & "\" & strFileName.Replace(".zip", "")
                    ' The names come from the server, so both the zip path and the extraction
                    ' folder are resolved and must fall inside the Response folder. For example,
                    ' with C:\out\Response, a fileName of "..\x.zip" resolves to C:\out\x.zip.
                    ' That path does not start with "C:\out\Response\", so the method returns
                    ' before anything is written.
                    Dim strLocalFullPath As String = System.IO.Path.GetFullPath(strLocalPath).TrimEnd(System.IO.Path.DirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
                    If Not System.IO.Path.GetFullPath(strFile).StartsWith(strLocalFullPath, StringComparison.OrdinalIgnoreCase) OrElse
                       Not System.IO.Path.GetFullPath(strExtractToDirPath).StartsWith(strLocalFullPath, StringComparison.OrdinalIgnoreCase) Then
                        LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, "Invalid file name in download response")
                        Return "Invalid file name in download response"
                    End If
                    ' Overwrites any earlier file of the same name.
                    File.WriteAllBytes(strFile, arrayFileContent)
                    If (Not System.IO.Directory.Exists(strExtractToDirPath)) Then
                        Dim localPathdi As System.IO.DirectoryInfo = System.IO.Directory.CreateDirectory(strExtractToDirPath)
                    End If

                    LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, "DOWNLOADED FILE- " + strFile)
                    LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, "EXTRACTED FOLDER- " + strExtractToDirPath)

                    Dim objArchive As New Archive()
                    ' The archive is extracted with Always overwrite into a folder that is not
                    ' emptied first. Files from earlier runs with the same name can therefore
                    ' still be there when the folder is listed below.
                    Dim IsExtractTodirsuccess As Boolean = objArchive.UnZipToDirectory(strFile, strExtractToDirPath, Archive.OverWrite.Always)
                    objArchive = Nothing

                    Dim filesextracted() As String = System.IO.Directory.GetFiles(strExtractToDirPath, "*.*")

                    'read and move xbrln file to FTP server
                    Dim responsefile1 As String = ""
                    Dim responsefilename1 As String = ""

                    ' After the loop, responsefile1 holds the name of the last file GetFiles
                    ' returned. If the folder is empty it stays empty, the combined path below is
                    ' just the folder plus "\", and File.Exists fails.
                    For Each objfilesextracted As String In filesextracted
                        responsefile1 = System.IO.Path.GetFileName(objfilesextracted)
                    Next

                    ' A file name containing "No Entry" marks the statement as empty. The row gets
                    ' status 1 and a write time and is then deleted, and no FTP transfer happens.
                    If responsefile1.Contains("No Entry") Then
                        Dim updatenoentry As String = "update gcinterface set status=1, Responsewritedatetime=SYSDATE where  sourcefile='" & tcsourcefilename.Replace("'", "''") & "'"
                        Try
                            LogDebugMessage(Common.LogCategory.EXCEPTION, "EXP>> " + updatenoentry)
                            Dim result_noentry As Integer = gcconnection.LD_ExecuteQuery_Async(updatenoentry, gcconn)
                        Catch ex As Exception
                            Return "Error - " & CStr(0)
                        End Try

                        updatenoentry = "delete from gcinterface where sourcefile='" & tcsourcefilename.Replace("'", "''") & "'"
                        Try
                            LogDebugMessage(Common.LogCategory.EXCEPTION, "EXP>> " + updatenoentry)
                            Dim result_noentry As Integer = gcconnection.LD_ExecuteQuery_Async(updatenoentry, gcconn)
                        Catch ex As Exception
                            Return "Error - " & CStr(0)
                        End Try
                        Return " No Entries in XBRL in download file"
                    End If

                    responsefilename1 = strExtractToDirPath & "\" & responsefile1

                    If Not File.Exists(responsefilename1) Then
                        LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, "Responsefile not exists in Extract path")
                        Return "Responsefile not exists in Extract path"
                    End If

                    ' Only the single chosen file is sent to the client server. The host, login,
                    ' password and port come from the settings row loaded at the start.
                    Dim cdslFTPTransfer1 As Boolean = Ftptransfer(CDSL_CLIENT_IP, CDSL_CLIENT_LOGIN, CDSL_CLIENT_PWD, CDSL_CLIENT_PORT, strExtractToDirPath, responsefile1)
                    If Not cdslFTPTransfer1 Then
                        LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, "File not uploaded to Client FTP Server.")
                        Return "File not uploaded to Client FTP Server."
                    Else

                        Dim datalist As New ArrayList()
                        Dim tabledata = New ArrayList()
                        Dim ds As New DataSet()
                        Dim spresultinst As String = ""
                        Dim spname As String = ""
                        Dim dtOraSp_dl As New DataTable

                        spname = "USP_GCSTATEMENTINSTNLG"

                        ' Each parameter is passed as a "name=value" string, and several are left
                        ' with empty values. The list goes to usp_textfileread_cdsl through the
                        ' same connection string.
                        With datalist
                            .Add("v_process_flag=0")
                            .Add("v_dpid=" & tcDPID)
                            .Add("v_status=")
                            .Add("v_gcstmtrequest_id=")
                            .Add("v_filename=" & responsefile1)
                            .Add("v_mesg=")
                        End With
                        LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, tcDPID & "\" & responsefile1)

                        tabledata.Add(spname)

                        Try
                            spresultinst = ExecuteProcedure_Async("usp_textfileread_cdsl", datalist, 1, GC_ConnectionString, True)
                            LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, "INSTRUCTION SP result>> " & spresultinst)

                            ' The call counts as a success when the first two characters are "OK"
                            ' in any case, so "ok: 5 rows" passes. Any other result is returned to
                            ' the caller unchanged.
                            If UCase(Mid(spresultinst, 1, 2)) <> "OK" Then
                                LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, spresultinst)
                                Return spresultinst
                            End If

                            Return " File uploaded to Client FTP Server"
                        Catch ex As Exception
                            Return ex.Message
                        End Try

                    End If

                Else
                    ' The failure text is read from the message column of the download reply.
                    gcexception = downloadtext.Rows(0)("message").ToString().Trim
                    LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, gcexception)
                    Return gcexception
                End If

            End If

            LogDebugMessage(Common.LogCategory.DEBUGMESSAGE, "E2E End Downloadcdslresponse")
            Return "OK"

        Catch ex As Exception
            gcconn.Close()
            LogDebugMessage(Common.LogCategory.EXCEPTION, "EXP>> DataService --> Downloadcdslresponse [- Exception - " & ex.Message & vbNewLine & ex.StackTrace)
            Return ex.Message
        Finally
            gcconn.Close()
        End Try

    End Function

#End Region

End Class
