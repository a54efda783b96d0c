' Supports the login form with four separate jobs: refreshing a local file when the server copy is
' newer, authenticating a user against the directory (with an extra rootuser table check on the
' SQLServer login type), checking credentials returned by a domain lookup by opening an Oracle
' connection, and mailing a pending import error log. Results needed elsewhere in the form are
' left in the fields pAppuser, domain_Mobile and _newversion. Each statement sent through
' GET_FREEDATATABLE or Procedure_Update follows one pattern: when EncryptMode is 1, a marker and a
' random suffix are appended, the text is logged, and it is encrypted before it runs. Option
' Compare Text makes every = and <> string comparison here case-insensitive, so "sqlserver"
' matches "SQLServer".
Option Compare Text

Imports System.Data.Common
Imports System.DirectoryServices
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client

Imports System.Net
Imports System.Net.Mail
Imports System.IO
Imports System.Text
Partial Public Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Application user returned by DataAccess.ValidateUserDomain in CheckFromMasterTable; it is
    ''' Nothing until that method runs.
    ''' </summary>
    Private pAppuser As String
    ''' <summary>
    ''' Mobile number read from the directory by IsAuthenticated. It is set only on the
    ''' non-SQLServer login path and only when the attribute has a value; otherwise it keeps its
    ''' previous value.
    ''' </summary>
    Private domain_Mobile As String
    ''' <summary>
    ''' Set to True by Autoupdatefile whenever a download is attempted; Autoupdatefile never sets it
    ''' back to False.
    ''' </summary>
    Private _newversion As Boolean
    ''' <summary>
    ''' Holds the random suffix most recently appended to a statement in encrypted mode; each new
    ''' statement overwrites it.
    ''' </summary>
    Private valseq As String

    ''' <summary>
    ''' Returns True when the file is current or has been downloaded. Returns False when the
    ''' download helper reports failure or any exception occurs. Example: a local file written at
    ''' 10:00 and a server time of 10:05 trigger an update; equal times do not.
    ''' </summary>
    Public Function Autoupdatefile(ByVal filename As String) As Boolean
        Try
            Dim SaveFormat, UpdateTime As String
            Dim NeedUpdate As Boolean
            SaveFormat = ""
            UpdateTime = ""


            ' The local target path is the startup folder joined with the runupdate resource and
            ' the file name. The same path is the download destination below.
            Dim file As String = Application.StartupPath & My.Resources.paramfile.runupdate & filename


            ' A missing local copy always needs downloading, with no server timestamp lookup.
            If Not IO.File.Exists(file) Then
                NeedUpdate = True
            Else
                Dim filetarget As New IO.FileInfo(file)
                ' LastWriteTime is turned into a string here in the current culture and parsed
                ' back by CDate below, so both sides of the comparison depend on the same culture
                ' settings.
                UpdateTime = filetarget.LastWriteTime

                ' On the development SQL Server, the timestamp comes from the server URI with the
                ' dev resource text removed. On every other connection, it comes from the package
                ' check helper.
                If CommonConn.TypeConn = CommonConn.Type_Connection.SQLServer And CommonConn.Servername = My.Resources.paramfile.servername_dev Then
                    SaveFormat = ServerInfo.UriClient.getURIdatetime(ServerInfo.ServerURI.ToUpper.Replace(My.Resources.paramfile.dev, "") & My.Resources.paramfile.runupdate & filename)
                Else
                    SaveFormat = CommonConn.CekPackageFormat(filename, Nothing, Nothing, Nothing, CommonConn.DownloadType, My.Resources.modulecheck.updatecode, True)
                End If

                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.General, filename & "=> Update Time System : " & SaveFormat & " | Update Time File : " & UpdateTime)

                ' CDate throws if SaveFormat is empty or not a date; the Catch then reports it and
                ' the function returns False without downloading. Only a strictly newer server
                ' time triggers an update.
                If CDate(SaveFormat) > CDate(UpdateTime) Then
                    NeedUpdate = True
                End If
            End If
            If NeedUpdate Then
                ' Set before the download, so it stays True even if the download then fails.
                _newversion = True

                If CommonConn.TypeConn = CommonConn.Type_Connection.SQLServer And CommonConn.Servername = My.Resources.paramfile.servername_dev Then



                    Using wcDownloader As New WebClient
                    ' DownloadFile overwrites any existing file at the destination path.
                    wcDownloader.DownloadFile(ServerInfo.ServerURI.ToUpper.Replace(My.Resources.paramfile.dev, "") & My.Resources.paramfile.runupdate & filename, Application.StartupPath & My.Resources.paramfile.runupdate & filename)
                    End Using



                Else
                    ' A False result leaves through Exit Function, so the return value is the
                    ' default False and no error is shown here.
                    If Not CommonConn.downloadfiledata(Application.StartupPath & My.Resources.paramfile.runupdate & filename, Nothing, Nothing, Nothing, CommonConn.DownloadType, My.Resources.modulecheck.updatecode, True) Then
                        Exit Function
                    End If

                End If
            End If
            ' Also reached when no update was needed.
            Autoupdatefile = True
        Catch ex As Exception
            CommonConn.showerrcatch(ex, Me)
            Autoupdatefile = False
        End Try
    End Function
    ''' <summary>
    ''' Melakukan otentikasi terhadap pengguna.
    ''' </summary>
    ''' <param name="UserName">Nama pengguna yang ingin dijadikan dasar pengecekan.</param>
    ''' <param name="Password">Kata sandi yang ingin dijadikan dasar pengecekan.</param>
    ''' <param name="Path">Nilai jalur yang diisikan dalam nilai jalur LDAP yang digunakan untuk sistem ini.</param>
    ''' <param name="Domain">Nilai domain yang diisikan dalam nilai jalur LDAP yang digunakan untuk sistem ini.</param>
    ''' <returns>True, jika pengguna terauntentikasi. False, jika tidak terautentikasi oleh sistem.</returns>
    Public Function IsAuthenticated(ByVal UserName As String, ByVal Password As String, ByVal Path As String,
                                    ByVal Domain As String) As Boolean
        ' Any exception, including the one raised when the bind fails on wrong credentials, is
        ' reported through showerrcatch. The function then returns the default False.
        Try
            ' An empty password is refused before any directory call is made.
            If String.IsNullOrEmpty(Password) Then
                Return False
            End If

            Dim RelativeName As String = String.Format("{0}\{1}", Domain, UserName)

            ' The bind is lazy: the credentials are first checked when FindOne runs, not when the
            ' entry is created.
            Using Entry As DirectoryEntry = New DirectoryEntry(Path, RelativeName, Password)

            Using Searcher As DirectorySearcher = New DirectorySearcher(Entry)
            ' The user name is escaped so that characters such as * or ( cannot change the meaning
            ' of the filter.
            Searcher.Filter = String.Format("(SAMAccountName={0})", EscapeLdapFilterValue(UserName)) 'root -> dalam bentuk kolom ldap
            Searcher.PropertiesToLoad.Add("displayname")

            Dim Result As SearchResult = Searcher.FindOne()

            ' A bind that succeeds but finds no account with that SAMAccountName still fails
            ' authentication.
            If Result Is Nothing Then
                Return False
            End If

            ' The SQLServer login type also requires a matching rootuser row; the other branch
            ' only collects directory attributes.
            If CommonConn.LoginType = "SQLServer" Then
                ' Single quotes in the user name are doubled. The password compared is the
                ' decrypted syspass resource, not the one the user typed.
                Dim MySQL As String = "select  sysuser							" +
                                            "from    rootuser								" +
                                            "where  sysuser = '" + Replace(UserName, "'", "''") + "' and syspass ='" & CommonConn.Decrypt(My.Resources.paramfile.syspass) & "'"
                If CDbl(CommonConn.EncryptMode) = 1 Then


                    valseq = Rnd()
                    MySQL = MySQL & "['jnull']" & valseq
                    ' The log line replaces the decrypted syspass with asterisks before writing.
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.General, "MySQL : " & Replace(MySQL, CommonConn.Decrypt(My.Resources.paramfile.syspass), "****"))
                    MySQL = CCMService.Common.CommonCryptoEngine.EncryptSql(MySQL, My.Resources.paramfile.paramdefault_p0)
                End If

                Dim dt As DataTable = CommonConn.GET_FREEDATATABLE(MySQL, CommonConn.EncryptMode)
                ' A Nothing table and a table with zero rows both mean the user is not registered,
                ' so authentication fails.
                If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                    Return False
                End If
            Else
                Dim fullname As String = ""

                If Result.Properties("displayname") IsNot Nothing AndAlso Result.Properties("displayname").Count > 0 Then
                    fullname = DirectCast(Result.Properties("displayname")(0), String).Trim
                End If

                ' Adding "mobile" and calling FindOne again runs a second search that returns both
                ' displayname and mobile.
                Searcher.PropertiesToLoad.Add("mobile")

                Result = Searcher.FindOne()

                If Result Is Nothing Then

                    Return False
                End If

                If Result.Properties("mobile") IsNot Nothing AndAlso Result.Properties("mobile").Count > 0 Then
                    ' Only the first value of the mobile attribute is kept, trimmed.
                    domain_Mobile = DirectCast(Result.Properties("mobile")(0), String).Trim
                End If
            End If
            ' Returning inside both Using blocks still disposes the searcher and the entry.
            Return True
            End Using
            End Using
        Catch ex As Exception
            CommonConn.showerrcatch(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Escapes the characters that are special in an LDAP filter value as a backslash plus two hex
    ''' digits; for example, "a*b(c)" becomes "a\2ab\28c\29". Each character is handled once, so the
    ''' backslashes added here are never escaped again. Nothing yields an empty string.
    ''' </summary>
    Private Shared Function EscapeLdapFilterValue(ByVal value As String) As String
        If value Is Nothing Then
            Return String.Empty
        End If
        Dim sb As New StringBuilder()
        For Each c As Char In value
            Select Case c
                Case "\"c
                    sb.Append("\5c")
                Case "*"c
                    sb.Append("\2a")
                Case "("c
                    sb.Append("\28")
                Case ")"c
                    sb.Append("\29")
                Case ChrW(0)
                    sb.Append("\00")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function

    Private Function CheckFromMasterTable() As Boolean
        Dim pServer As String = ""
        Dim pName As String = String.Empty

        ' IIf evaluates both arguments, so ServerList(0) and ServiceUri are both read whichever
        ' connection type is active. An empty ServerList throws here, outside the Try.
        pServer = IIf(CommonConn.TypeConn.Equals(CommonConn.Type_Connection.Oracle), CommonConn.ServerList(0), CtrlUCLoginType.ServiceUri)


        Dim pUsername As String = ""
        Dim pPwrd As String = ""
        ' Both values are encrypted before the lookup and decrypted afterwards with pName as the
        ' key, so the decryption depends on whatever pName holds after the validation call.
        pUsername = CryptingEngine.Encrypt(ctxtUser.Text)
        pPwrd = CryptingEngine.Encrypt(cTxtPassword.Text)

        pAppuser = DataAccess.ValidateUserDomain(pUsername, pPwrd, pServer, pName)

        pUsername = CryptingEngine.Decrypt(pUsername, pName)
        pPwrd = CryptingEngine.Decrypt(pPwrd, pName)


        ' The connection always uses the first server in ServerList, even when pServer came from
        ' the service URI.
        Dim pConnstr As String = "Data Source=" & CommonConn.ServerList(0) & ";User ID=" & pUsername & ";Password= " & pPwrd & ";"

        Try


            Dim querybuilder As New StringBuilder
            querybuilder.AppendLine("select 1 from dual")
            Using connection As New OracleConnection(pConnstr)
                ' A failed Open, for example from wrong decrypted credentials, goes to the Catch
                ' and returns False.
                connection.Open()

                ' A query runs only when pName equals "Varchar2", ignoring case. Otherwise a
                ' successful Open alone makes the function return True.
                If pName = "Varchar2" Then
                    Using command As DbCommand = connection.CreateCommand()
                        command.CommandText = Convert.ToString(querybuilder)

                        Dim firstNameParameter As DbParameter = command.CreateParameter()
                        firstNameParameter.ParameterName = ":firstname"
                        firstNameParameter.Value = "Jordan"
                        firstNameParameter.DbType = System.Data.DbType.AnsiStringFixedLength
                        Dim recordCount As Integer = command.Parameters.Add(firstNameParameter)
                        ' ExecuteScalar returns the 1 selected from dual, so ToString gives "1"
                        ' and the comparison succeeds when the query runs normally.
                        Dim result As String = command.ExecuteScalar.ToString()

                        Return String.Equals(result, "1", StringComparison.OrdinalIgnoreCase)
                    End Using

                End If
            End Using
        Catch ex As Exception
            ' The exception message replaces pName, which is a local, so it is not visible outside
            ' this method.
            pName = ex.Message
            Return False

        End Try
        Return True
    End Function
    ''' <summary>
    ''' Mails the pending import error log, then marks it as sent through SPR_UPD_INDSTPMSSND and
    ''' UpdateIsEmailed. Each stage runs only when the previous one returned rows or passed its
    ''' checks, and any exception is reported through showerrcatch.
    ''' </summary>
    Public Sub SendErrorEmail()
        Try
            Dim pSqlStr As String = ""
            ' Both names carry today's date in dd-MMM-yyyy form, so they match only files named on
            ' the same day.
            Dim pIssMailTitle = "ZENSATRO-PMS4025-MAIL-SENDER-[PROC START] " & Now.ToString("dd-MMM-yyyy") & ".txt"
            Dim pIssMailTitleLog = "ZENSATRO-PMS4025-MAIL-SENDER-[PROC START] " & Now.ToString("dd-MMM-yyyy") & " LOG.txt"

            Dim pIssInqDtlDT As New DataTable

            pSqlStr = "EXEC ZENSATRO.dbo.SPR_GET_INDSTPMSSND" + vbCrLf

            If CDbl(CommonConn.EncryptMode) = 1 Then
                valseq = Rnd()
                pSqlStr = pSqlStr & "['jnull']" & valseq
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.General, "MySQL : " & pSqlStr)
                pSqlStr = CCMService.Common.CommonCryptoEngine.EncryptSql(pSqlStr, My.Resources.paramfile.paramdefault_p0)
            End If
            pIssInqDtlDT = CommonConn.GET_FREEDATATABLE(pSqlStr, CommonConn.EncryptMode)

            ' Continues only when the first row's RoleType equals the servername_dev resource. If
            ' GET_FREEDATATABLE returns Nothing, reading Rows throws and the outer Catch reports
            ' it.
            If pIssInqDtlDT.Rows.Count > 0 AndAlso pIssInqDtlDT.Rows(0).Item("RoleType") = My.Resources.paramfile.servername_dev Then

                Dim pSqlStrL As String = "EXEC ZENSATRO.dbo.SPR_GET_INDSTPMSSND_LOG" + vbCrLf
                Dim pIssInqDtlLogDT As New DataTable

                If CDbl(CommonConn.EncryptMode) = 1 Then
                    valseq = Rnd()
                    pSqlStrL = pSqlStrL & "['jnull']" & valseq
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.General, "MySQL : " & pSqlStrL)
                    pSqlStrL = CCMService.Common.CommonCryptoEngine.EncryptSql(pSqlStrL, My.Resources.paramfile.endurl)
                End If
                pIssInqDtlLogDT = CommonConn.GET_FREEDATATABLE(pSqlStrL, CommonConn.EncryptMode)

                ' With no pending log rows, nothing is mailed and nothing is updated.
                If pIssInqDtlLogDT.Rows.Count > 0 Then
                    CreateErrorFile()
                    Dim SmtpServer As New SmtpClient

                    Dim pCmpyDescSql As String = ""
                    Dim pCmpyDescDT As New DataTable
                    Dim pChkDataInt As Integer = 0

                    ' SMTP settings and addresses come from the first active rootsystem row; each
                    ' is read from the column named below, for example the host from ccomentc and
                    ' the port from ccmnname.
                    pCmpyDescSql = "SELECT * FROM rootsystem " +
                                   "WHERE actived='" + My.Resources.globalparamdefault.activefield_devkey + "'"


                    If CDbl(CommonConn.EncryptMode) = 1 Then
                        valseq = Rnd()
                        pCmpyDescSql = pCmpyDescSql & "['jnull']" & valseq
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.General, "MySQL : " & pCmpyDescSql)
                        pCmpyDescSql = CCMService.Common.CommonCryptoEngine.EncryptSql(pCmpyDescSql, My.Resources.paramfile.endurl)
                    End If
                    pCmpyDescDT = CommonConn.GET_FREEDATATABLE(pCmpyDescSql, CommonConn.EncryptMode)


                    Dim pCheckForUser As String
                    Dim pCheckForUserDT As New DataTable
                    pCheckForUser = ""
                    pCheckForUserDT = Nothing
                    pCheckForUser = "SELECT [emailalert]" +
                                    "FROM rootuser " +
                                    "WHERE sysuser = '100200' " +
                                    "      AND  actived = '" + My.Resources.globalparamdefault.activefield_devkey + "'"
                    If CDbl(CommonConn.EncryptMode) = 1 Then
                        valseq = Rnd()
                        pCheckForUser = pCheckForUser & "['jnull']" & valseq
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.General, "MySQL : " & pCheckForUser)
                        pCheckForUser = CCMService.Common.CommonCryptoEngine.EncryptSql(pCheckForUser, My.Resources.paramfile.endurl)
                    End If
                    pCheckForUserDT = CommonConn.GET_FREEDATATABLE(pCheckForUser, CommonConn.EncryptMode)

                    ' Mail is sent only when the emailalert lookup returns no row and a rootsystem
                    ' row exists.
                    If pCheckForUserDT.Rows.Count = 0 Then
                        If pCmpyDescDT.Rows.Count > 0 Then
                            Dim pSmtpUserId As String = pCmpyDescDT.Rows(0).Item("validuser").ToString.Trim
                            Dim pPtmpUserPwd As String = pCmpyDescDT.Rows(0).Item("syscode").ToString.Trim
                            Dim pHsMailSmtp As String = pCmpyDescDT.Rows(0).Item("ccomentc").ToString.Trim
                            Dim pHsPort As String = pCmpyDescDT.Rows(0).Item("ccmnname").ToString.Trim

                            Dim pEmailFromAddr As String = pCmpyDescDT.Rows(0).Item("ccmnempn").ToString.Trim
                            Dim pEmailToAddr As String = pCmpyDescDT.Rows(0).Item("departn").ToString.Trim
                            Dim pEmailCCAddr As String = pCmpyDescDT.Rows(0).Item("rootfil1").ToString.Trim
                            Dim pEmailBCCAddr As String = pCmpyDescDT.Rows(0).Item("rootfile").ToString.Trim
                            ' Any empty required setting stops the method after a message, before
                            ' anything is sent or updated; CC and BCC may be empty.
                            If pSmtpUserId = "" Or pPtmpUserPwd = "" Or pHsMailSmtp = "" Or pHsPort = "" Or pEmailFromAddr = "" Or pEmailToAddr = "" Then
                                XtraMessageBox.Show("Smtp/Email Parameter incomplete, Check Parameter", Text)
                                Exit Sub
                            End If
                            Dim pEmailSubject As String = "ZENSATRO-PMS4025-Error Import File-"
                            Dim pEmailBody As String = "Terlampir error hasil pengecekan" & vbCrLf & "Harap diperbaiki dan melakukan proses import kembali." & vbCrLf & pEmailFromAddr
                            Dim MailMsg As New MailMessage
                            Dim AttachData As Attachment = Nothing
                            Try
                            SmtpServer.Credentials = New Net.NetworkCredential(pSmtpUserId, pPtmpUserPwd)
                            ' The port string is converted to Integer implicitly, so a non-numeric
                            ' value throws and sending is skipped.
                            SmtpServer.Port = pHsPort
                            SmtpServer.Host = pHsMailSmtp

                            MailMsg = New MailMessage()

                            MailMsg.From = New MailAddress(pEmailFromAddr)

                            ' The dated text file is deleted right after the check, so only the
                            ' LOG file is attached to the mail.
                            Dim pFileChecked As Boolean = CommonConn.Cek_File(AppDomain.CurrentDomain.BaseDirectory & My.Resources.paramfile.endurl & pIssMailTitle, pIssMailTitleLog)
                            File.Delete(AppDomain.CurrentDomain.BaseDirectory & My.Resources.paramfile.endurl & pIssMailTitle)

                            ' The attachment path is relative, so it resolves against the current
                            ' working directory.
                            AttachData = New Attachment(pIssMailTitleLog)
                            MailMsg.Attachments.Add(AttachData)
                            MailMsg.Subject = pEmailSubject
                            MailMsg.Body = pEmailBody
                            MailMsg.To.Add(pEmailToAddr)
                            If pEmailCCAddr.Trim <> "" Then
                                MailMsg.CC.Add(pEmailCCAddr)
                            End If
                            If pEmailBCCAddr.Trim <> "" Then
                                MailMsg.Bcc.Add(pEmailBCCAddr)
                            End If

                            SmtpServer.Send(MailMsg)
                            Finally
                            If Not AttachData Is Nothing Then
                                AttachData.Dispose()
                            End If
                            MailMsg.Dispose()
                            SmtpServer.Dispose()
                            End Try
                            Dim pSqlStrH As String = ""


                            ' The update procedure receives CommonConn.RefNo as a quoted string
                            ' literal.
                            pSqlStrH = "EXEC ZENSATRO.dbo.SPR_UPD_INDSTPMSSND '" + CommonConn.RefNo + "'"

                            If CDbl(CommonConn.EncryptMode) = 1 Then
                                valseq = Rnd()
                                pSqlStrH = pSqlStrH & "['jnull']" & valseq
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.General, "MySQL : " & pSqlStrH)
                                pSqlStrH = CCMService.Common.CommonCryptoEngine.EncryptSql(pSqlStrH, My.Resources.paramfile.endurl)
                            End If
                            pChkDataInt = DataAccess.Procedure_Update(pSqlStrH, CommonConn.EncryptMode)


                            ' Only a result of exactly 1 counts as success; any other value shows
                            ' the error message and keeps the log file.
                            If Not (pChkDataInt = 1) Then
                                Dim dr = XtraMessageBox.Show(My.Resources.globalparamdefault.messagedataupdnotok, My.Resources.globalparamdefault.Message + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                UpdateIsEmailed()
                                ' The log file is deleted only after the status update has
                                ' succeeded.
                                File.Delete(pIssMailTitleLog)
                            End If
                        End If
                    End If
                End If
            End If


        Catch ex As Exception
            CommonConn.showerrcatch(ex, Me)
        End Try
    End Sub

End Class
