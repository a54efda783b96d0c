' Builds a rejection notice for the client shown on the form and, after a Yes/No prompt, mails it
' to the address stored for the current operator. The address comes from tbluserlevel through
' clsValidate.GetRecord. The gcEmailbysmtp flag chooses how the mail goes out: through SmtpClient
' with the global host, port and credentials, or through Outlook automation. Option Compare Text
' makes the file's string comparisons, including that flag check, case-insensitive.
Option Compare Text

Imports System.Net.Mail
Imports DevExpress.XtraEditors
Imports Microsoft.Office.Interop

Partial Public Class frmClmastModification
    Inherits XtraForm

    Private Sub SendSMTPMailForRejection()
        Try
            Dim Emailbody As String = String.Empty
            Dim reciveaddress As String = String.Empty
            Dim mailaddresstobranch As String = String.Empty
            Dim mailaddress As String = String.Empty
            Dim Isvalidemailid As Boolean = False

            Dim obj As New clsValidate
            Dim strSql As String
            ' Single quotes in the operator name are doubled so the name stays inside the SQL
            ' string literal, and distinct with trim makes repeated rows yield one address.
            strSql = " select distinct trim(a.cuseremail) from tbluserlevel a " &
                    "where a.coperator = '" & Currentusername.Trim.Replace("'", "''") & "' "
            mailaddresstobranch = obj.GetRecord(strSql)

            Emailbody &= "Email Body "
            If Emailbody.Trim = "" Then
                Emailbody = "NIL"
            End If
            ' Each line is a padded label, a tab, " : ", then the value, for example "Client Code
            ' … : C001". The rejection text follows after a blank line.
            mailaddress = "Client Code             " & vbTab & " : " & ctxtFormNumber.Text _
                            & vbCrLf & "Client Name             " & vbTab & " : " & ctxtClientName.Text.Trim & vbCrLf & "Kindly rectify below Rejection Reason :- " & vbCrLf & vbCrLf & Emailbody

            Dim result As DialogResult = XtraMessageBox.Show("Do You Want To Send Email To Branch & KYC Entry User ?", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo)
            If result = Windows.Forms.DialogResult.Yes Then
                ' The wait form is hidden again both after sending and in the Catch, so a failed
                ' send does not leave it open.
                WaitForm.Instance("Loading...", Me) = True
                ' Because of Option Compare Text, a lowercase "y" also selects the SMTP path.
                If gcEmailbysmtp = "Y" Then
                    Using emailclientusingsmtp As SmtpClient = New SmtpClient()
                    emailclientusingsmtp.Credentials = New System.Net.NetworkCredential(gcemailuserid, gcemailpass)
                    emailclientusingsmtp.Host = gcEmailHost
                    emailclientusingsmtp.Port = gnEmailPort
                    emailclientusingsmtp.EnableSsl = False

                    Using branchmailmessage As New MailMessage()
                    branchmailmessage.From = New MailAddress(gcemailuserid)
                    ' An address is added only when it is non-blank, since MailAddress rejects an
                    ' empty string.
                    If reciveaddress.Trim <> "" Then
                        branchmailmessage.[To].Add(New MailAddress(reciveaddress))
                    End If
                    If mailaddresstobranch.Trim <> "" Then
                        branchmailmessage.[To].Add(New MailAddress(mailaddresstobranch))
                    End If
                    branchmailmessage.Subject = "Client Status : Modification Reject "
                    branchmailmessage.Body = mailaddress
                    emailclientusingsmtp.Send(branchmailmessage)
                    End Using
                    End Using
                Else

                    ' Outlook creates the mail item in its MAPI session and resolves the recipient
                    ' strings itself. Save then Send queues the item for delivery.
                    Dim OutApp As Outlook.Application
                    Dim oNamespace As Object
                    Dim oContacts As Object
                    Dim oItem As Object
                    Dim oRecipient As Object
                    OutApp = New Outlook.Application()
                    oNamespace = OutApp.GetNamespace("MAPI")
                    oContacts = oNamespace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderOutbox)
                    oItem = OutApp.CreateItem(Outlook.OlItemType.olMailItem)
                    oItem.Subject = "Client Status :  Modification Reject "
                    oItem.body = mailaddress
                    If reciveaddress.Trim <> "" Then
                        oRecipient = oItem.Recipients.Add(reciveaddress)
                    End If
                    If mailaddresstobranch.Trim <> "" Then
                        oRecipient = oItem.Recipients.Add(mailaddresstobranch)
                    End If
                    oItem.Save()
                    oItem.Send()
                End If
                WaitForm.Instance("Loading...", Me) = False
                ' This confirmation is reached only when neither send path threw.
                XtraMessageBox.Show("Email Sent Successfully to Branch / KYC Entry User", "ZENSATRO -" & Me.Text)
            End If
        Catch ex As Exception
            WaitForm.Instance("Loading...", Me) = False
            ' Failures from the lookup, SMTP or Outlook are handed to CatchOperations together
            ' with this form.
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
