' Sends report e-mails from this form for the report type chosen in CboReportType, either through
' System.Net.Mail SMTP when modGlobal.strEmailType is "GS" or through a late-bound Outlook mail
' item otherwise. The click handler first loads the configured recipient list from the database,
' then builds a subject and HTML body for the report type, and finally sends, attaching
' strAttachmentPath when it is set. "Attendance Summary" and "MOM Attendance (Excel)" hand the
' work to EmailAttendanceSummary and EmailMOMAttendance and return early. "Attendance Bulk Upload
' Status" sends one message per selected grid row and records each send with a SQL statement.
' Option Compare Text makes every = and <> string test here ignore case, including the
' report-type, e-mail-type and client-code checks.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class FrmEmailSending
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs in four phases: recipient lookup, transport setup, per-report subject and body, then
    ''' the send. Any exception not caught inside, such as a failed COM creation, a bad address or
    ''' an SMTP error, ends the whole click in the outer Catch and shows its message.
    ''' </summary>
    Private Sub btnEmail_Click(sender As Object, e As EventArgs) Handles btnEmail.Click
        ' Late-bound Outlook mail item. It is only assigned when the e-mail type is not "GS", and
        ' every later use sits in the non-"GS" branch of the same test.
        Dim objOutlookMail As Object
        ' Comma-separated list of configured addresses, read from the first row's MAILADDRESS. It
        ' is filled only for report types that pass the first If, which includes "Attendance Bulk
        ' Upload Status", where it becomes the Bcc.
        Dim StrEmailto As String
        ' Per-row To address used by the bulk upload path. It is also spliced into that path's
        ' record statement.
        Dim strServertto As String
        Dim objAttachments As Object
        Dim objRecipient As Object
        Dim i As Integer
        Dim strAddress As String
        Dim Email As Boolean
        Dim mail As System.Net.Mail.MailMessage
        Try

            ' Both summary-style report types skip the recipient lookup. "Attendance Summary"
            ' leaves all sending to EmailAttendanceSummary, and the MOM case returns after
            ' EmailMOMAttendance, so StrEmailto is never read for either.
            If CboReportType.Text <> "MOM Attendance (Excel)" And CboReportType.Text <> "Attendance Summary" Then

                Dim strEmailSql As String = String.Empty
                ' Builds the query text that fetches the mail configuration for this report type
                ' and client code. The numeric argument selects the lookup kind and differs from
                ' the per-row lookup used later.
                strEmailSql = objUtility.getEmailsending(modGlobal.objConnection, 14, "", "", CboReportType.Text.Trim(), modGlobal.strClientCode, 0)
                Dim dt As New DataTable
                Dim strError As String = String.Empty

                ' When the assembly's product name is "MCN_3_0", the shared module globals for
                ' server, database and first port are overwritten before querying. The change
                ' stays in effect for every later query in the process, not just this one.
                If (Application.ProductName.Trim = "MCN_3_0") Then
                    modGlobal.strServerName = "localhost"
                    modGlobal.strDatabaseName = "CCMV30"
                    modGlobal.strServerPort(0) = "5250"
                End If

                ' GetDataTable signals failure by returning Nothing, in which case strError
                ' carries the text shown in the next step.
                dt = modDatabase.GetDataTable(strEmailSql, modGlobal.strServerName, modGlobal.strDatabaseName, modGlobal.strServerPort(0), strError, modGlobal.strClientCode)

                If dt Is Nothing Then
                    XtraMessageBox.Show(strError, Text)
                    Exit Sub
                End If
                If (Not dt Is Nothing) Then
                    ' A successful query with no rows means no configuration exists for this
                    ' report, so nothing is sent.
                    If (dt.Rows.Count = 0) Then
                        XtraMessageBox.Show("Email Configuration Setup Pending in " & Me.Text)
                        Exit Sub
                    End If
                End If
                Dim dr As DataRow
                ' Only the first row is used, so several recipients must sit in one
                ' comma-separated MAILADDRESS value rather than in several rows.
                dr = dt.Rows(0)

                ' A blank first-row address is treated the same as a missing row.
                If dr("MAILADDRESS").ToString.Trim = "" Then
                    Dim dlgResult As DialogResult = XtraMessageBox.Show("Email Configuration Setup Pending in " & Me.Text)
                    Exit Sub
                Else
                    StrEmailto = dt.Rows(0)("MAILADDRESS")
                End If
            End If

            ' This message object is used by the "GS" paths of the standard reports. The bulk
            ' upload loop disposes it and replaces it for each row.
            mail = New System.Net.Mail.MailMessage

            ' The Outlook item is only created for the non-"GS" mode and only for report types
            ' that build their mail in this method. If Outlook cannot be created, the COM error
            ' reaches the outer Catch.
            If modGlobal.strEmailType <> "GS" And CboReportType.Text <> "Attendance Summary" And CboReportType.Text <> "Attendance Bulk Upload Status" Then
                objOutlookMail = CreateObject("Outlook.Application").CreateItem(0)
            End If

            ' EmailPDFReportAdd runs only for the standard reports that are sent at the end of
            ' this method. Those sends then attach strAttachmentPath when it is not Nothing.
            If CboReportType.Text <> "Attendance Summary" And CboReportType.Text <> "MOM Attendance (Excel)" And CboReportType.Text <> "Attendance Bulk Upload Status" Then
                EmailPDFReportAdd()
            End If

            ' Each standard case writes the same subject and body either to mail ("GS") or to
            ' objOutlookMail, keyed on the same strEmailType test used when the Outlook item was
            ' created.
            Select Case CboReportType.Text
                Case "Leave Balance Report"
                    If modGlobal.strEmailType = "GS" Then
                        ' The "MM/dd/yyyy" custom format puts month first and uses the current
                        ' culture's date separator in place of "/". For example, 5 March 2024
                        ' becomes "03/05/2024" under a culture whose separator is "/".
                        mail.Subject = "Leave Balance from " & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        mail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        ' The "<br />" tags render as line breaks because IsBodyHtml is set to
                        ' True before sending.
                        mail.Body = mail.Body & "<br />"
                        mail.Body = mail.Body & "" & System.Environment.NewLine
                        mail.Body = mail.Body & "<br />"
                        mail.Body = mail.Body & "" & System.Environment.NewLine
                        mail.Body = mail.Body & "<br />"
                    Else
                        objOutlookMail.Subject = "Leave Balance from " & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        objOutlookMail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        objOutlookMail.Body = objOutlookMail.Body & "<br />"
                        objOutlookMail.Body = objOutlookMail.Body & "" & System.Environment.NewLine
                        objOutlookMail.Body = objOutlookMail.Body & "<br />"
                        objOutlookMail.Body = objOutlookMail.Body & "" & System.Environment.NewLine
                    End If

                Case "Late Details"
                    If modGlobal.strEmailType = "GS" Then
                        mail.Subject = "Late Details from " & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        mail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        mail.Body = mail.Body & "<br />"
                        mail.Body = mail.Body & "" & System.Environment.NewLine
                    Else
                        objOutlookMail.Subject = "Late Details from " & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        objOutlookMail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        objOutlookMail.Body = objOutlookMail.Body & "<br />"
                        objOutlookMail.Body = objOutlookMail.Body & "" & System.Environment.NewLine
                    End If

                Case "Early Exit Details"
                    If modGlobal.strEmailType = "GS" Then
                        mail.Subject = "Early Exit Details from " & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        mail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        mail.Body = mail.Body & "<br />"
                        mail.Body = mail.Body & "" & System.Environment.NewLine
                    Else
                        objOutlookMail.Subject = "Early Exit Details from " & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        objOutlookMail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        objOutlookMail.Body = objOutlookMail.Body & "<br />"
                        objOutlookMail.Body = objOutlookMail.Body & "" & System.Environment.NewLine
                    End If

                Case "Attendance Summary"
                    ' Loops over every grid row and mails each one whose isSelected cell reads as
                    ' 1. The comparison converts the trimmed text to a number, so "1" matches,
                    ' while non-numeric text throws and ends in the outer Catch.
                    For intRow As Integer = 0 To GrVwMain.RowCount - 1
                        If GrVwMain.GetRowCellValue(intRow, "isSelected").ToString.Trim = 1 Then EmailAttendanceSummary(intRow)
                    Next
                    XtraMessageBox.Show("", "" & Text)
                    ' Returns here, so the shared send code below never runs for this report type.
                    Exit Sub

                Case "OT Details"
                    If modGlobal.strEmailType = "GS" Then
                        mail.Subject = "OT Details from " & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        mail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        mail.Body = mail.Body & "<br />"
                        mail.Body = mail.Body & "" & System.Environment.NewLine
                    Else
                        objOutlookMail.Subject = "OT Details from " & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        objOutlookMail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        objOutlookMail.Body = objOutlookMail.Body & "<br />"
                        objOutlookMail.Body = objOutlookMail.Body & "" & System.Environment.NewLine
                    End If

                Case "MOM Attendance (Excel)"
                    If modGlobal.strEmailType = "GS" Then
                        mail.Subject = "" & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        mail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        mail.Body = mail.Body & "<br />"
                        mail.Body = mail.Body & "" & System.Environment.NewLine
                    Else
                        objOutlookMail.Subject = "" & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        objOutlookMail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        objOutlookMail.Body = objOutlookMail.Body & "<br />"
                        objOutlookMail.Body = objOutlookMail.Body & "" & System.Environment.NewLine
                    End If
                    ' The subject and body built just above are not sent by this method.
                    ' EmailMOMAttendance does the sending, and the method then returns.
                    EmailMOMAttendance()
                    Dim dlgResult As DialogResult = XtraMessageBox.Show("", "" & Text)
                    Exit Sub

                Case "Leave Details"
                    If modGlobal.strEmailType = "GS" Then
                        mail.Subject = "Leave Details from " & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        mail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        mail.Body = mail.Body & "<br />"
                        mail.Body = mail.Body & "" & System.Environment.NewLine
                    Else
                        objOutlookMail.Subject = "Leave Details from " & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        objOutlookMail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        objOutlookMail.Body = objOutlookMail.Body & "<br />"
                        objOutlookMail.Body = objOutlookMail.Body & "" & System.Environment.NewLine
                    End If

                ' The subject and body here reuse CboReportType.Text itself in place of a fixed
                ' title.
                Case "", "", "", ""
                    If modGlobal.strEmailType = "GS" Then
                        mail.Subject = CboReportType.Text & " from " & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        mail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        mail.Body = mail.Body & "<br />"
                        mail.Body = mail.Body & "" & CboReportType.Text & System.Environment.NewLine
                    Else
                        objOutlookMail.Subject = CboReportType.Text & " from " & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        objOutlookMail.Body = "Dear Sir/Madam," & System.Environment.NewLine
                        objOutlookMail.Body = objOutlookMail.Body & "<br />"
                        objOutlookMail.Body = objOutlookMail.Body & "" & CboReportType.Text & System.Environment.NewLine
                    End If

                Case "Attendance Bulk Upload Status"
                    Dim myDs As Object = Nothing
                    Dim dtmain As New DataTable
                    Dim dt As New DataTable
                    Dim dtmain1 As New DataTable
                    Dim drSelected() As DataRow

                    ' dtmain1 takes the grid control's data source, while the selection below is
                    ' read from the view's DataView.
                    dtmain1 = GrConMain.DataSource

                    Dim intSelRow As Integer
                    ' For each checked row, the grid's DataView is converted to a fresh table and
                    ' all rows with isSelected = 1 are collected into myDs. The result is the same
                    ' whichever checked row triggers it, so the last pass wins. If no row is
                    ' checked, dtmain stays the empty table created above.
                    For intSelRow = 0 To GrVwMain.RowCount - 1
                        If GrVwMain.GetRowCellValue(intSelRow, "isSelected") = 1 Then
                            dtmain = TryCast(GrVwMain.DataSource, DataView).ToTable()
                            Dim rows = dtmain.Rows
                            ' Field(Of Integer) requires the isSelected column to hold integers. A
                            ' DBNull or a value of another type throws InvalidCastException.
                            Dim filteredRows = rows.Cast(Of DataRow)().Where(Function(row) row.Field(Of Integer)("isSelected") = 1).Select(Function(row) row)
                            Dim arr = filteredRows.ToArray()
                            myDs = arr
                        End If
                    Next
                    ' OrElse stops before the late-bound Length call when myDs is Nothing. After
                    ' the message, control falls through, and the empty dtmain then leads to the
                    ' "No Data found" exit below.
                    If myDs Is Nothing OrElse myDs.Length = 0 Then
                        modGlobal.ShowMessage("Atleast One Row Must be selected", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                        GrVwMain.Focus()
                    End If

                    drSelected = dtmain.Select("")
                    ' CopyToDataTable throws on an empty row sequence, so it is only called when
                    ' dtmain has rows. Otherwise dt stays the empty table from above.
                    If dtmain.Rows.Count > 0 Then
                        dt = drSelected.CopyToDataTable
                    End If

                    ' This is the exit taken when nothing was checked, or when the copied
                    ' selection is empty.
                    If dt.Rows.Count = 0 Then
                        Dim dlgResult As DialogResult = XtraMessageBox.Show("No Data found to Export...", Text)
                        Exit Sub
                    End If

                    ' Sends one separate message per row of dt. The loop reuses the method-level
                    ' i, which the Outlook branch further down also uses, but that branch is never
                    ' reached from this case.
                    For i = 0 To dt.Rows.Count - 1
                        ' Disposing before each new message releases the previous row's message
                        ' and its attachments. The first pass disposes the unused message created
                        ' at the top.
                        mail.Dispose()
                        mail = New System.Net.Mail.MailMessage
                        ' The bulk upload mail carries an "Attendance Summary" subject with the
                        ' same date range format as the other reports.
                        mail.Subject = "Attendance Summary from " & ddpFromdate.DateTime.ToString("MM/dd/yyyy") & " To " & ddpTodate.DateTime.ToString("MM/dd/yyyy")
                        mail.Body = ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        ' Values from the current row are spliced directly into the HTML body
                        ' text, without encoding.
                        mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                        mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                        mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""

                        ' Six blocks of the same shape follow. Each appends its section only when
                        ' its guard over the current row's values holds, and its inner If chooses
                        ' which of two row values is written.
                        If Trim(dt.Rows(i)("").ToString) <> "" And dt.Rows(i)("").ToString <> dt.Rows(i)("").ToString Then
                            mail.Body = mail.Body & ""
                            mail.Body = mail.Body & ""
                            mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            If dt.Rows(i)("").ToString <> dt.Rows(i)("").ToString Then
                                mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            Else
                                mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            End If
                            mail.Body = mail.Body & ""
                        End If

                        If dt.Rows(i)("").ToString <> "" And dt.Rows(i)("").ToString <> dt.Rows(i)("").ToString Then
                            mail.Body = mail.Body & ""
                            mail.Body = mail.Body & ""
                            mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            If dt.Rows(i)("").ToString <> dt.Rows(i)("").ToString Then
                                mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            Else
                                mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            End If
                            mail.Body = mail.Body & ""
                        End If

                        If Trim(dt.Rows(i)("").ToString) <> "" And dt.Rows(i)("").ToString <> dt.Rows(i)("").ToString Then
                            mail.Body = mail.Body & ""
                            mail.Body = mail.Body & ""
                            mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            If dt.Rows(i)("").ToString <> dt.Rows(i)("").ToString Then
                                mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            Else
                                mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            End If
                            mail.Body = mail.Body & ""
                        End If

                        If Trim(dt.Rows(i)("").ToString) <> "" And dt.Rows(i)("").ToString <> dt.Rows(i)("").ToString Then
                            mail.Body = mail.Body & ""
                            mail.Body = mail.Body & ""
                            mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            If dt.Rows(i)("").ToString <> dt.Rows(i)("").ToString Then
                                mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            Else
                                mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            End If
                            mail.Body = mail.Body & ""
                        End If

                        If Trim(dt.Rows(i)("").ToString) <> "" And dt.Rows(i)("").ToString <> dt.Rows(i)("").ToString Then
                            mail.Body = mail.Body & ""
                            mail.Body = mail.Body & ""
                            mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            If dt.Rows(i)("").ToString <> dt.Rows(i)("").ToString Then
                                mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            Else
                                mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            End If
                            mail.Body = mail.Body & ""
                        End If

                        If Trim(dt.Rows(i)("").ToString) <> "" And dt.Rows(i)("").ToString <> dt.Rows(i)("").ToString Then
                            mail.Body = mail.Body & ""
                            mail.Body = mail.Body & ""
                            mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            If dt.Rows(i)("").ToString <> dt.Rows(i)("").ToString Then
                                mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            Else
                                mail.Body = mail.Body & "" & dt.Rows(i)("").ToString & ""
                            End If
                            mail.Body = mail.Body & ""
                        End If

                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""
                        mail.Body = mail.Body & ""

                        ' MailAddress parses strMailFrom on every row. An invalid value throws
                        ' FormatException, which aborts the whole loop in the outer Catch.
                        mail.From = New System.Net.Mail.MailAddress(modGlobal.strMailFrom)

                        ' Inside this case the report type is always "Attendance Bulk Upload
                        ' Status", so the per-row lookup branch is the one that runs.
                        If (CboReportType.Text = "Attendance Bulk Upload Status") Then
                            Dim strEmail As String = String.Empty
                            ' PSID is converted with CInt, so a row whose PSID is not integer text
                            ' throws. The loop then stops, leaving the earlier rows already mailed
                            ' and the later ones unsent.
                            strEmail = objUtility.getEmailsending(modGlobal.objConnection, 16, "", "", CboReportType.Text.Trim, modGlobal.strClientCode, CInt(dt.Rows(i)("PSID").ToString))
                            Dim dtEmails As New DataTable
                            Dim strError As String = String.Empty
                            ' Repeats the same global server override before each per-row query.
                            If (Application.ProductName.Trim = "MCN_3_0") Then
                                modGlobal.strServerName = "localhost"
                                modGlobal.strDatabaseName = "CCMV30"
                                modGlobal.strServerPort(0) = "5250"
                            End If

                            dtEmails = modDatabase.GetDataTable(strEmail, modGlobal.strServerName, modGlobal.strDatabaseName, modGlobal.strServerPort(0), strError, modGlobal.strClientCode)
                            ' A failed lookup stops the loop at this row. Messages sent for
                            ' earlier rows are neither recalled nor reported as sent.
                            If dtEmails Is Nothing Then
                                XtraMessageBox.Show(strError, Text)
                                Exit Sub
                            End If
                            ' Safe to read Rows.Count here because the Nothing case has already
                            ' exited.
                            Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "Email Count From sp_reports for mail attachment." & dtEmails.Rows.Count)
                            If dtEmails IsNot Nothing Then
                                If dtEmails.Rows.Count = 0 Then
                                    Dim dlgResult As DialogResult = XtraMessageBox.Show("Email Configuration Setup Pending in " & Me.Text)
                                    Exit Sub
                                End If
                            End If

                            ' Only the first row's TOADDR is used as the single To address for
                            ' this row.
                            If dtEmails.Rows(0)("TOADDR").ToString.Trim = "" Then
                                Dim dlgResult As DialogResult = XtraMessageBox.Show("Email Configuration Setup Pending in " & Me.Text)
                                Exit Sub
                            End If
                            strServertto = dtEmails.Rows(0)("TOADDR")
                            Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "Email sent to :" & strServertto)
                            Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "Email sent cc :" & StrEmailto)
                            ' The row-specific address goes in To, while the configured StrEmailto
                            ' goes in Bcc. Bcc receives the whole StrEmailto string as one
                            ' MailAddress rather than splitting it on commas as the other paths
                            ' do.
                            mail.To.Add(New System.Net.Mail.MailAddress(strServertto))
                            mail.Bcc.Add(New System.Net.Mail.MailAddress(StrEmailto))
                        Else
                            Dim strAllTo() As String = StrEmailto.Split(",")
                            For intTo As Integer = 0 To strAllTo.Length - 1
                                mail.To.Add(New System.Net.Mail.MailAddress(strAllTo(intTo)))
                            Next
                        End If
                        Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "Mail Added")

                        ' HTML mode is needed for the markup in the body to render.
                        mail.IsBodyHtml = True

                        ' EmailPDFReportAdd is skipped for this report type, so any file attached
                        ' here is whatever path strAttachmentPath already holds on the form.
                        If strAttachmentPath IsNot Nothing Then
                            mail.Attachments.Add(New System.Net.Mail.Attachment(strAttachmentPath))
                        End If

                        Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "Email send start")
                        ' A new SmtpClient is configured from the module-wide SMTP settings for
                        ' each row and disposed by Using after its send. Send is synchronous, and
                        ' its exceptions reach the outer Catch.
                        Using emlSmtp As New System.Net.Mail.SmtpClient
                            Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "Email send start SmtpClient")
                            emlSmtp.Credentials = New System.Net.NetworkCredential(modGlobal.strSmtpUser, modGlobal.strSmtpPassword)
                            emlSmtp.Host = modGlobal.strSmtpHost
                            emlSmtp.Port = modGlobal.intSmtpPort
                            emlSmtp.EnableSsl = modGlobal.blnEnableSsl
                            emlSmtp.Send(mail)

                            Email = True

                            ' These log lines run only after a successful send, since a failed
                            ' Send leaves the block by exception.
                            Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "Email Credentials : " & modGlobal.strSmtpUser)
                            Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "Email Credentials User : " & "********")
                            Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "Email Host : " & emlSmtp.Host)
                            Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "Email Port : " & modGlobal.intSmtpPort)
                            Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "Email Port : " & emlSmtp.EnableSsl)
                        End Using

                        ' Single quotes are removed only after sending, so the recipient gets the
                        ' original text. The stripped body is what gets logged and spliced into
                        ' the record statement below.
                        mail.Body = mail.Body.Replace("'", "")
                        Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "mail.Body Data : " & mail.Body)
                        Dim strEncriptsql As String = ""
                        ' The record statement text combines the row's PSID, the To address, the
                        ' stripped body and modGlobal.strServerName.
                        strEncriptsql = "" & dt.Rows(i)("PSID").ToString & "" & strServertto & "" & 0 & "" & mail.Body & "" & 0 & "" & modGlobal.strServerName & ""
                        ' Only the "GPB" client code, matched in any letter case under Option
                        ' Compare Text, gets the random suffix and the EncryptSql step. Other
                        ' clients pass the plain text to ExecuteScalar.
                        If modGlobal.strClientCode = "GPB" Then
                            ' Rnd returns a Single in the range [0, 1). It is stored in the
                            ' module-wide strRandomKey, converted to that field's type, and
                            ' appended after "##".
                            modGlobal.strRandomKey = Rnd()
                            strEncriptsql = strEncriptsql & "##" & modGlobal.strRandomKey
                            Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "strEncriptsql : " & strEncriptsql)
                            ' The whole statement text, suffix included, is replaced by the output
                            ' of EncryptSql, and that output is what ExecuteScalar receives.
                            strEncriptsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strEncriptsql, "GPB")
                            Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "strEncriptsql : " & strEncriptsql)
                        End If
                        Dim MsgId As Integer = 0
                        ' A failure to record the send is logged and swallowed, so the loop
                        ' continues with the next row even though the mail for this row has
                        ' already gone out.
                        Try
                            ' CInt turns a Nothing result into 0 but throws on DBNull or
                            ' non-numeric values. Such a throw lands in the Catch just below.
                            MsgId = CInt(modDatabase.ExecuteScalar(strEncriptsql, Nothing))
                        Catch ex As Exception
                            Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "Message Id Error : " & ex.Message)
                            Logger.WriteLog(CCMService.Common.LogCategory.ServiceDetails, "Message Id Stack Trace Error : " & ex.StackTrace)
                        End Try
                    Next
                    ' Disposes the message built for the last row.
                    mail.Dispose()
                    XtraMessageBox.Show("Email Sent Successfully", "" & Text)
                    ' Reuses the clear button's handler to reset the form after all rows are sent.
                    ' Afterwards the method falls through the End Select, where the bulk upload
                    ' type is excluded from the final send block.
                    btnClear_Click(sender, e)

                Case Else
                    ' Report types with no case above are not sent at all.
                    Dim dlgResult As DialogResult = XtraMessageBox.Show("" & Text)
                    Exit Sub
            End Select

            ' Only the standard report cases reach this final send. Summary and MOM returned
            ' earlier, and the bulk upload rows were sent inside their own case.
            If CboReportType.Text <> "Attendance Summary" And CboReportType.Text <> "MOM Attendance (Excel)" And CboReportType.Text <> "Attendance Bulk Upload Status" Then
                If modGlobal.strEmailType = "GS" Then

                    mail.From = New System.Net.Mail.MailAddress(modGlobal.strMailFrom)

                    Dim StrAllTo() As String = StrEmailto.Split(",")
                    For intTo As Integer = 0 To StrAllTo.Length - 1
                        mail.To.Add(New System.Net.Mail.MailAddress(StrAllTo(intTo)))
                    Next

                    mail.IsBodyHtml = True
                    ' The file at strAttachmentPath must exist when the Attachment is created, or
                    ' the constructor throws before anything is sent.
                    If strAttachmentPath IsNot Nothing Then
                        mail.Attachments.Add(New System.Net.Mail.Attachment(strAttachmentPath))
                    End If

                    Using emlSmtp As New System.Net.Mail.SmtpClient
                        emlSmtp.Credentials = New System.Net.NetworkCredential(modGlobal.strSmtpUser, modGlobal.strSmtpPassword)
                        emlSmtp.Host = modGlobal.strSmtpHost
                        emlSmtp.Port = modGlobal.intSmtpPort
                        emlSmtp.EnableSsl = modGlobal.blnEnableSsl
                        emlSmtp.Send(mail)
                    End Using
                    ' The message is disposed only after a successful send. A failed send jumps to
                    ' the outer Catch instead.
                    mail.Dispose()
                    Email = True
                Else
                    ' The Outlook path attaches strAttachmentPath through the item's late-bound
                    ' Attachments collection.
                    objAttachments = objOutlookMail.Attachments
                    objAttachments.Add(strAttachmentPath, , 1, "")

                    For i = 1 To Len(StrEmailto)
                        If InStr(i, StrEmailto, ",") > 0 Then
                            strAddress = Mid(StrEmailto, i, InStr(i, StrEmailto, ",") - i)
                            objRecipient = objOutlookMail.Recipients.Add(strAddress)
                            ' Setting i to the comma's position lets Next step just past the comma
                            ' to the start of the next address.
                            i = InStr(i, StrEmailto, ",")
                        ElseIf InStr(i, StrEmailto, ",") > 0 Then
                            strAddress = Mid(StrEmailto, i, InStr(i, StrEmailto, "") - i)
                            objRecipient = objOutlookMail.Recipients.Add(strAddress)
                            i = InStr(i, StrEmailto, "")
                        Else
                            ' The final address is the rest of the string from i. Leaving the loop
                            ' here stops the counter from revisiting its characters.
                            strAddress = Mid(StrEmailto, i)
                            objRecipient = objOutlookMail.Recipients.Add(strAddress)
                            Exit For
                        End If
                    Next
                    ' The item is saved before it is sent.
                    objOutlookMail.Save()
                    objOutlookMail.Send()
                End If
                ' The success message follows both the SMTP and the Outlook paths, after their
                ' sends have returned without throwing.
                XtraMessageBox.Show("Email Sent Successfully", "" & Text)
                Exit Sub
            End If

        Catch ex As Exception
            ' Every unhandled failure in the handler ends here with only its message shown. Any
            ' messages already sent, for example earlier bulk upload rows, are not rolled back.
            modGlobal.ShowErrorMessage(ex.Message, Me)
        End Try
    End Sub

End Class
