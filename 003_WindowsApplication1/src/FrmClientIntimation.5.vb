' When the cmdmail button is clicked, this code emails a stored intimation template to every
' client ticked in the grid, one message per client. It gathers the ticked rows from the grid's
' DataView and asks for confirmation. It then loads the template row through
' cls.getClientintimation mode 2, fills in each client's placeholders, sends the mail over SMTP
' using global settings, and records each successful send with a mode 3 statement. State shared
' across the loop includes the _mailsubject/_mailbody fields, the global counters TotalClientcount
' and ErrorClientcount, and mncommonclientnumber. Option Compare Text makes every = string test in
' this file case-insensitive.
Option Compare Text

Imports System.Net.Mail
Imports System.Net
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.CodeParser.CodeStyle.Formatting.Rules
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraPrinting.Drawing
Imports DevExpress.XtraPrinting
Imports DevExpress.Pdf.Native.BouncyCastle.Utilities.Net
Imports CCMService.Common


Partial Public Class FrmClientIntimation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These hold the subject and body of the message currently being sent; each loop pass
    ''' overwrites them from template row 0 after placeholders are substituted.
    ''' </summary>
    Dim _mailsubject, _mailbody As String
    ''' <summary>
    ''' Builds the SQL text for the template lookup (mode 2) and for the per-send record (mode 3);
    ''' it must already hold an instance before the click, since it is called without a Nothing
    ''' check.
    ''' </summary>
    Private cls As clsClientMaster
    Private Sub cmdmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmail.Click
        ' Because of Option Compare Text, "orcl" matches too; ldadmin then replaces the whole mail
        ' flow.
        If gnacccode = "ORCL" Then
            ldadmin()
            Exit Sub
        End If
        Dim objAddresses As Object = New Object() {}
        Dim v As Object = Nothing
        Dim objRecipient As Object
        Dim dtselectedallclients As New DataTable
        Dim dtfilteredclient As New DataTable
        Dim dtclient As New DataTable
        Dim dtchatemp As New DataTable
        Dim nm As Integer = 0
        Dim mndatasourceclient As DataTable
        Dim str As String = String.Empty
        Dim CC As String = String.Empty
        Dim mailsubject As String = String.Empty
        Dim mailbody As String = String.Empty

        Dim stremail As String
        Dim mail As String
        Dim strqry As String = ""
        mndatasourceclient = grconclient.DataSource
        Logger.WriteLog(LogCategory.Debug, "grconclient.DataSource.Rows.Count" & CStr(mndatasourceclient.Rows.Count))
        Dim mailsent As Boolean

        For cnt As Integer = 0 To grvwclient.RowCount - 1
            If CBool(grvwclient.GetRowCellValue(cnt, "Select")) = True Then
                ' The grid's DataSource must be a DataView here, or TryCast yields Nothing before
                ' ToTable.
                dtclient = TryCast(grvwclient.DataSource, DataView).ToTable
                objAddresses = (From x In dtclient.Rows
                                Where CBool(x.Item("Select")) = True
                                Select x.Item("Clientcode")).ToArray
            End If

        Next
        Logger.WriteLog(LogCategory.Debug, "Selected Client Name Array" & objAddresses.Count)
        ' An empty selection ends the handler before any confirmation prompt.
        If objAddresses.Count = 0 Then
            ShowMessage("Please select client to send mail", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            grvwclient.Focus()
            Exit Sub
        End If
        ' dtfilteredclient keeps only the ticked rows with dtclient's columns, and it is the list
        ' both send loops walk.
        Dim dr1() As DataRow = dtclient.Select("Select = 'TRUE'")
        If dtclient.Rows.Count > 0 Then
            dtfilteredclient = dr1.CopyToDataTable()

        End If
        ' The counters restart on every click; ErrorClientcount grows by one per SMTP failure,
        ' while Processclientcount is reset here and not advanced below.
        TotalClientcount = dtfilteredclient.Rows.Count
        Processclientcount = 0
        ErrorClientcount = 0
        ' mConfirmEmail acts as a gate; a False result aborts before anything is sent.
        If Not mConfirmEmail() Then
            Exit Sub
        End If
        If XtraMessageBox.Show("Do you want to send intimation SMS.", "" & Text, MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If
        If dtfilteredclient.Rows.Count = 0 Then
            Dim result As DialogResult = XtraMessageBox.Show("Kindly select client to print letters", Text)
            Exit Sub
        End If
        ' A single MailMessage is reused for every client: From, Subject and Body are overwritten
        ' and To is cleared after each attempt, so recipients never accumulate; it is disposed
        ' once all sends finish.
        Using objMailDetails As MailMessage = New MailMessage

        Logger.WriteLog(LogCategory.Debug, "CHECKPONT 1")
        Logger.WriteLog(LogCategory.Debug, "Detail done till Check point 1")
        If gnDbtype = "ORCL" Then

            ' The leoption text selects the template for the chosen channel; only row 0 of the
            ' result is used, and zero rows end the run silently.
            strqry = cls.getClientintimation(gnusercode, 2, leoption.Text.Trim, "", "", "", "", "", gstrOWNSERVER)
            Dim dtclientintimation As DataTable = GetDataTable(strqry, gstrOWNSERVER)
            Logger.WriteLog(LogCategory.Debug, "ORCL intimation Row count" & CStr(dtclientintimation.Rows.Count))
            If dtclientintimation.Rows.Count = 0 Then
                Exit Sub
            End If
            ' The WhatsApp branch takes clientno straight from the grid and also fills
            ' !CLIENTCODE!; the other branch looks clientno up in cl_clientmaster.
            If leoption.Text = "WhatsApp" Then
                For i As Integer = 0 To dtfilteredclient.Rows.Count - 1
                    mail = dtfilteredclient.Rows(i)("clientcode").ToString.Trim()
                    Dim clientname As String = dtfilteredclient.Rows(i)("clientname").ToString.Trim()
                    Dim clientemail As String = dtfilteredclient.Rows(i)("email").ToString.Trim()
                    mncommonclientnumber = CInt(dtfilteredclient.Rows(i)("clientno"))
                    Dim templateid As String = dtclientintimation(0)("Templateid").ToString()
                    Dim templatename As String = dtclientintimation(0)("Templatename").ToString()
                    Dim templatetype As String = dtclientintimation(0)("Templatetype").ToString()
                    _mailsubject = dtclientintimation(0)("Subject").ToString()
                    ' String.Replace is case-sensitive regardless of Option Compare, so only exact
                    ' tokens are replaced; "Dear !CLIENTNAME!" with clientname "ABC Ltd" becomes
                    ' "Dear ABC Ltd". !CLIENTCODE! is filled from the email column.
                    _mailbody = dtclientintimation(0)("Body").ToString().Replace("!CLIENTNAME!", clientname.ToString.Trim()).ToString.Replace("!CLIENTCODE!", clientemail.ToString.Trim()).Replace("!ADMINNAME!", "Client Service Team")
                    objMailDetails.From = New MailAddress(gstrOwnEmailId)
                    Dim ocheckemail1 As New LDcommonFunctions
                    ' The recipient address checked and used is the clientcode column value; one
                    ' failed check stops the whole run, leaving earlier clients already mailed and
                    ' later ones unsent.
                    If ocheckemail1.LD_EmailCheck(mail, False) = False Then
                        Dim result1 As DialogResult = XtraMessageBox.Show("Please check the mail ID.e", "Client Intimation", MessageBoxButtons.OK)
                        ocheckemail1 = Nothing
                        Exit Sub
                    End If
                    objMailDetails.IsBodyHtml = True
                    Dim mailadd() As String = mail.Split(",")
                    objMailDetails.To.Add(New MailAddress(mail))
                    objMailDetails.Subject = _mailsubject
                    objMailDetails.IsBodyHtml = True
                    objMailDetails.BodyEncoding = System.Text.Encoding.UTF8
                    objMailDetails.Body = _mailbody
                    ' A new SmtpClient is built per client from the global host, port, SSL and
                    ' credential settings. Only SmtpException is caught; it is counted and logged,
                    ' To is cleared and the loop moves on, while other exceptions leave the
                    ' handler.
                    Using smtpClient As SmtpClient = New SmtpClient()
                        smtpClient.Credentials = New System.Net.NetworkCredential(gstrSmtpUserId, gstrSmtpPassword)
                        smtpClient.Host = gstrSmtpHost
                        smtpClient.Port = gnSmtpPort
                        smtpClient.EnableSsl = gblnSmtpEnableSsl
                        Try
                            smtpClient.Send(objMailDetails)
                        Catch ex As SmtpException
                            Logger.WriteLog(LogCategory.Debug, "SMTP send error: " & ex.Message)
                            ErrorClientcount = ErrorClientcount + 1
                            objMailDetails.To.Clear()
                            Continue For
                        End Try
                    End Using
                    ' nm counts successful sends, and the mode 3 statement built from user, client
                    ' number, address, final body and admin name is run through ExecuteSQL.
                    mailsent = True
                    nm = nm + 1
                    objMailDetails.To.Clear()
                    Dim mnm As String = ""
                    mnm = cls.getClientintimation(gnusercode, 3, "", CStr(mncommonclientnumber), mail, _mailbody, gstrAdminName, "", gstrOWNSERVER)
                    Dim mshrtcode As Integer = 0
                    mshrtcode = ExecuteSQL(mnm, gstrOWNSERVER)

                Next
            Else
                For i As Integer = 0 To dtfilteredclient.Rows.Count - 1
                    mail = dtfilteredclient.Rows(i)("clientcode").ToString.Trim()
                    Dim clientname As String = dtfilteredclient.Rows(i)("clientname").ToString.Trim()

                    ' The reset means a failed lookup leaves 0 rather than the previous client's
                    ' number.
                    mncommonclientnumber = 0
                    Dim templateid As String = dtclientintimation(0)("Templateid").ToString()
                    Dim templatename As String = dtclientintimation(0)("Templatename").ToString()
                    Dim templatetype As String = dtclientintimation(0)("Templatetype").ToString()
                    _mailsubject = dtclientintimation(0)("Subject").ToString()
                    _mailbody = dtclientintimation(0)("Body").ToString().Replace("!CLIENTNAME!", clientname.ToString.Trim()).ToString.Replace("!ADMINNAME!", "Client Service Team")
                    Dim dtclientdetails As New DataTable
                    ' Setting 16 = "True" omits the rownum < 2 limit; otherwise Oracle returns at
                    ' most one matching row. Doubling quotes keeps the literal intact, so ab'c is
                    ' sent as ab''c.
                    If GetLoginProcedure(16) = "True" Then
                        strqry = ""
                        strqry = strqry & "select clientcode,clientname,clientno from cl_clientmaster where clientcode = '" & clientname.Replace("'", "''") & "'"
                    Else
                        strqry = ""
                        strqry = strqry & "select clientcode,clientname,clientno from cl_clientmaster where rownum < 2 and clientcode = '" & clientname.Replace("'", "''") & "'"
                    End If
                    ' For BSE, a random Rnd() value in [0,1) is appended as a SQL line comment so
                    ' the query text differs on each call, and the text is then encrypted before
                    ' GetDataTable.
                    If gstrOWNSERVER = "BSE" Then
                        gstrRandom = CStr(Rnd())
                        strqry = strqry & " --" & gstrRandom
                        Logger.WriteLog(LogCategory.Debug, "Query before encryption: " & strqry)
                        strqry = CommonCryptoEngine.EncryptSql(strqry, "<ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "Query after encryption: " & strqry)
                    End If
                    dtclientdetails = GetDataTable(strqry, gstrOWNSERVER)
                    ' clientno is parsed from its string form, and an empty lookup yields 0.
                    If dtclientdetails.Rows.Count > 0 Then
                        mncommonclientnumber = CInt(dtclientdetails(0)("clientno").ToString())
                    Else
                        mncommonclientnumber = 0
                    End If

                    objMailDetails.IsBodyHtml = True
                    objMailDetails.From = New MailAddress(gstrOwnEmailId)
                    Dim ocheckemail As New LDcommonFunctions
                    If ocheckemail.LD_EmailCheck(mail, False) = False Then
                        Dim result As DialogResult = XtraMessageBox.Show("Please check the mail ID.e", "Client Intimation", MessageBoxButtons.OK)
                        ocheckemail = Nothing
                        Exit Sub
                    End If
                    Dim mailadd() As String = mail.Split(",")
                    objMailDetails.To.Add(New MailAddress(mail))
                    objMailDetails.Subject = _mailsubject
                    objMailDetails.Body = _mailbody
                    objMailDetails.IsBodyHtml = True
                    Using smtpClient As SmtpClient = New SmtpClient()
                        smtpClient.Credentials = New System.Net.NetworkCredential(gstrSmtpUserId, gstrSmtpPassword)
                        smtpClient.Host = gstrSmtpHost
                        smtpClient.Port = gnSmtpPort
                        smtpClient.EnableSsl = gblnSmtpEnableSsl
                        Try
                            smtpClient.Send(objMailDetails)
                        Catch ex As SmtpException
                            Logger.WriteLog(LogCategory.Debug, "SMTP send error: " & ex.Message)
                            ErrorClientcount = ErrorClientcount + 1
                            objMailDetails.To.Clear()
                            Continue For
                        End Try
                    End Using
                    mailsent = True
                    nm = nm + 1
                    objMailDetails.To.Clear()
                    Dim mnm As String = ""
                    mnm = cls.getClientintimation(gnusercode, 3, "", CStr(mncommonclientnumber), mail, _mailbody, gstrAdminName, "", gstrOWNSERVER)
                    Dim mshrtcode As Integer = 0
                    mshrtcode = ExecuteSQL(mnm, gstrOWNSERVER)

                Next
            End If
            ' The template table is released once both branches have finished with it.
            dtclientintimation.Dispose()

        Else
            ' This loop splits mail on ",," or "," and adds each piece through late-bound calls on
            ' v. For "a,b": at icnt 1 the comma at 2 gives "a", icnt becomes 2 and Next moves it
            ' to 3, then no comma remains and Mid gives "b" before the loop exits.
            Dim icnt As Integer
            For icnt = 1 To Len(mail)
                If InStr(icnt, mail, ",,") > 0 Then
                    stremail = Mid(mail, icnt, InStr(icnt, mail, ",,") - icnt)
                    objRecipient = v.Recipients.Add(stremail)
                    icnt = InStr(icnt, mail, ",,")
                ElseIf InStr(icnt, mail, ",") > 0 Then
                    stremail = Mid(mail, icnt, InStr(icnt, mail, ",") - icnt)
                    objRecipient = v.Recipients.Add(stremail)
                    icnt = InStr(icnt, mail, ",")
                Else
                    stremail = Mid(mail, icnt)
                    objRecipient = v.Recipients.Add(stremail)
                    Exit For
                End If
            Next
            ' The guard skips the late-bound cleanup calls when v is Nothing.
            If v IsNot Nothing Then
                v.Clear()
                v.Length()
            End If
        End If
        End Using
        ' After at least one successful send, the handler shows the inbox prompt, resets nm and
        ' clears the grid's active filter so all rows show again.
        If nm <> 0 Then
            Dim innbox As DialogResult = XtraMessageBox.Show("Do you want to send intimation Inbox.", "" & Text)
            nm = 0
            grvwclient.ActiveFilter.Clear()
        End If

    End Sub

End Class
