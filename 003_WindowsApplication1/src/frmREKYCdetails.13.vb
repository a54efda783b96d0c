' Rejects a client's re-KYC request and notifies the client. rejectcall submits the client's
' identifiers, contact details, user id and a generated case number through clsFTP.GetDpSchedule.
' On one reply outcome it picks the destination email and mobile, builds the message text with
' FUNCGETEMAIL_MOBILE_DETAILS, then sends it by email through SendEmailNow and by SMS. The form
' fields carry state between these steps, so rejectcall's call order matters. SendEmailNow also
' writes a database record of the sent mail. Option Compare Text makes every = string comparison
' here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports System.IO
Imports System.Data
Imports CCMService.Entity
Imports System.Security.AccessControl
Imports CCMService.Authentication
Imports DevExpress.XtraPrinting
Imports System.Net
Imports Outlook = Microsoft.Office.Interop.Outlook

Partial Public Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Client number sent with the reject request and used in its inputs.
    ''' </summary>
    Dim mnclientnumber As Int32
    Dim mcclientname As String
    ''' <summary>
    ''' When True, rejectcall takes the destination mobile from the new-mobile control instead of
    ''' ctxtMobile.
    ''' </summary>
    Dim mbnewmobile As Boolean
    ''' <summary>
    ''' When True, rejectcall takes the destination email from the new-email control instead of
    ''' ctxtemail.
    ''' </summary>
    Dim mbnewemail As Boolean
    Dim mcwhatsapptext As String
    Dim mcwhatsappmobileno As String
    Dim mcmobileno As String
    Dim mcemailid As String
    ''' <summary>
    ''' Destination address chosen by rejectcall and read by SendEmailNow for the recipient and the
    ''' logged SQL, so it must be set before SendEmailNow runs.
    ''' </summary>
    Dim mcsendemailid As String
    Dim mcsendmobileno As String
    ''' <summary>
    ''' Written by SendEmailNow from its first argument and substituted into the SMS template
    ''' afterwards, so SMS text built before SendEmailNow would carry the previous value.
    ''' </summary>
    Dim mcrejreason As String
    ''' <summary>
    ''' Filled from the template row by FUNCGETEMAIL_MOBILE_DETAILS and used as the mail subject by
    ''' SendEmailNow, which is why the template lookup precedes the send.
    ''' </summary>
    Dim mcemailsubject As String

    ''' <summary>
    ''' str becomes one of the request inputs; strformat is passed to SendEmailNow, which stores it
    ''' as the rejection reason.
    ''' </summary>
    Sub rejectcall(str As String, strformat As String)
        Try
            Dim larrinputs As New ArrayList
            Dim mscreenname As String = String.Empty
            Dim Obj As Object
            larrinputs.Add(clsCore.clsROCPromt("no1"))
            larrinputs.Add(clsCore.clsROCPromt("no2"))
            ' Each input is a looked-up prompt prefix followed by a value, so the prompt order
            ' defines the request layout.
            larrinputs.Add(clsCore.clsROCPromt("no3") & mnclientnumber)
            larrinputs.Add(clsCore.clsROCPromt("no4") & mncommonclientnumber)
            larrinputs.Add(clsCore.clsROCPromt("no5") & mcfirmnumber)
            larrinputs.Add(clsCore.clsROCPromt("no6") & mcclientname)
            larrinputs.Add(clsCore.clsROCPromt("no7") & ModCore.mnuserid)
            larrinputs.Add(clsCore.clsROCPromt("no8") & str)
            larrinputs.Add(clsCore.clsROCPromt("no9") & GenerateCaseNo())
            larrinputs.Add(clsCore.clsROCPromt("no10") & mcmobileno)
            larrinputs.Add(clsCore.clsROCPromt("no11") & mcemailid)
            mscreenname = clsCore.clsROCPromt("no12")
            Obj = clsFTP.GetDpSchedule(mscreenname, larrinputs, ModCore.mnuserid, ModCore.mcusername, ModCore.marrdbnames(0), 1)
            ' The reply is split on a looked-up delimiter and its second segment is shown to the
            ' user, so a reply without that delimiter makes index 1 fail and lands in the Catch.
            Dim lstrarrIndData() As String = Split(Obj, clsCore.clsROCPromt("no14"))
            ' Reads a member of the reply by name with arguments 0 and 2 and compares the result,
            ' case-insensitively, against two looked-up values; if neither matches, nothing is
            ' sent or shown.
            If CallByName(Obj, clsCore.clsROCPromt("no13"), CallType.Get, 0, 2) = clsCore.clsROCPromt("no15") Then
                ModCore.ShowMessage(lstrarrIndData(1), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            ElseIf CallByName(Obj, clsCore.clsROCPromt("no13"), CallType.Get, 0, 2) = clsCore.clsROCPromt("no16") Then
                If mbnewemail Then
                    mcsendemailid = lousrEkycEmail.ctxtNewEmail.Text.ToString.Trim
                Else
                    mcsendemailid = ctxtemail.Text.ToString.Trim
                End If
                If mbnewmobile Then
                    mcsendmobileno = lousrEkycMobile.ctxtNewMobile.Text.ToString.Trim
                Else
                    mcsendmobileno = ctxtMobile.Text.ToString.Trim
                End If
                ' Must run before SendEmailNow because this call also sets mcemailsubject.
                Dim lcemailbody As String = FUNCGETEMAIL_MOBILE_DETAILS(clsCore.clsROCPromt("no17"))
                SendEmailNow(strformat, lcemailbody)
                SendSMStext()
                ' Built after SendEmailNow so that mcrejreason already holds strformat when the
                ' template's placeholder is replaced.
                Dim lcsmstext As String = FUNCGETEMAIL_MOBILE_DETAILS(clsCore.clsROCPromt("no18"))
                Dim lcsmsresult As String = SendSMS(lcsmstext, mcsendmobileno)
                ModCore.ShowMessage(lstrarrIndData(1), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            End If
        Catch ex As Exception
            ModCore.LogExcep(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reads one template row and returns the text for the requested flag with client-name
    ''' placeholders filled. It returns Nothing when no row comes back or an exception is logged,
    ''' and an empty string when the flag matches no branch.
    ''' </summary>
    Private Function FUNCGETEMAIL_MOBILE_DETAILS(ncemailflg) As String
        Dim lcemailsub As String = ""
        Dim lrstgetclientdetails As DataTable
        Dim lcgetclientdetails As String = ""
        Dim lcemailtext As String = ""
        Dim lcremainingrecord As String = ""
        Try
            lcgetclientdetails = ""
            '*****    Query Starts     *****' 
            lcgetclientdetails = clsCore.clsROCPromt("no19")
            lcgetclientdetails = lcgetclientdetails & clsCore.clsROCPromt("no20")
            ' In the matching environment the query gets a random suffix, is logged, and is
            ' encrypted before execution. In other environments it runs as plain text.
            If ModCore.ENVIRONMENT = clsCore.clsROCPromt("no21") Then
                ModCore.mntemp = Rnd()
                lcgetclientdetails = lcgetclientdetails & clsCore.clsROCPromt("no22") & ModCore.mntemp
                Logger.WriteLog(LogCategory.Debug, clsCore.clsROCPromt("no23") & lcgetclientdetails)
                lcgetclientdetails = CommonCryptoEngine.EncryptSql(lcgetclientdetails, clsCore.clsROCPromt("no24"))
                Logger.WriteLog(LogCategory.Debug, clsCore.clsROCPromt("no25") & lcgetclientdetails)
            End If
            lrstgetclientdetails = ModCore.CfExecuteQuery(lcgetclientdetails, ModCore.ENVIRONMENT)
            If lrstgetclientdetails.Rows.Count = 0 Then
                Exit Function
            End If
            ' Only the first row is used; any further rows are ignored.
            Dim mcemailsub As String = lrstgetclientdetails(0)(clsCore.clsROCPromt("no26")).ToString()
            Dim mcemailtext As String = lrstgetclientdetails(0)(clsCore.clsROCPromt("no27")).ToString()
            Dim lcsmsemailtext As String = lrstgetclientdetails(0)(clsCore.clsROCPromt("no28")).ToString()
            ' Stored at form level rather than returned, as a side effect every call has whatever
            ' the flag.
            mcemailsubject = lrstgetclientdetails(0)(clsCore.clsROCPromt("no29")).ToString()
            Dim lcmobsubject As String = lrstgetclientdetails(0)(clsCore.clsROCPromt("no30")).ToString()
            Dim lcwhatsapptext As String = lrstgetclientdetails(0)(clsCore.clsROCPromt("no31")).ToString()
            ' Flags are compared case-insensitively, and a later matching branch would overwrite
            ' lcremainingrecord.
            If ncemailflg = clsCore.clsROCPromt("no32") Then
                mcemailtext = mcemailtext.Replace(clsCore.clsROCPromt("no33"), ctxtClientName.Text.Trim)
                mcemailtext = mcemailtext.Replace(clsCore.clsROCPromt("no34"), mcclientname.Trim)
                lcremainingrecord = mcemailtext
            End If

            If ncemailflg = clsCore.clsROCPromt("no18") Then
                lcsmsemailtext = lcsmsemailtext.Replace(clsCore.clsROCPromt("no33"), ctxtClientName.Text.Trim)
                lcsmsemailtext = lcsmsemailtext.Replace(clsCore.clsROCPromt("no34"), mcclientname.Trim)
                ' Only the SMS branch substitutes the rejection reason, using whatever mcrejreason
                ' holds at call time.
                lcsmsemailtext = lcsmsemailtext.Replace(clsCore.clsROCPromt("no38"), mcrejreason)
                lcremainingrecord = lcsmsemailtext
            End If
            If ncemailflg = clsCore.clsROCPromt("no39") Then
                lcmobsubject = lcmobsubject.Replace(clsCore.clsROCPromt("no33"), ctxtClientName.Text.Trim)
                lcmobsubject = lcmobsubject.Replace(clsCore.clsROCPromt("no34"), mcclientname.Trim)
                lcremainingrecord = lcmobsubject
            End If

            If ncemailflg = clsCore.clsROCPromt("no17") Then
                lcwhatsapptext = lcwhatsapptext.Replace(clsCore.clsROCPromt("no33"), ctxtClientName.Text.Trim)
                lcwhatsapptext = lcwhatsapptext.Replace(clsCore.clsROCPromt("no34"), mcclientname.Trim)
                lcremainingrecord = lcwhatsapptext
            End If
            Return lcremainingrecord
        Catch ex As Exception
            ModCore.LogExcep(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Posts form-encoded data built from looked-up values and reads the reply without using it. It
    ''' has no Try, so any network error propagates to the caller.
    ''' </summary>
    Private Sub SendWhatsAppMessage()

        Dim request As HttpWebRequest = CType(WebRequest.Create(clsCore.clsROCPromt("no45")), HttpWebRequest)

        request.Method = clsCore.clsROCPromt("no46")
        request.ContentType = clsCore.clsROCPromt("no47")

        Dim postData As String = String.Empty
        Dim sourceMobile As String = String.Empty
        Dim mobileNumber As String = String.Empty
        Dim msg As String = String.Empty

        mcwhatsapptext = clsCore.clsROCPromt("no48")
        mcwhatsappmobileno = clsCore.clsROCPromt("no49")
        mobileNumber = clsCore.clsROCPromt("no50")
        msg = clsCore.clsROCPromt("no51")

        ' Construct the post data.
        postData = clsCore.clsROCPromt("no52") & mcwhatsapptext
        postData += clsCore.clsROCPromt("no53") & mcwhatsappmobileno
        ' sourceMobile is never assigned, so the posted segment between these two pieces is always
        ' empty.
        postData += clsCore.clsROCPromt("no54") & sourceMobile & clsCore.clsROCPromt("no55")
        postData += mobileNumber & clsCore.clsROCPromt("no56")
        postData += msg & clsCore.clsROCPromt("no57")

        ' ASCII encoding turns every non-ASCII character into '?', so ContentLength equals the
        ' character count.
        Dim data = System.Text.Encoding.ASCII.GetBytes(postData)

        ' ContentLength is set before the body is written, as HttpWebRequest requires for a
        ' known-length body.
        request.ContentLength = data.Length

        request.GetRequestStream().Write(data, 0, data.Length)
        request.GetRequestStream.Close()

        ' Obtain the response.
        Dim response As WebResponse = request.GetResponse()
        Dim dataStream As Stream = response.GetResponseStream()
        Dim reader As StreamReader = New StreamReader(dataStream, System.Text.Encoding.UTF8)
        Dim responseFromServer As String = reader.ReadToEnd
        reader.Close()
        response.Close()

    End Sub

    ''' <summary>
    ''' The first argument becomes the rejection reason. The second is the message body, whose
    ''' reason placeholder is replaced before sending and before it is logged to the database.
    ''' </summary>
    Private Sub SendEmailNow(mctext As String, mcsubject As String)
        Try
            Dim mcemailheader As String = String.Empty
            Dim mnregmobile As Boolean = False
            Dim lclsValidate As New clsValidate
            Dim mcemailbody As String
            mcrejreason = mctext
            mcsubject = mcsubject.Replace(clsCore.clsROCPromt("no38"), mcrejreason)
            If mcemailheader.Trim = "" Then
                mcemailheader = clsCore.clsROCPromt("no69")
            End If
            mcemailbody = mcsubject
            ' The mail mode selects between direct SMTP using the ModCore mail settings and
            ' sending through the local Outlook application.
            If ModCore.MailMode = clsCore.clsROCPromt("no60") Then
                ' SMTP authenticates as the sender address itself, so ModCore.MailFrom must be a
                ' valid login for ModCore.MailHost.
                Dim sendMail As New System.Net.Mail.SmtpClient()
                sendMail.Credentials = New System.Net.NetworkCredential(ModCore.MailFrom, ModCore.MailPwd)
                sendMail.Host = ModCore.MailHost
                sendMail.Port = ModCore.MailPort
                sendMail.EnableSsl = ModCore.MailSSl
                Dim newMail As New System.Net.Mail.MailMessage()
                newMail.From = New System.Net.Mail.MailAddress(ModCore.MailFrom)
                ' MailAddress throws on a malformed mcsendemailid, which skips both the send and
                ' the database record.
                newMail.To.Add(New System.Net.Mail.MailAddress(mcsendemailid))
                newMail.Subject = mcemailsubject
                newMail.Body = mcemailbody
                sendMail.Send(newMail)
                newMail.Dispose()
                sendMail.Dispose()
            Else
                Dim lclssendmail As Outlook.Application = New Outlook.Application()
                Dim lclsMApItem As Object = lclssendmail.GetNamespace(clsCore.clsROCPromt("no62"))
                Dim lclsFolder As Object = lclsMApItem.Folders(4)

                Dim lclsoutlookmail As Object = lclssendmail.CreateItem(Outlook.OlItemType.olMailItem)

                lclsoutlookmail.Subject = mcemailsubject
                lclsoutlookmail.Body = mcemailbody
                lclsoutlookmail.To = mcsendemailid
                Dim lclsmailmsg As New System.Net.Mail.MailMessage()

                lclsmailmsg.From = New System.Net.Mail.MailAddress(ModCore.MailFrom)
                lclsmailmsg.To.Add(New System.Net.Mail.MailAddress(mcsendemailid))

                ' The Outlook item is saved before sending; Send is late-bound through the Object
                ' variable.
                lclsoutlookmail.save()
                lclsoutlookmail.send
            End If


            Dim mcsql As String = ""
            ' Single quotes are doubled in the address and body so they stay inside the SQL string
            ' literals, e.g. O'Brien becomes O''Brien; the numeric parts are concatenated
            ' directly.
            mcsql = clsCore.clsROCPromt("no63") & mncommonclientnumber & clsCore.clsROCPromt("no64") & mcsendemailid.Replace("'", "''") & clsCore.clsROCPromt("no65") & 0 & clsCore.clsROCPromt("no66") & mcsubject.Replace("'", "''") & clsCore.clsROCPromt("no65") & 0 & clsCore.clsROCPromt("no68") & ModCore.mnuserid & clsCore.clsROCPromt("no67")
            Dim ltempvar As Int32 = 0
            ' Mirrors the query preparation in FUNCGETEMAIL_MOBILE_DETAILS but tests ENVIRONMENT
            ' against 1 directly and skips the second debug log.
            If ModCore.ENVIRONMENT = 1 Then
                ModCore.mntemp = Rnd()
                mcsql = mcsql & clsCore.clsROCPromt("no22") & ModCore.mntemp
                Logger.WriteLog(LogCategory.Debug, clsCore.clsROCPromt("no23") & mcsql)
                mcsql = CommonCryptoEngine.EncryptSql(mcsql, clsCore.clsROCPromt("no24"))
            End If

            ' Reached only after a send without an exception, so failed sends leave no record; the
            ' returned count is not checked.
            ltempvar = clsFTP.CfExecuteNonQuery(mcsql, ModCore.ENVIRONMENT)
        Catch ex As Exception
            ModCore.LogExcep(ex, Me)
        End Try
    End Sub
End Class
