' Handles the client verification grid's double-click, its keyboard shortcuts and the
' authorisation email for checked rows. A double-click picks one of three follow-up forms for the
' focused row, based on leOption and lgcol(16). One of those paths first runs a lookup through
' clsValidate.GetRecord and then sets shared variables such as ClientCode before opening
' FrmClientMaster_New. Sending email takes two steps: btnsendemail_Click checks that at least one
' row has CHK = 1, then funcsendemailauth looks up recipients for each checked row and sends one
' SMTP message per row. Option Compare Text makes every string comparison here case-insensitive,
' so "institution" matches "INSTITUTION".
Option Compare Text
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraSpellChecker
Imports CCMService.Common
Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub grVwVerifyClient_DoubleClick(sender As Object, e As EventArgs) Handles grVwVerifyClient.DoubleClick
        Dim lcissperpal As String
        lcissperpal = ""
        ' A negative handle means no data row is focused (for example a group row or an empty
        ' grid), so nothing is opened.
        If grVwVerifyClient.FocusedRowHandle < 0 Then
            Return
        Else
            If CheckRowPermission() = True Then Exit Sub
            ' If the client number is empty, only the empty Then branch runs, so double-clicking
            ' such a row does nothing.
            If grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clmastbase_COMCLIENTNUMBER").ToString.Trim = "" Then
            Else
                ' This test comes before the plain INSTITUTION branch, so when lgcol(16) is "True"
                ' the institution lookup below is never reached.
                If lgcol(16) = "True" And leOption.Text = "INSTITUTION" Then
                    Dim lcclientcode As String = ""
                    Dim lcclientname As String = ""
                    Dim gridrow As Integer = grVwVerifyClient.FocusedRowHandle
                    If gridrow < 0 Then
                        Return
                    End If
                    lcclientcode = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clmastbase_COMCLIENTNUMBER").ToString.Trim
                    lcclientname = grVwVerifyClient.GetRowCellValue(gridrow, "clmastbase_COMCLIENTNAME").ToString.Trim
                    frminsinddco.ctxtClientCode.Text = lcclientcode
                    frminsinddco.ctxtClientName.Text = lcclientname
                    ' Marks frminsinddco as opened from this screen before it is shown modally
                    ' over this form.
                    frminsinddco.pbcalledfromverify = True
                    Dim res As Windows.Forms.DialogResult
                    res = frminsinddco.ShowDialog(Me)
                ElseIf leOption.Text = "CLIENTSAVE" Then
                    Dim gridrow As Integer = grVwVerifyClient.FocusedRowHandle
                    If gridrow < 0 Then
                        Return
                    End If
                    Dim lcclientcode As String = ""
                    Dim lcclientname As String = ""
                    lcclientcode = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clmastbase_COMCLIENTNUMBER").ToString.Trim
                    lcclientname = grVwVerifyClient.GetRowCellValue(gridrow, "clmastbase_COMCLIENTNAME").ToString.Trim
                    frminsinddco.ctxtClientCode.Text = lcclientcode
                    frminsinddco.ctxtClientName.Text = lcclientname
                    ' Unlike the branch above, this one also passes the screen's from and to dates
                    ' as their display text.
                    frminsinddco.lcfromdate = ddpfromdt.Text
                    frminsinddco.lctodate = ddptodt.Text
                    frminsinddco.ShowDialog(Me)
                ElseIf leOption.Text = "INSTITUTION" Then
                    lcissperpal = String.Empty
                    ' Single quotes in the client number are doubled so the value stays inside the
                    ' SQL string literal, e.g. O'NEIL becomes O''NEIL.
                    lcissperpal = lcissperpal & "select clmastinst.COMCLIENTNUMBER from clmastinst clmastinst where clmastinst.COMCLIENTNUMBER='" & grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clmastbase_COMCLIENTNUMBER").ToString.Replace("'", "''") & "'"
                    ' When flgenc is 1, the system date and a fresh random number are appended to
                    ' the query before EncryptSql, and GetRecord is told through flgenc which form
                    ' of query it receives.
                    If flgenc = 1 Then
                        rndno = Rnd()
                        lcissperpal = lcissperpal & ccsysdate & rndno
                        Logger.WriteLog(LogCategory.Data, "lcissperpal: " & lcissperpal)
                        lcissperpal = CommonCryptoEngine.EncryptSql(lcissperpal, "clmastinst")
                        Logger.WriteLog(LogCategory.Data, "lcissperpal: " & lcissperpal)
                    End If

                    Dim objValidate As New clsValidate

                    Dim FinalValue As String = objValidate.GetRecord(lcissperpal, flgenc)
                    ' A result of "0" opens frmclmastinst for this client as a non-modal form; any
                    ' other result takes the client-master path below.
                    If FinalValue = "0" Then
                        Dim objfrmclmastinst As New frmclmastinst
                        objfrmclmastinst.mbcalledfromverify = True
                        objfrmclmastinst.mcclientcode = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clmastbase_COMCLIENTNUMBER")
                        objfrmclmastinst.Show()
                    Else
                        ' These shared variables are set before FrmClientMaster_New is created, so
                        ' they hold this row's values when it opens.
                        flgclientsave = True
                        flgproperty = ""
                        cliententerfrom = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clmastbase_ISINSFTHMB")
                        ClientCode = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clmastbase_COMCLIENTNUMBER")
                        ClientIndCode = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clmastbase_INSCLIENTNUMBER")
                        Dim objFrmClientMaster_New As New FrmClientMaster_New
                        objFrmClientMaster_New.mnpcommonclientnumber = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "clmastbase_COMCLIENTNUMBER")
                        objFrmClientMaster_New.Show()
                    End If
                Else
                    Exit Sub
                End If
            End If

        End If
    End Sub

    Private Sub frmClientVerifyTransmit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                funcExit()
            ElseIf e.Control = True Then
                Select Case 2
                    Case 2
                        ' KeyValue holds the key code, so with Ctrl held 82, 83, 69 and 88 are R,
                        ' S, E and X. That gives Ctrl+R refresh, Ctrl+S save, Ctrl+E Excel and
                        ' Ctrl+X exit, each run through the button's own Click handler.
                        If e.KeyValue = 82 Then
                            cmdRefresh.PerformClick()
                        ElseIf e.KeyValue = 83 Then
                            cmdSave.PerformClick()
                        ElseIf e.KeyValue = 69 Then
                            cmdExcel.PerformClick()
                        ElseIf e.KeyValue = 88 Then
                            cmdExit.PerformClick()
                        End If
                End Select
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 opens the help file in the startup folder at this form's topic id.
                Help.ShowHelp(Me, Application.StartupPath & HelpFileName, HelpNavigator.TopicId, frmClientVerifyTransmitHelpId)
            End If
        Catch ex As Exception
            ' Errors from any shortcut are logged through SaveErrorLog instead of being raised to
            ' the caller.
            SaveErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub btnsendemail_Click(sender As Object, e As EventArgs) Handles btnsendemail.Click
        Dim lcboc As Boolean = False
        ' Only rows counted by RowCount under the current filter are checked here; a single row
        ' with CHK = 1 is enough to go on.
        For i = 0 To grVwVerifyClient.RowCount - 1
            If grVwVerifyClient.GetRowCellValue(i, "CHK") = 1 Then
                lcboc = True
            End If
        Next
        If lcboc Then
            funcsendemailauth()
        Else
            Dim Result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please select row to send Authorised Email", "" & Text)
        End If
    End Sub
    Private Sub funcsendemailauth()
        Try
            Dim loSmtpClient As System.Net.Mail.SmtpClient
            Dim loEmail As System.Net.Mail.MailMessage
            Dim maker As String = String.Empty
            Dim accountemail As String = String.Empty
            Dim makerid As String = String.Empty

            Dim Client As New clsValidate

            Dim makertrnid As String = String.Empty
            Dim email As String = String.Empty
            Dim mainmailbody As String = String.Empty
            Dim address As String = String.Empty
            Dim lcbocountno As Integer = 0
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Authorised Verify Client Master ?", "" & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Select Case 2
                    Case 2
                        ' Clearing the filter adds rows that were filtered out back into RowCount,
                        ' so checked rows hidden by a filter are mailed as well.
                        grVwVerifyClient.ActiveFilter.Clear()
                        For i = 0 To grVwVerifyClient.RowCount - 1
                            ' A row with CHK other than 1 leaves maker, accountemail and makerid
                            ' empty, which skips every lookup and the send for that row.
                            If grVwVerifyClient.GetRowCellValue(i, "CHK") = 1 Then
                                maker = grVwVerifyClient.GetRowCellValue(i, "clmastbase_COMCLIENTNUMBER").ToString.Trim
                            End If
                            If grVwVerifyClient.GetRowCellValue(i, "CHK") = 1 Then
                                accountemail = grVwVerifyClient.GetRowCellValue(i, "Createemail").ToString.Trim
                            End If
                            If grVwVerifyClient.GetRowCellValue(i, "CHK") = 1 Then
                                makerid = grVwVerifyClient.GetRowCellValue(i, "clmasttrn_CREATEID").ToString.Trim
                            End If
                            If maker.Trim = "" Then

                            Else
                                ' The client number is looked up as a COMUSERID in USERCOMUSER,
                                ' and the value GetRecord returns is later used as a recipient
                                ' address.
                                Dim maketrnsql As String = "SELECT * FROM USERCOMUSER WHERE COMUSERID='" & maker.Replace("'", "''") & "'"

                                If flgenc = 1 Then
                                    rndno = Rnd()
                                    maketrnsql = maketrnsql & ccsysdate & rndno
                                    Logger.WriteLog(LogCategory.Data, "lcissperpal: " & maketrnsql)
                                    maketrnsql = CommonCryptoEngine.EncryptSql(maketrnsql, "clmastinst")
                                    Logger.WriteLog(LogCategory.Data, "lcissperpal: " & maketrnsql)
                                End If
                                makertrnid = Client.GetRecord(maketrnsql, flgenc)
                            End If

                            If accountemail.Trim = "" Then

                            Else
                                Dim accounttrnsql As String = "SELECT * FROM USERCOMUSER WHERE COMUSERID='" & accountemail.Replace("'", "''") & "'"

                                If flgenc = 1 Then
                                    rndno = Rnd()
                                    accounttrnsql = accounttrnsql & ccsysdate & rndno
                                    Logger.WriteLog(LogCategory.Data, "lcissperpal: " & accounttrnsql)
                                    accounttrnsql = CommonCryptoEngine.EncryptSql(accounttrnsql, "clmastinst")
                                    Logger.WriteLog(LogCategory.Data, "lcissperpal: " & accounttrnsql)
                                End If
                                email = Client.GetRecord(accounttrnsql, flgenc)
                            End If

                            If makerid.Trim = "" Then

                            Else
                                address = makerid
                                mainmailbody = "Client Number : " & maker & ", Email : " & accountemail & ", Created By : " & makerid & "."
                            End If

                            ' A message goes out only when the row has a client number, a creator
                            ' id and at least one lookup result. For example, a checked row whose
                            ' Createemail lookup is empty but whose maker lookup succeeds still
                            ' sends, to the maker address alone.
                            If (makertrnid.Trim <> "" Or email.Trim <> "") And maker.Trim <> "" And address.Trim <> "" Then
                                WaitForm.Instance("Please Wait", Nothing) = True
                                ' A new SMTP client and message are built for each row from the
                                ' configured host, port, SSL flag and credentials, and both are
                                ' disposed after Send.
                                loSmtpClient = New System.Net.Mail.SmtpClient()
                                loSmtpClient.Credentials = New System.Net.NetworkCredential(Username, Pwd)
                                loSmtpClient.Host = host
                                loSmtpClient.Port = Port
                                loSmtpClient.EnableSsl = EnableSsl
                                loEmail = New System.Net.Mail.MailMessage()
                                loEmail.From = New System.Net.Mail.MailAddress(efrom)
                                If makertrnid.Trim <> "" Then
                                    loEmail.To.Add(New System.Net.Mail.MailAddress(makertrnid))
                                End If
                                If email.Trim <> "" Then
                                    loEmail.To.Add(New System.Net.Mail.MailAddress(email))
                                End If
                                loEmail.Subject = "Brimelin Client Verify - Final Authorisation " & maker
                                loEmail.Body = mainmailbody
                                loSmtpClient.Send(loEmail)
                                loEmail.Dispose()
                                loSmtpClient.Dispose()
                                lcbocountno = lcbocountno + 1
                            End If
                            ' Resetting every per-row value stops a later unchecked row from
                            ' reusing this row's client number or addresses.
                            maker = ""
                            accountemail = ""
                            makerid = ""
                            makertrnid = ""
                            email = ""
                            mainmailbody = ""
                            address = ""
                        Next
                        ' The wait form is hidden once after the loop, and the success box appears
                        ' only if at least one message was sent.
                        WaitForm.Instance("Please Wait", Nothing) = False
                        If lcbocountno <> 0 Then
                            Dim Result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Email Sent Successfully", "" & Text)
                            lcbocountno = 0
                        End If
                End Select
            End If
        Catch ex As Exception
            ' An exception in any row ends the whole loop, so the wait form is hidden here too
            ' before the error is logged.
            WaitForm.Instance("Please Wait", Nothing) = False
            SaveErrorLog(ex, Me)
        End Try

    End Sub
    Private Sub frmClientVerifyTransmit_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus goes to leOption when the form first appears, since that option decides what a
        ' double-click opens.
        leOption.Focus()
    End Sub
End Class
