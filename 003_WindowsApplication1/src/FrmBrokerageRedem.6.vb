' Sends a notification email about a brokerage upload step and closes the form. SendMail takes a
' recipient key from the first row of ldtbReport and looks up the To address. It looks up a CC
' address from the logged-in user's name, wraps the given message in a fixed greeting and
' sign-off, and sends it by SMTP or through Outlook depending on gsEmailMode. ldtbReport and
' goclsMasterother must both be set before SendMail runs. Option Compare Text makes the string
' comparisons here, including Select Case, ignore case.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports System.Net.Mail

Partial Public Class FrmBrokerageRedem
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Picks the subject line. Any caption other than the four listed leaves Subject unset.
    ''' </summary>
    Dim lsFormCaption As String
    ''' <summary>
    ''' Must hold at least one row with BROKERDAR_TABLENAME before SendMail. Otherwise Rows(0)
    ''' throws, and the Catch block reports the error.
    ''' </summary>
    Dim ldtbReport As DataTable
    ''' <summary>
    ''' Builds the SQL text for both lookups, and its gcConn is disposed when the form exits.
    ''' </summary>
    Dim goclsMasterother As TORVEDOR.clsMasterother

    ''' <summary>
    ''' lcBodyMess sits between the fixed greeting and sign-off. Failures are shown to the user
    ''' instead of being thrown to the caller.
    ''' </summary>
    Public Sub SendMail(ByVal lcBodyMess As String)
        Try
            Dim lsSQLX As String = String.Empty
            Dim lsMailTo As String
            Dim llData As DataTable
            Dim lsErr As String
            Dim lsEmailTo As String
            Dim i As Integer
            Dim lsItem As String
            Dim lsEmailCC As String
            Dim objMessage As Object
            Dim loRecipient As Object
            Dim lbSent As Boolean

            ' The value from the first report row becomes the key for the recipient lookup in mode
            ' 8.
            lsMailTo = ldtbReport.Rows(0).Item("BROKERDAR_TABLENAME").ToString.Trim
            lsSQLX = goclsMasterother.getmBrokerageRedem(goclsLogin, 8, "", "", "", "", 0, "", lsMailTo, Nothing)
            llData = New DataTable
            lsErr = String.Empty
            llData = gFns.LoadSQLReadOnlyWithAccess(lsSQLX, gsUserName, gsPassword, gsDataSource(0), lsErr, Nothing)
            ' A Nothing result means the load failed, so lsErr is shown. An empty table means no
            ' recipient was found. In both cases no mail is built.
            If Not llData Is Nothing Then
                If llData.Rows.Count = 0 Then
                    XtraMessageBox.Show("E_RECEIVER_MAIL" & Me.Text)
                    Exit Sub
                End If
            Else
                XtraMessageBox.Show(lsErr)
                Exit Sub
            End If

            ' Only the first row's BRP_EMAIL is used. It may list several addresses separated by
            ' commas or semicolons, and both send paths split it.
            lsEmailTo = llData.Rows(0).Item("BRP_EMAIL")

            ' Mode 1 is keyed on the trimmed, upper-cased user name and yields the CC address.
            lsSQLX = goclsMasterother.getmBrokerageRedem(goclsLogin, 1, gsUserName.Trim.ToUpper, "", "", "", 0, "", "", gsUserCCEmail)
            llData = New DataTable
            lsErr = String.Empty
            llData = gFns.LoadSQLReadOnlyWithAccess(lsSQLX, gsUserName, gsPassword, gsDataSource(0), lsErr, gsUserCCEmail)


            lsEmailCC = String.Empty
            ' With no matching row, lsEmailCC stays empty and no CC is added later.
            If llData.Rows.Count > 0 Then
                lsEmailCC = llData.Rows(0).Item("BRP_EMAIL")
            End If


            ' Created in both modes but only filled and sent on the CDO path.
            Dim objMail As New MailMessage

            ' "CDO" sends through System.Net.Mail, and any other value drives Outlook. Both
            ' branches build the same subject and body text.
            If gsEmailMode = "CDO" Then
                Select Case lsFormCaption
                    Case "Brokerage Rates Upload"
                        objMail.Subject = "Aktualisierung der Maklergebühr zur Auftragswiederholung in CRM"
                    Case "Voucher Upload (Year End)", "Deletion of Uploaded Voucher", "Payout Calculation"
                        objMail.Subject = " Jahresabschluss wurde abgeschlossen. Prämienberechnung wurde vorgenommen und Hochladen dauert wenige Minuten auf"
                End Select

                ' Built as plain text with line breaks, then converted for HTML on the CDO path.
                objMail.Body = "Liebe Kolleginnen, liebe Kollegen," & Environment.NewLine
                objMail.Body &= vbCrLf
                objMail.Body &= "Folgende Informationen teilt Ihnen Ihre Brightfield App-Abteilung mit" & vbCrLf & lcBodyMess & Environment.NewLine
                objMail.Body &= vbCrLf
                objMail.Body &= vbCrLf
                objMail.Body &= vbCrLf
                objMail.Body &= vbCrLf
                objMail.Body &= "Mit freundlichen Grüßen" & vbCrLf & "Ihr Brightfield App-Team" & vbCrLf
            Else
                ' objMessage is declared As Object, so Subject, Body and Recipients are bound at
                ' run time.
                Dim objOutlook As Microsoft.Office.Interop.Outlook.Application
                objOutlook = New Microsoft.Office.Interop.Outlook.Application
                objMessage = objOutlook.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
                Select Case lsFormCaption
                    Case "Brokerage Rates Upload"
                        objMessage.Subject = "Aktualisierung der Maklergebühr zur Auftragswiederholung in CRM"
                    Case "Voucher Upload (Year End)", "Deletion of Uploaded Voucher", "Payout Calculation"
                        objMessage.Subject = " Jahresabschluss wurde abgeschlossen. Prämienberechnung wurde vorgenommen und Hochladen dauert wenige Minuten auf"
                End Select

                objMessage.Body = "Liebe Kolleginnen, liebe Kollegen," & Environment.NewLine
                objMessage.Body &= vbCrLf
                objMessage.Body &= "Folgende Informationen teilt Ihnen Ihre Brightfield App-Abteilung mit" & vbCrLf & lcBodyMess & Environment.NewLine
                objMessage.Body &= vbCrLf
                objMessage.Body &= vbCrLf
                objMessage.Body &= vbCrLf
                objMessage.Body &= vbCrLf
                objMessage.Body &= "Mit freundlichen Grüßen" & vbCrLf & "Ihr Brightfield App-Team" & vbCrLf
            End If

            If gsEmailMode = "CDO" Then
                ' The sender is the user's own address, while the SMTP credentials come from
                ' gsEmailLogin.
                objMail.From = New MailAddress(gsUserEmail)
                ' This path splits on commas and semicolons, skipping empty entries.
                Dim myEmailTo() As String = lsEmailTo.Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                For j As Integer = 0 To myEmailTo.Length - 1
                    If Not String.IsNullOrWhiteSpace(myEmailTo(j)) Then
                        objMail.To.Add(New MailAddress(myEmailTo(j).Trim))
                    End If
                Next
                ' The CC value is added as one address and is not split on delimiters.
                If Not String.IsNullOrWhiteSpace(lsEmailCC) Then
                    objMail.CC.Add(New MailAddress(lsEmailCC))
                End If
                objMail.IsBodyHtml = True
                ' Each vbLf becomes <br> so line breaks show once IsBodyHtml is set. For example,
                ' "a" & vbCrLf & "b" becomes "a" & vbCr & "<br>b", and HTML rendering ignores the
                ' leftover CR.
                objMail.Body = objMail.Body.Replace(vbLf, "<br>")

                ' The Using blocks dispose the message and the client after Send, including when
                ' Send throws.
                Using objMail
                    Using smtpClient As SmtpClient = New SmtpClient()
                        smtpClient.Credentials = New System.Net.NetworkCredential(gsEmailLogin, gsEmailPassword)
                        smtpClient.Host = gsEmailSMTP
                        smtpClient.Port = giEmailPort
                        smtpClient.EnableSsl = gbEmailSsl
                        smtpClient.Send(objMail)
                    End Using
                End Using

                lbSent = True
            Else
                Dim loOutLookItems As Object

                loOutLookItems = objMessage.Attachments

                ' Walks the list by hand, accepting either comma or semicolon. The nearer of the
                ' two delimiters ahead of i ends the item. Setting i to the delimiter position
                ' lets Next step just past it. For "a@x,b@y": the first pass takes Mid(s,1,3) =
                ' "a@x" and sets i = 4, then i = 5 finds no delimiter, so "b@y" is added and the
                ' loop ends.
                For i = 1 To Len(lsEmailTo)
                    If InStr(i, lsEmailTo, ",", CompareMethod.Text) > 0 AndAlso (InStr(i, lsEmailTo, ";", CompareMethod.Text) = 0 OrElse InStr(i, lsEmailTo, ",", CompareMethod.Text) < InStr(i, lsEmailTo, ";", CompareMethod.Text)) Then
                        lsItem = Mid(lsEmailTo, i, InStr(i, lsEmailTo, ",", CompareMethod.Text) - i)

                        loRecipient = objMessage.Recipients.Add(lsItem)
                        i = InStr(i, lsEmailTo, ",", CompareMethod.Text)
                    ElseIf InStr(i, lsEmailTo, ";", CompareMethod.Text) > 0 Then
                        lsItem = Mid(lsEmailTo, i, InStr(i, lsEmailTo, ";", CompareMethod.Text) - i)
                        loRecipient = objMessage.Recipients.Add(lsItem)
                        i = InStr(i, lsEmailTo, ";", CompareMethod.Text)
                    Else
                        lsItem = Mid(lsEmailTo, i)
                        loRecipient = objMessage.Recipients.Add(lsItem)
                        Exit For
                    End If
                Next
                ' The message is sent through Outlook first, then the item is displayed.
                objMessage.Send()
                objMessage.Display()
            End If
        Catch ex As Exception
            ' Errors from the lookups, malformed addresses (MailAddress rejects bad formats) or
            ' the SMTP send end here, and SendMail returns normally.
            ShowError(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Runs the cleanup in this order: a collection pass, suppressing this form's finalizer,
    ''' disposing and closing the form, and finally disposing the shared connection.
    ''' </summary>
    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        GC.Collect()
        GC.SuppressFinalize(Me)
        Me.Dispose(True)
        Me.Close()
        goclsMasterother.gcConn.Dispose()
    End Sub

End Class
