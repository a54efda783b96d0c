' Builds an HTML email from one row of the main grid and sends it, either through SMTP or through
' a local Outlook instance, and lets a select-all checkbox tick or clear the send-mail cell on
' every row. That send-mail cell is the link between the two methods: the checkbox writes 1 or 0
' into it, and the sending method reads it to choose the greeting. Both methods read the grid, its
' column objects and the cProgress settings, and the SMTP path also uses the ccEmail fields.
' Option Compare Text makes every string comparison in this file case-insensitive.
Option Compare Text
Imports DevExpress.Utils
Imports System.IO
Imports System.Data.SqlClient
Imports System.Configuration.ConfigurationManager
Imports CCMService.Common
Imports CCMService.Entity
Partial Public Class FrmEmailSending
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Email sending"
    ''' <summary>
    ''' Reads the row's cells, builds the body, checks the two CC addresses, then sends. For
    ''' example, a row whose send-mail cell is 1 and whose format is "Hello team" gives a body
    ''' starting "Hello team&lt;br /&gt;", while a row with 0 starts with "Dear Sir,".
    ''' </summary>
    Private Sub cmdPreviewEmail_Click(rowhandle As Integer)
        Dim cEmailText As String
        Dim Emailformat As String
        Dim cClientGroupFooter As String
        Dim cName As String
        Dim cMobile As String
        Dim cEmailID1 As String
        Dim co_email_id As String

        Dim co_email_idSecondary As String
        Dim cSendMailPopup As Boolean


        Try
            Emailformat = String.Empty
            ' These cells are assigned straight to String, so a DBNull cell here raises an
            ' exception, which the Catch below reports.
            cName = GrVwMain.GetRowCellValue(rowhandle, grConNameClient)
            cMobile = GrVwMain.GetRowCellValue(rowhandle, grConMobileClient)
            cEmailID1 = GrVwMain.GetRowCellValue(rowhandle, grConEmailID)
            co_email_id = GrVwMain.GetRowCellValue(rowhandle, grCcAddress1)
            co_email_idSecondary = GrVwMain.GetRowCellValue(rowhandle, grCcAddress2)
            cSendMailPopup = 0
            Dim objValidate As New clsValidate

            ' The send-mail cell is parsed as a number, so a ticked row must hold a numeric value.
            ' Only ticked rows get their own format text, which replaces the default greeting at
            ' the top of the body.
            If CDbl(GrVwMain.GetRowCellValue(rowhandle, grConcSendMail).ToString.Trim) = 1 Then

                Emailformat = GrVwMain.GetRowCellValue(rowhandle, grColEmailFormat).ToString.Trim()

            End If
            ' The footer is the only cell checked for DBNull, and an empty footer leaves just an
            ' extra line break in the body.
            If Not IsDBNull(GrVwMain.GetRowCellValue(rowhandle, grcClientGroupFooter)) Then
                cClientGroupFooter = GrVwMain.GetRowCellValue(rowhandle, grcClientGroupFooter)
            Else
                cClientGroupFooter = ""
            End If

            ' This also covers a ticked row whose own format text is blank.
            If Emailformat.Trim = "" Then
                Emailformat = "Dear Sir,"
            End If

            Dim EmailBody As String = Emailformat & "<br />" & cClientGroupFooter &
            "<br /><strong>Mr/Ms/M/s. " & CStr(GrVwMain.GetRowCellValue(rowhandle, grcGroupName)) &
            "</strong><br /><strong>Company Name : </strong>" & CStr(GrVwMain.GetRowCellValue(rowhandle, grConCompId)) &
            "<br /><strong>File No      :</strong> " & CStr(GrVwMain.GetRowCellValue(rowhandle, grConFileNo)) &
            "<br /><strong>Client Code  :</strong> " & CStr(GrVwMain.GetRowCellValue(rowhandle, grConClientID)) &
            "<br /><strong>Client Name  :</strong> " & cName &
            "<br />Email-id: <strong>" & cEmailID1.Trim() &
            "</strong><br />Contact No-" & CStr(GrVwMain.GetRowCellValue(rowhandle, grConMobileClient)) &
            "<br /><br />Audit Team-<br />" & CStr(GrVwMain.GetRowCellValue(rowhandle, grcAuditTeam)) &
            "<br /><br />Regards<br />" & cEmailText

            ' Sending stops only when both addresses are blank. If just one is blank, a message is
            ' shown and the mail still goes to the other address.
            If co_email_id.Trim = "" And co_email_idSecondary.Trim = "" Then
                Dim msgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Primary and Secondary Email should not blank." & vbNewLine & " So can not send the email.", "Email Sending  - Plese Check " & Me.Text)
                Exit Sub
            ElseIf co_email_id.Trim = "" And co_email_idSecondary.Trim <> "" Then
                Dim msgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Primary Email should not blank." & vbNewLine & " So can not send the email.", "Email Sending  - Plese Check " & Me.Text)
            ElseIf co_email_id.Trim <> "" And co_email_idSecondary.Trim = "" Then
                Dim msgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Secondary Email should not blank." & vbNewLine & " So can not send the email.", "Email Sending  - Plese Check " & Me.Text)
            End If
            ' Because of Option Compare Text, "oracle" in any letter case takes the SMTP path.
            ' Every other value, including an empty one, goes to Outlook.
            If cProgress.SETUP_Sql_Or_Oracle = "ORACLE" Then

                ' The Using blocks dispose of the client and the message once Send returns or
                ' throws.
                Using SmtpMail As New System.Net.Mail.SmtpClient

                SmtpMail.Credentials = New System.Net.NetworkCredential(ccEmailusername, ccEmailps)
                SmtpMail.Host = ccEmailhost
                SmtpMail.Port = ccEmailpost
                SmtpMail.EnableSsl = ccEmailssl

                Using Mail As New System.Net.Mail.MailMessage
                Mail.From = New System.Net.Mail.MailAddress(ccEmailfrom)



                ' Only non-blank addresses are added. MailAddress throws on a malformed address,
                ' which ends the send through the Catch.
                If co_email_id.Trim <> "" Then
                    Mail.[To].Add(New System.Net.Mail.MailAddress(co_email_id))
                End If
                If co_email_idSecondary.Trim <> "" Then
                    Mail.[To].Add(New System.Net.Mail.MailAddress(co_email_idSecondary))

                End If
                Mail.Subject = " Intimation For Investment  " + cName + " for corporate registry"
                Mail.Body = EmailBody
                Mail.IsBodyHtml = True
                SmtpMail.Send(Mail)
                End Using
                End Using

            Else
                ' The Outlook path works through Object variables, so these calls are late-bound
                ' and resolved at run time against Outlook's object model.
                Dim OutlookApp As New Microsoft.Office.Interop.Outlook.Application
                Dim objNameSpace As Object
                Dim objNameSpaceInBox As Object
                objNameSpace = OutlookApp.GetNamespace("MAPI")
                objNameSpaceInBox = objNameSpace.GetDefaultFolder(4)
                Dim Outlookmsg As Object
                Outlookmsg = OutlookApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
                Outlookmsg.Subject = " Intimation For Investment  " + cName + " for corporate registry"
                Outlookmsg.HTMLBody = EmailBody


                If co_email_id.Trim <> "" Then
                    Outlookmsg.Recipients.Add(co_email_id)
                End If
                If co_email_idSecondary.Trim <> "" Then
                    Outlookmsg.Recipients.Add(co_email_idSecondary)

                End If

                ' Send hands the item to Outlook, and delivery then depends on Outlook's own
                ' configuration.
                Outlookmsg.Send()

            End If

        Catch ex As Exception
            ' Any failure is shown to the user and not rethrown, whether it comes from a grid
            ' conversion, an address, SMTP or Outlook. Nothing sent before the failure is undone.
            cProgress.ShowExceptionMsg(ex, Me)
        End Try
    End Sub

#Region " Checkbox Select Deselect All "

    ''' <summary>
    ''' Writes 1 into the send-mail cell of every row when the box is checked. Any other state,
    ''' Indeterminate included, writes 0. With zero rows, neither loop runs.
    ''' </summary>
    Private Sub nchkSelectAllClient_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkSelectAllClient.CheckStateChanged
        Try
            If nchkSelectAllClient.CheckState = System.Windows.Forms.CheckState.Checked Then
                For i As Integer = 0 To GrVwMain.RowCount - 1 Step 1
                    GrVwMain.SetRowCellValue(i, grConcSendMail, 1)
                Next i
            Else
                For i As Integer = 0 To GrVwMain.RowCount - 1 Step 1
                    GrVwMain.SetRowCellValue(i, grConcSendMail, 0)
                Next i
            End If
        Catch ex As Exception
            cProgress.ShowExceptionMsg(ex, Me)
        End Try
    End Sub
#End Region
#End Region
End Class
