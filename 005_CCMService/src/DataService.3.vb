' Sends one templated HTML e-mail and records the outcome in cfiles24_mail_history. SendEmail
' connects through gcconnection and loads the active template for the mail type. It fills the
' template's tokens from key/value lines, finds a recipient when none is given, and reads SMTP
' settings from the first cfiles24_mail_master row. For some types it attaches PDFs stored in the
' database or a file fetched over FTP. The message is then sent through an SmtpClient whose
' delivery method comes from SiteMailDelivery, and a history row is written whether the send
' succeeded or failed.
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Web
Imports CCMService.Authentication
Imports CCMService.Common
Imports CCMService.DAL

Partial Public Class DataService
    Implements IDataService

    ''' <summary>
    ''' Supplies RequestDetails to the error report in SendEmail's outermost handler.
    ''' </summary>
    Private objAuthClient As AuthenticateClient

#Region "Sendemail"

    ''' <summary>
    ''' Returns True only when the SMTP send and the history insert both succeed, and False on a
    ''' send, query or insert failure. An Exit Function leaves the Object result as Nothing, which
    ''' happens when no active template, no recipient row or no mail-server row is found; none of
    ''' those paths writes a history row.
    ''' </summary>
    Public Function SendEmail(ByVal lccomclno As String, ByVal lcemailsubject As String, ByVal lcemailbody As String, ByVal lcuserid As String, ByVal lcemailaddress As String, ByVal lcsmstype As String, ByVal lcStatus As String, ByVal gcftp As String, ByVal lcRequestNo As String, ByVal lctranno As String) As Object
        Dim lifailureflag As Integer
        Dim lcemailcc As String
        Dim lcmailMSG As System.Net.Mail.MailMessage
        Try
            lcemailcc = ""
            lcmailMSG = New System.Net.Mail.MailMessage()
            Dim lisuccess As Integer = 0
            Dim gcmailrequest As String = ""
            Dim lcreturnflag As Boolean
            Dim lcconnected As String = ""
            Dim gcmailsub As String = System.Configuration.ConfigurationManager.AppSettings("sendmailuser")
            Dim gcmailpwd As String = System.Configuration.ConfigurationManager.AppSettings("sendmailpwd")
            Dim gcmaildatastring As String = System.Configuration.ConfigurationManager.AppSettings("sendmaildatastring")
            ' The connection must be opened before any datatable or LD_ExecuteQuery call below;
            ' its result is only logged.
            lcconnected = CStr(gcconnection.LD_Connect(gcmailsub, gcmailpwd, gcmaildatastring))
            LogOperation(LogCategory.Debug, "Connection status" + lcconnected + gcconnection.gcMessage)

            'To prepare the query
            Dim lddttemp As New DataTable
            Dim lcsql As String = ""

            ' An empty client number becomes "1", which matches the nvl(ccm_com_cl_no,'1') default
            ' used in the recipient lookup.
            If lccomclno = "" Then
                lccomclno = "1"
            End If

            Dim lcmailacc As String = String.Empty
            Dim lcmailpwd As String = String.Empty
            Dim gcSMTPServer As String = String.Empty
            Dim gcsmtpport As Integer = 0
            Dim gcemailsource As String = String.Empty
            Dim lcfailreason As String = ""
            Dim lcmessage As String = ""
            Dim lcExpShipLoadFilename As String
            Dim lcSQLUPD As String = ""
            LogOperation(LogCategory.Debug, "Mail Type " + lcsmstype)

            'To get the generic template from the database
            lcsql = ""
            lcsql = lcsql + "select ccm_mail_body from cfiles24_ccm_com_generic_mailbody"
            lcsql = lcsql + " where nvl(ccm_mailbodyactiveflag,'N') = 'Y'"
            ' Single quotes are doubled so that the mail type stays inside the SQL string literal.
            lcsql = lcsql + " and ccm_remarkscode = '" + lcsmstype.Replace("'", "''") + "'"
            LogOperation(LogCategory.Debug, lcsql)
            Dim lcfrarray As String()
            Dim lcsplit As String() 'For key value Array
            Dim lckeyvalue As String
            Try
                lddttemp = datatable(lcsql)
                ' With no active template for this mail type nothing is sent and no history is
                ' stored.
                If lddttemp.Rows.Count = 0 Then
                    Exit Function
                End If
                LogOperation(LogCategory.Debug, "Status" + lcStatus.ToUpper())
                ' Both branches take the first row's body, so the status only changes what is
                ' logged.
                If lcStatus.ToUpper() = "VERIFIED" Or lcStatus.ToUpper.Replace(" ", "") = "PAYMENTVERIFIED" Then
                    LogOperation(LogCategory.Debug, lcStatus.ToUpper.Replace(" ", ""))
                    lcmessage = lddttemp.Rows(0)("ccm_mail_body").ToString()
                Else
                    lcmessage = lddttemp.Rows(0)("ccm_mail_body").ToString()
                End If
            Catch ex As Exception
                LogOperation(LogCategory.Debug, "Error while getting template with failure reason" & ex.Message & ex.StackTrace)
                LogOperation(LogCategory.Debug, "Error while getting template with failure reason" & lddttemp.Rows.Count)
                ' A failed template query ends the call with False before any history row is
                ' written.
                Return False
            End Try

            'To replace the failure reason constant in the template
            lckeyvalue = ""
            Try
                ' Each CRLF-separated line of lcemailbody is read as "token,value". For example
                ' "{AMT},500" turns every "{AMT}" in the template into "##500##". Blank lines and
                ' lines without exactly one comma, such as "a,b,c", are skipped.
                lcfrarray = Split(lcemailbody, vbCrLf)
                For i As Integer = 0 To lcfrarray.Count - 1
                    lckeyvalue = lcfrarray(i)

                    If lckeyvalue <> "" Then
                        lcsplit = Split(lckeyvalue, ",")
                        If lcsplit.Count = 2 Then
                            lcmessage = lcmessage.Replace(lcsplit(0).Trim(), "##" + lcsplit(1).Trim() + "##")
                        End If
                    End If
                Next

                ' Runs after the substitutions, so a misspelt token produced by them is also
                ' normalised.
                lcmessage = lcmessage.Replace("##FAILURERESAON##", "##FAILUREREASON##")

                ' Only a truly empty address triggers the lookup; an all-space address skips it
                ' and later counts as empty.
                If lcemailaddress = "" Then
                    'To get the mailaddress of the user
                    lcsql = ""
                    lcsql = lcsql + "select ccm_mail from cfican_cl_master"
                    ' Selects client rows whose username equals the last name, with two nulls
                    ' treated as equal through the '$' default.
                    lcsql = lcsql + " where nvl(ccm_username,'$') = nvl(ccm_lastname,'$')"
                    lcsql = lcsql + " and nvl(ccm_com_cl_no,'1') = '" + lccomclno.Replace("'", "''") + "'"
                    lddttemp = datatable(lcsql)
                    If lddttemp.Rows.Count = 0 Then
                        Exit Function
                    End If
                    lcemailaddress = lddttemp.Rows(0)("ccm_mail").ToString()
                End If
            Catch ex As Exception
                ' Errors in substitution or lookup are only logged, and the method carries on with
                ' whatever message and address it has, which may lead to the "Mail address empty"
                ' history row.
                LogOperation(LogCategory.Debug, "Error with failure reason" & ex.Message & ex.StackTrace)
            End Try

            'Check for Empty Mail and update failure reason
            If lcemailaddress.Trim() <> "" Then
                'If the Mail is not empty
                lcsql = ""
                lcsql = lcsql + "select ccm_mail_username,ccm_mail_pwd,ccm_mail_servername,ccm_mail_server_port,ccm_mail_from_address "
                ' rownum = 1 takes the single row Oracle returns first, with no ordering, as the
                ' sender account and server.
                lcsql = lcsql + " from cfiles24_mail_master where rownum = 1"
                lddttemp = datatable(lcsql)
                If lddttemp.Rows.Count = 0 Then
                    Exit Function
                End If
                lcmailacc = lddttemp.Rows(0)("ccm_mail_username").ToString().Trim()
                lcmailpwd = lddttemp.Rows(0)("ccm_mail_pwd").ToString().Trim()
                gcSMTPServer = lddttemp.Rows(0)("ccm_mail_servername").ToString().Trim()
                ' A non-numeric port makes CInt throw, which reaches the outer handler and returns
                ' False.
                gcsmtpport = CInt(lddttemp.Rows(0)("ccm_mail_server_port").ToString().Trim())
                gcemailsource = lddttemp.Rows(0)("ccm_mail_from_address").ToString().Trim()
                lcmailMSG.Subject = lcemailsubject
                lcmailMSG.IsBodyHtml = True
                lcmailMSG.Body = lcmessage
                ' The display name comes from the sendmailname app setting; the address is the
                ' from address read above.
                lcmailMSG.From = New MailAddress(" <" + gcemailsource + ">", System.Configuration.ConfigurationManager.AppSettings("sendmailname"))
                ' The CC lookup matches ccm_mail_username against the whole recipient string, so a
                ' comma-separated list only matches a row holding that exact list.
                lcsql = "select ccm_emailcc from cfiles24_mail_master where ccm_mail_username='" + lcemailaddress.Replace("'", "''") + "'"
                LogOperation(LogCategory.Debug, "CC Mail ID query" + lcsql)
                lddttemp = datatable(lcsql)
                If lddttemp.Rows.Count > 0 Then
                    gcmailrequest = lddttemp.Rows(0)(0).ToString()
                    lcemailcc = gcmailrequest
                End If
                LogOperation(LogCategory.Debug, "CC Mail ID " + gcmailrequest)

                ' Every comma-separated entry except the literal MAILSTR, compared
                ' case-insensitively, becomes a To recipient.
                Dim lcarray As String() = lcemailaddress.Split(","c)
                For emailindex As Integer = 0 To lcarray.Length - 1
                    If lcarray(emailindex).ToUpper() <> "MAILSTR" Then
                        lcmailMSG.[To].Add(New MailAddress(lcarray(emailindex)))
                    Else
                        ' A MAILSTR entry writes its own history row instead, with status
                        ' lifailureflag, still 0 here, and an empty failure reason.
                        lcSQLUPD = "insert into cfiles24_mail_history(ccm_com_cl_no,ccm_mail_to,ccm_mail_cc,ccm_mail_body,ccm_mail_status,ccm_created_by,ccm_failure_reason,ccm_mail_from,ccm_created_date,ccm_effective_from_date) values('" & lccomclno.Replace("'", "''") & "','" & lcarray(emailindex).Replace("'", "''") & "','" & gcmailrequest.Replace("'", "''") & "','" & lcemailbody.Replace("'", "''") & "'," & lifailureflag & ",'" & lcuserid.Replace("'", "''") & "','','" & gcemailsource.Replace("'", "''") & "',sysdate,sysdate)"
                        lisuccess = 0
                        Try
                            lisuccess = gcconnection.LD_ExecuteQuery(lcSQLUPD)
                        Catch ex As Exception
                            LogOperation(LogCategory.Debug, "Error while updating the mail request")
                            ' A failed insert here stops the method with False before anything is
                            ' sent.
                            Return False
                        End Try
                    End If
                Next

                If Not String.IsNullOrWhiteSpace(lcemailcc) Then
                    ' MailAddressCollection.Add(String) accepts a comma-separated list, so one
                    ' ccm_emailcc value can carry several CC addresses.
                    lcmailMSG.CC.Add(lcemailcc)
                End If

                Try
                    lcmailMSG.IsBodyHtml = True
                    Dim lcisenablessl As Boolean = False
                    ' SSL is switched on only for port 465; every other port sends with EnableSsl
                    ' False.
                    If gcsmtpport = 465 Then
                        lcisenablessl = True
                    End If

                    ' Both paths start empty, so the File.Exists checks after sending are False
                    ' when no attachment file was written.
                    Dim gcviewer As String = ""
                    Dim lcattach2 As Object = ""

                    'To get attachment
                    lcsql = ""
                    lcsql = lcsql + "select ccm_javascript_call from cfiles24_ccm_com_generic_mailbody"
                    lcsql = lcsql + " where nvl(ccm_mailbodyactiveflag,'N') = 'Y'"
                    lcsql = lcsql + " and ccm_remarkscode = '" + lcsmstype.Replace("'", "''") + "'"
                    lddttemp = datatable(lcsql)
                    Dim lddtsize As DataTable
                    Dim gcMailServer As SmtpClient
                    ' Rows(0) relies on the template row found by the same conditions at the start
                    ' of the method.
                    If lddttemp.Rows(0)("ccm_javascript_call").ToString() = "IDP" Then
                        ' Only rows with a non-null attach2 are returned, but attach1 can still be
                        ' null and is checked separately.
                        lcsql = "select attach1, attach2 from cfiles24_itrank_cl_master where ccm_com_cl_no='" & lccomclno.Replace("'", "''") & "' and ccm_transaction_no='" & lctranno.Replace("'", "''") & "' and ccm_request_number='" & lcRequestNo.Replace("'", "''") & "' and attach2 is not null"
                        lddttemp = datatable(lcsql)
                        For lcicount As Integer = 0 To lddttemp.Rows.Count - 1
                            ' This query depends only on the method's arguments, so it returns the
                            ' same result on every loop pass.
                            lcsql = "Select ccm_com_cl_no,ccm_transaction_no,ccm_request_number from CFIT_MASTER where ccm_com_cl_no='" & lccomclno.Replace("'", "''") & "' and ccm_transaction_no='" & lctranno.Replace("'", "''") & "' and ccm_request_number='" & lcRequestNo.Replace("'", "''") & "'"
                            lddtsize = datatable(lcsql)
                            If lddtsize.Rows.Count > 0 Then
                                ' Attachments are added only when the first selected column,
                                ' converted to Int32, is not above 1048576. A value that cannot be
                                ' converted throws into the general catch, giving failure flag 1.
                                If Not (Convert.ToInt32(lddtsize.Rows(0)(0)) > 1048576) Then
                                    Dim lcBytes As Byte()
                                    If Not IsDBNull(lddttemp.Rows(lcicount)("attach1")) Then
                                        Try
                                            ' The file is written to the site root as
                                            ' client_transaction_request_PolicyCopy.pdf. An
                                            ' existing copy is deleted first, and each loop row
                                            ' rewrites the same path.
                                            lcExpShipLoadFilename = lccomclno + "_" + lctranno + "_" + lcRequestNo + "_PolicyCopy.pdf"
                                            gcviewer = HttpContext.Current.Server.MapPath("\") + "\" + lcExpShipLoadFilename
                                            If File.Exists(gcviewer) Then
                                                File.Delete(gcviewer)
                                            End If
                                            Dim lcFS = New FileStream(gcviewer, FileMode.OpenOrCreate, FileAccess.Write)
                                            lcBytes = DirectCast(lddttemp.Rows(lcicount)("attach1"), Byte())
                                            lcFS.Write(lcBytes, 0, lcBytes.Length)
                                            lcFS.Close()
                                            lcFS.Dispose()
                                            Dim lcattach As New System.Net.Mail.Attachment(gcviewer)
                                            lcmailMSG.Attachments.Add(lcattach)
                                            LogOperation(LogCategory.Debug, gcviewer)
                                        Catch ex As Exception
                                            LogOperation(LogCategory.Debug, ex.Message)
                                        End Try
                                    End If
                                    If Not IsDBNull(lddttemp.Rows(lcicount)("attach2")) Then
                                        Try
                                            LogOperation(LogCategory.Debug, "Attachment Added")

                                            ' Same handling as attach1, but under the _Invoice.pdf
                                            ' name; its path is kept in lcattach2 for the cleanup
                                            ' after sending.
                                            lcExpShipLoadFilename = lccomclno + "_" + lctranno + "_" + lcRequestNo + "_Invoice.pdf"
                                            lcattach2 = HttpContext.Current.Server.MapPath("\") + "\" + lcExpShipLoadFilename
                                            If File.Exists(CStr(lcattach2)) Then
                                                File.Delete(CStr(lcattach2))
                                            End If
                                            Dim lcFS = New FileStream(CStr(lcattach2), FileMode.OpenOrCreate, FileAccess.Write)
                                            lcBytes = DirectCast(lddttemp.Rows(lcicount)("attach2"), Byte())
                                            lcFS.Write(lcBytes, 0, lcBytes.Length)
                                            lcFS.Close()
                                            lcFS.Dispose()
                                            Dim lcattach As New System.Net.Mail.Attachment(CStr(lcattach2))
                                            lcmailMSG.Attachments.Add(lcattach)
                                            LogOperation(LogCategory.Debug, CStr(lcattach2))
                                        Catch ex As Exception
                                            LogOperation(LogCategory.Debug, ex.Message)
                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    Else
                        If lddttemp.Rows(0)("ccm_javascript_call").ToString() = "ExpShipLoad" And lcsmstype = "ExpiryShipmentLoad" Then
                            ' gcftp must hold "address;user;password". Fewer than three parts
                            ' throws IndexOutOfRange, which the general catch records as a
                            ' failure.
                            Dim lcattachementfile As String() = gcftp.Split(";"c)
                            Dim lcftpadd As String = lcattachementfile(0)
                            Dim lcusername As String = lcattachementfile(1)
                            Dim lcpwd As String = lcattachementfile(2)
                            lcExpShipLoadFilename = "ExpiryShipmentLoad.csv"
                            ' Get the object used to communicate with the server.
                            Dim request As FtpWebRequest = WebRequest.Create(lcftpadd)
                            request.Credentials = New NetworkCredential(lcusername, lcpwd)
                            request.Method = WebRequestMethods.Ftp.ListDirectory

                            Dim filename As String
                            Using response As FtpWebResponse = request.GetResponse()
                                Dim sr As New IO.StreamReader(response.GetResponseStream())
                                ' Only the first line of the directory listing is used; Trim
                                ' removes the carriage return left by splitting on LF.
                                filename = Split(sr.ReadToEnd(), vbLf)(0).Trim()
                                sr.Close()
                            End Using
                            Dim ftppath As String = lcftpadd + "/" + filename

                            request = WebRequest.Create(ftppath)
                            request.Credentials = New NetworkCredential(lcusername, lcpwd)
                            request.Method = WebRequestMethods.Ftp.DownloadFile
                            ' The download stream is handed to the attachment unread, so the file
                            ' is pulled from the server while the message is being sent.
                            Dim streamFTPlist As IO.Stream = request.GetResponse().GetResponseStream()
                            Dim lcattach As New System.Net.Mail.Attachment(streamFTPlist, filename.Trim())
                            lcmailMSG.Attachments.Add(lcattach)
                        End If
                    End If

                    gcMailServer = New SmtpClient()
                    ' If either the account or the password is blank, the process's default
                    ' network credentials are used instead of the stored pair.
                    If lcmailacc.Trim() = "" Or lcmailpwd.Trim() = "" Then
                        gcMailServer.Credentials = CredentialCache.DefaultNetworkCredentials
                    Else
                        gcMailServer.Credentials = New NetworkCredential(lcmailacc, lcmailpwd)
                    End If
                    ' The configured delivery method decides whether Send writes to the pickup
                    ' folder or contacts the server. Host, port and SSL are still set from the
                    ' database row.
                    SiteMailDelivery(gcMailServer)
                    gcMailServer.Host = gcSMTPServer
                    gcMailServer.Port = gcsmtpport
                    gcMailServer.EnableSsl = lcisenablessl
                    ' SmtpClient.Timeout is in milliseconds, so the send waits up to 300000 ms.
                    gcMailServer.Timeout = 300000
                    gcMailServer.Send(lcmailMSG)
                    ' Disposing the attachments first releases their streams, so the temporary
                    ' PDFs can then be deleted.
                    lcmailMSG.Attachments.Dispose()

                    If File.Exists(gcviewer) Then
                        File.Delete(gcviewer)
                    End If

                    If File.Exists(CStr(lcattach2)) Then
                        File.Delete(CStr(lcattach2))
                    End If
                    lcreturnflag = True
                    lifailureflag = 0
                    lcfailreason = "Mail Triggered Succesfully"
                Catch smtpex As SmtpFailedRecipientsException
                    lcfailreason = "SMTP Failure reason" + smtpex.Message
                    lifailureflag = 1
                Catch lbrsmtpe As System.Net.Mail.SmtpException
                    Dim liLineNumber As Integer = 0
                    Dim lbrstackTrace As StackTrace = Nothing
                    Dim lbrexception As Exception = lbrsmtpe
                    If lbrexception.InnerException IsNot Nothing Then
                        lbrexception = lbrexception.InnerException
                    End If
                    ' The inner exception, when present, supplies the message and the stack. The
                    ' last frame's line number is reported, and it is 0 when no debug symbols are
                    ' available.
                    lbrstackTrace = New StackTrace(lbrexception, True)
                    liLineNumber = lbrstackTrace.FrameCount - 1
                    Dim liErrorLineNumber As Integer = lbrstackTrace.GetFrame(liLineNumber).GetFileLineNumber()
                    lcfailreason = "SMTP Exception " + lbrexception.Message + "Line Number" + CStr(liErrorLineNumber)
                    lifailureflag = 1
                Catch generalsmtpex As Exception
                    ' Any other failure, including attachment, FTP and size-check errors, is
                    ' stored with flag 1 and returns False.
                    lcfailreason = generalsmtpex.Message
                    lifailureflag = 1
                Finally
                    ' Runs on success and failure alike, disposing the message and any attachments
                    ' still held.
                    lcmailMSG.Dispose()
                End Try

                LogOperation(LogCategory.Debug, "Mail Sending status in Method sendemail" + CStr(lifailureflag) + " - " + lcfailreason)

                Try
                    ' History stores the raw key/value lines, not the rendered message, together
                    ' with the whole recipient string, status 0 or 1, the failure reason and the
                    ' from address.
                    lcSQLUPD = "insert into cfiles24_mail_history(ccm_com_cl_no,ccm_mail_to,ccm_mail_cc,ccm_mail_body,ccm_mail_status,ccm_created_by,ccm_failure_reason,ccm_mail_from,ccm_created_date,ccm_effective_from_date) values('" & lccomclno.Replace("'", "''") & "','" & lcemailaddress.Replace("'", "''") & "','" & gcmailrequest.Replace("'", "''") & "','" & lcemailbody.Replace("'", "''") & "'," & lifailureflag & ",'" & lcuserid.Replace("'", "''") & "','" & lcfailreason.Replace("'", "''") & "','" & gcemailsource.Replace("'", "''") & "',sysdate,sysdate)"
                    LogOperation(LogCategory.Debug, "Mail history query" + lcSQLUPD)
                    lisuccess = 0
                    lisuccess = gcconnection.LD_ExecuteQuery(lcSQLUPD)
                Catch ex As Exception
                    LogOperation(LogCategory.Debug, "Error while storing the mail history" + ex.Message)
                    ' A failed history insert returns False even when the mail itself was sent.
                    Return False
                End Try
            Else
                'Email address is empty hence store the failure reason "Mail address empty"
                lcSQLUPD = "insert into cfiles24_mail_history(ccm_com_cl_no,ccm_mail_to,ccm_mail_cc,ccm_mail_body,ccm_mail_status,ccm_created_by,ccm_failure_reason,ccm_mail_from,ccm_created_date,ccm_effective_from_date) values('" & lccomclno.Replace("'", "''") & "','" & lcemailaddress.Replace("'", "''") & "','','" & lcemailbody.Replace("'", "''") & "'," & 1 & ",'" & lcuserid.Replace("'", "''") & "','Mail address empty','" & gcmailrequest.Replace("'", "''") & "',sysdate,sysdate)"
                lisuccess = 0
                Try
                    lisuccess = gcconnection.LD_ExecuteQuery(lcSQLUPD)
                Catch ex As Exception
                    LogOperation(LogCategory.Debug, "Error while storing the mail history")
                    Return False
                End Try
            End If
            ' False when the send failed, because lcreturnflag is set only after a successful
            ' Send.
            Return lcreturnflag
        Catch ex As Exception
            ' Unexpected errors are reported with the request details and then logged with the
            ' inner message when there is one.
            ServiceError.CatchOperations(ex, objAuthClient.RequestDetails)
            LogOperation(LogCategory.Debug, If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The site's mail delivery (Web.config's mailSettings: the pickup folder) on a new SmtpClient, as .NET's SmtpClient
    ''' takes it from the configuration and Mono's does not.
    ''' </summary>
    Private Shared Sub SiteMailDelivery(poClient As SmtpClient)
        Dim loSettings As Configuration.SmtpSection = CType(System.Configuration.ConfigurationManager.GetSection("system.net/mailSettings/smtp"), Configuration.SmtpSection)
        poClient.DeliveryMethod = loSettings.DeliveryMethod
        ' Copied even when the delivery method is Network; the pickup location only matters for
        ' SpecifiedPickupDirectory delivery.
        poClient.PickupDirectoryLocation = loSettings.SpecifiedPickupDirectory.PickupDirectoryLocation
    End Sub

#End Region

End Class
