' Sends an email notice that a client master record was modified, addressed to the account email
' looked up for the current user as the record's modification user. A SQL query is built, tagged
' with a random number and encrypted when the database type is SQL, then passed to
' clsValidate.GetRecord for the address. The message is assembled from the form's number and
' client name, and mail goes out only after the user confirms. Sending uses SMTP or Outlook, with
' a wait form shown around it. Option Compare Text makes every string comparison here ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports WindowsApplication1.TORVEDOR

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports System.Net.Mail
Imports CCMService.Common

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub sendemail()
        Try
            Dim ToEmail As String = String.Empty
            Dim UnderwriterEmail As String = String.Empty
            Dim PremiumEmail As String = String.Empty
            Dim Procode As String = String.Empty
            Dim MsgChk As Boolean = False
            Dim Ow As New clsValidate
            ' Doubling apostrophes keeps the user name one SQL literal, so ab'c becomes ab''c; the
            ' join returns only users who appear as modification_user, and distinct collapses
            ' repeated rows.
            Dim strSqlMasterUser As String = "Select distinct b.account_email,a.userid " &
                            "from clmast a,userlist b where b.userid=a.modification_user and " &
                            "b.userid='" & Currentusername.Trim.Replace("'", "''") & "'"

            ' Because comparison ignores case, "sql" also matches; Rnd() yields a Single in [0,1),
            ' whose text is stored on the shared RnNumber and added as a filter on a.RnNumber.
            If ApplicationControlEntity.DatabaseType = "SQL" Then
                ApplicationControlEntity.RnNumber = CStr(Rnd())
                strSqlMasterUser &= " and a.RnNumber='" & ApplicationControlEntity.RnNumber & "'"
                Logger.WriteLog(LogCategory.Debug, "Set SendMessage Rn:" & strSqlMasterUser)
                ' The query is logged in plain form before encryption and again afterwards, so the
                ' debug log holds both.
                strSqlMasterUser = CommonCryptoEngine.EncryptSql(strSqlMasterUser, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Set SendMessage Encrypt Rn:" & strSqlMasterUser)
            End If

            ' Whatever text GetRecord returns is used directly as the recipient address.
            PremiumEmail = Ow.GetRecord(strSqlMasterUser, ApplicationControlEntity.Index1)
            Dim strBody As String = String.Empty
            strBody &= "Client master record has been modified."
            If strBody.Trim = "" Then
                strBody = "Error #. System Error Sending Message on Notification Dept or Underwriter of this Sub System ModificationScreen"
            End If

            ' The layout is greeting, form number, client name, a blank line, then the body.
            Dim StrFullMessage As String = "Dear Sir/Ma'am, " & ctxtFormNumber.Text & "  " & "Client Name : " & ctxtClientName.Text.Trim & vbCrLf & vbCrLf & strBody

            ' Only Yes sends; any other answer leaves the method without showing the wait form or
            ' sending.
            Dim ResFunds As DialogResult = XtraMessageBox.Show("Do you want to send email to this Reassured MRN Should Send?", "Confirmation" & Text, MessageBoxButtons.YesNo)
            If ResFunds = System.Windows.Forms.DialogResult.Yes Then
                ' The wait form is cleared after a successful send and again in the Catch, so a
                ' failure does not leave it showing.
                WaitForm.Instance("Sending Email...", Me) = True
                If ApplicationControlEntity.EmailType = "SMTP" Then
                    ' Using disposes the client and the message even when Send throws.
                    Using client As New SmtpClient
                    client.Credentials = New System.Net.NetworkCredential(ApplicationControlEntity.EmailFrom, ApplicationControlEntity.EmailPassword)
                    client.Host = ApplicationControlEntity.EmailServerName
                    client.Port = ApplicationControlEntity.EmailPort
                    client.EnableSsl = ApplicationControlEntity.EmailSSL

                    Using mail As New MailMessage()
                    mail.From = New System.Net.Mail.MailAddress(ApplicationControlEntity.EmailFrom)

                    'Add Recepient De Least
                    If UnderwriterEmail.Trim <> "" Then
                        mail.To.Add(New System.Net.Mail.MailAddress(UnderwriterEmail))
                    End If
                    If PremiumEmail.Trim <> "" Then
                        mail.To.Add(New System.Net.Mail.MailAddress(PremiumEmail))
                    End If

                    mail.Subject = "BRIMELIN Cloud Computation- Sending Message from Modification Screen"
                    mail.Body = StrFullMessage
                    client.Send(mail)
                    End Using
                    End Using
                Else
                    ' Any EmailType other than "SMTP" sends through the local Outlook profile via
                    ' COM, and the same plain text is assigned as HTML.
                    Dim outlookApp As Microsoft.Office.Interop.Outlook.Application
                    outlookApp = New Microsoft.Office.Interop.Outlook.Application()

                    Dim ns As Object = outlookApp.GetNamespace("MAPI")

                    Dim ol As Object = ns.GetDefaultFolder(4)
                    Dim newMail As Object = outlookApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)

                    newMail.Subject = "BRIMELIN Cloud Computation - Sending Message from Modification Screen"
                    newMail.HTMLBody = StrFullMessage

                    Dim oRecipient As Object
                    If UnderwriterEmail.Trim <> "" Then
                        oRecipient = newMail.Recipients.Add(UnderwriterEmail)
                    End If
                    If PremiumEmail.Trim <> "" Then
                        oRecipient = newMail.Recipients.Add(PremiumEmail)
                    End If

                    ' Sending happens through Outlook.
                    newMail.Send()
                    newMail.Download()
                End If

                WaitForm.Instance("Sending Email...", Me) = False
                ' This is reached only if the lookup and either send branch finished without an
                ' exception.
                Dim ResFundss As DialogResult = XtraMessageBox.Show("Email Sending is Successfuly!", "Confirmation" & Text)
            End If
        Catch ex As Exception
            WaitForm.Instance("Sending Email...", Me) = False
            ' Any exception from the query, the lookup or the sending ends up here, after the wait
            ' form is hidden.
            ErrorHandler(ex, Me)
        End Try

    End Sub


End Class
