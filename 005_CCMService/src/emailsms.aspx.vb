' Reads send parameters from the request, logs each one, then sends an SMS, an email, or both
' through DataService according to MODE. The SMS gets the message with line breaks turned into
' HTML breaks, and the email gets it unchanged. Any exception inside the Try is logged and its
' text written back into the response.
Imports CCMService.Common

Public Class emailsms
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Mobileno As String = ""
        Dim Email As String = ""
        Dim Mode As String = ""
        Dim Message As String
        Dim Subject As String
        Dim Attachment As String
        Dim MessageType As String = ""
        Dim Image As String = ""
        Dim Orgermap As String
        Dim Receiptant As String = ""
        Dim Devicename As String = ""
        ' This log call sits outside the Try, so a failure here is not caught.
        Common.Logger.WriteLog(LogCategory.Application, "Page Load")
        Try
            ' Request(...) below searches the query string, form, cookies and server variables in
            ' turn, so fields may also come from a POST body.
            Logger.WriteLog(LogCategory.Application, "Querystring:: " & Request.QueryString.ToString)
            Devicename = Request("DEVICE_NAME")
            Mode = Request("MODE")
            Mobileno = Request("MOBILENO")
            MessageType = Request("MESSAGE_TYPE")
            Image = Request("IMAGE")
            Message = Request("MESSAGE")
            Subject = Request("SUBJECT")
            Email = Request("EMAIL")
            Attachment = Request("ATTACHMENT")
            Orgermap = Request("ORGERMAP")
            Receiptant = Request("RECEIPTANT")
            Dim ProjectName As String = Request("PROJECTNAME")
            Dim CommonMessage As String = ""
            Dim CommonEmail As String = ""
            Logger.WriteLog(LogCategory.Application, "Device Name::" & Devicename)
            Logger.WriteLog(LogCategory.Application, "Mode  ::" & Mode)
            Logger.WriteLog(LogCategory.Application, "MobileNo  ::" & Mobileno)
            Logger.WriteLog(LogCategory.Application, "Message Type  ::" & MessageType)
            Logger.WriteLog(LogCategory.Application, "image  ::" & Image)
            Logger.WriteLog(LogCategory.Application, "Message  ::" & Message)
            Logger.WriteLog(LogCategory.Application, "Subject  ::" & Subject)
            Logger.WriteLog(LogCategory.Application, "Email  ::" & Email)
            Logger.WriteLog(LogCategory.Application, "Attachment  ::" & Attachment)
            Logger.WriteLog(LogCategory.Application, "Orgermap  ::" & Orgermap)
            Logger.WriteLog(LogCategory.Application, "Receiptant  ::" & Receiptant)
            Logger.WriteLog(LogCategory.Application, "Message  ::" & Message)

            ' If MESSAGE is absent, Message is Nothing and Replace throws, which the Catch reports
            ' before anything is sent.
            CommonMessage = Message.Replace(CHAR_ENTER, "<br/>")
            CommonEmail = Message

            Using obj As DataService = New DataService()
                ' MODE_SMS_EMAIL satisfies both this test and the next, so the SMS is sent first
                ' and then the email. Any other MODE sends nothing.
                If Mode = MODE_SMS_EMAIL Or Mode = MODE_SMS Then
                    Logger.WriteLog(LogCategory.Application, "SENDSMS_BANK")
                    ' SendSMS(client number, message, user, phone number)
                    Dim msg As String = obj.SendSMS(Mobileno, CommonMessage, Devicename, Mobileno)
                End If
                ' If SendSMS throws, control jumps to the Catch and this email is never attempted.
                If Mode = MODE_SMS_EMAIL Or Mode = MODE_EMAIL Then
                    Logger.WriteLog(LogCategory.Application, "SENDEMAIL_BANK")
                    ' SendEmail(client number, subject, body, user, mail address, mail type (its template), status, FTP attachment, request, transaction)
                    Dim msg As Object = obj.SendEmail(Mobileno, Subject, CommonEmail, Devicename, Email, MessageType, "", Attachment, "", "")
                End If
            End Using
        Catch ex As Exception
            Logger.WriteLog(LogCategory.Application, "Service Error::" & ex.Message)
            ' The raw exception text becomes the page output, replacing any normal response
            ' content.
            Response.Write(ex.Message)
        End Try
    End Sub

End Class
