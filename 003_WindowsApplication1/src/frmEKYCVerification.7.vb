' Drives the approval step of an eKYC verification form. The Approve button calls a stored
' procedure, and on a rejection reply it fills a message template from the database, emails it
' through SMTP or Outlook, and logs the mail to a table. getmsgBodies must run before
' EKYCEmailsend, because it loads the shared mcEmailSubject and mcAutoId that the send and the log
' insert read. The Next PDF button steps round a table of pending documents using a shared index
' and flag. Option Compare Text makes every = comparison of strings here case-insensitive, so an
' "a" reply or "ieymail" also match.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports System.IO
Imports System.Text
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports Renci.SshNet
Imports CCMService.Common.General
Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Mail
Imports iTextSharp.text.pdf
Imports System.Net.WebRequestMethods
Imports DevExpress.XtraPdfViewer

Partial Public Class frmEKYCVerification
    Inherits XtraForm
    ''' <summary>
    ''' Bytes of the PDF last loaded into the viewer by cmdNextPdf_Click.
    ''' </summary>
    Dim imgdataenc As Byte()

    ''' <summary>
    ''' Pending documents, read by row index; each row must offer a "pdf_file" column (bytes or
    ''' DBNull) and a "docdesc" column.
    ''' </summary>
    Dim mcOPendingPdf As DataTable
    Dim mclsEKYCdetails As clsEkycdetails
    ''' <summary>
    ''' Index of the row cmdNextPdf_Click will show next; it wraps to 0 after the last row.
    ''' </summary>
    Dim mcCPdfIno As Integer
    ''' <summary>
    ''' While False, the next click advances the index once before showing; the first shown PDF sets
    ''' it True.
    ''' </summary>
    Dim mcPdfStatus As Boolean
    Dim mcSmsAuthKey As String
    Dim mcSmsMobile As String
    Dim mcEmailDiscription As String
    ''' <summary>
    ''' Set by getmsgBodies from the template's "bodyC2" column and used as the mail subject.
    ''' </summary>
    Dim mcEmailSubject As String
    ''' <summary>
    ''' Recipient address for every mail EKYCEmailsend sends; this file reads it but never assigns
    ''' it.
    ''' </summary>
    Dim mcEmailTo As String
    ''' <summary>
    ''' EKYCEmailsend does not fill this field, because its own local variable of the same name
    ''' hides it.
    ''' </summary>
    Dim mcEmailBody As String

    Private Sub CmdApprove_Click(sender As Object, e As EventArgs) Handles CmdApprove.Click
        Try

            Dim mcAns As System.Windows.Forms.DialogResult
            ' Nothing happens until the user confirms; any answer other than Yes leaves the form
            ' untouched.
            mcAns = MsgboxApp(MessagesConst.QuestionConfirmApprove, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Nothing)

            If mcAns = Windows.Forms.DialogResult.Yes Then
                ' The button stays disabled and the wait form visible until the reply is handled;
                ' the catch block restores both if anything throws.
                CmdApprove.Enabled = False
                WaitForm.Instance.Visible = True
                Dim mcSPArr As New Collections.ArrayList
                Dim mcSPName As String = String.Empty
                Dim mcOutPut As Object
                Dim mcOutPutArr() As String
                ' Parameters go as the plain form code, then the "Id:" and "SAD:" tagged values,
                ' in that order.
                With mcSPArr
                    .Add(mcformcode)
                    .Add("Id:" & mcformcode)
                    .Add("SAD:" & NFRControls.Variables.Instance.NumericCurrentSAD)
                End With
                mcSPName = "cms2.usp_ekyc_approve"
                mcOutPut = NFRControls.DbManagers.Instance.ExecuteScalarParamArray(mcSPName, mcSPArr, NFRControls.Variables.Instance.NumericCurrentSAD, NFRControls.Variables.Instance.NumericCleintConnection, NFRControls.Variables.Instance.ConnectionString(0), 1)
                ' The reply is a status letter, then "|", then a message, so "R|Sent back" splits
                ' into "R" and "Sent back". An A or R reply without "|" makes index 1 throw into
                ' the catch.
                mcOutPutArr = Split(mcOutPut, "|", , CompareMethod.Text)
                If mcOutPut.Substring(0, 1) = "A" Then
                    MsgboxApp(mcOutPutArr(1), , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                ElseIf mcOutPut.Substring(0, 1) = "R" Then
                    Dim mcBodyrejected As String
                    mcBodyrejected = getmsgBodies("eKYCrejected")
                    ' The empty first argument means "@Discription" in the body is replaced by an
                    ' empty string.
                    Call EKYCEmailsend("", mcBodyrejected)
                    EKYCDoccMatch3()
                    Dim mcKYCbodyC As String = getmsgBodies("eKYCClientinreview")
                    Dim mcBodyclientEml As String = BuildEml(mcKYCbodyC, mcEmailBody)
                    MsgboxApp(mcOutPutArr(1), , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Else
                    ' Any other status shows the first segment, which is the whole reply when it
                    ' has no "|".
                    MsgboxApp(mcOutPutArr(0), , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                End If
                CmdApprove.Enabled = True
                WaitForm.Instance.Visible = False
            ElseIf mcAns = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        Catch ex As Exception
            CmdApprove.Enabled = True
            WaitForm.Instance.Visible = False
            ManageSaveEx(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Builds a mail body from the message table and, as side effects, loads mcAutoId and
    ''' mcEmailSubject for EKYCEmailsend. Returns Nothing if a lookup finds no rows, "" for an
    ''' unknown subject, and otherwise the chosen template with its placeholders replaced.
    ''' </summary>
    Private Function getmsgBodies(ByVal mcsubject As Object) As String

        Dim mcInput As String = ""
        Dim mcmsgTable As DataTable
        Dim mcDealTable As New DataTable()

        Dim mcmsgheader As String = ""
        Dim mcBody As String = ""
        Dim mcReturn As String = ""

        Try

            ' With a subject, the header row for this form code supplies autoId first; if there is
            ' no header row, the function stops and returns Nothing. An empty subject skips this
            ' step, so mcAutoId keeps its earlier value.
            If mcsubject <> "" Then
                mcmsgheader = ""
                mcmsgheader = mclsEKYCdetails.getmsgheader(1, mcformcode, "", NumericCleintConnection)
                mcDealTable = getTableData(mcmsgheader, NumericCleintConnection)
                If mcDealTable.Rows.Count = 0 Then
                    Exit Function
                Else
                    mcAutoId = mcDealTable(0).Item("autoId")
                End If
            End If


            Dim mcsearchname As String
            ' A non-empty subject searches with an empty name, while the empty-subject case passes
            ' the name with its own single quotes.
            If mcsubject <> "" Then
                mcsearchname = ""
            Else
                mcsearchname = "'eKYCClientinreview'"
            End If
            mcmsgheader = ""
            mcmsgheader = mclsEKYCdetails.getmsgheader(2, "", mcsearchname, NumericCleintConnection)
            mcmsgTable = getTableData(mcmsgheader, NumericCleintConnection)
            If mcmsgTable.Rows.Count = 0 Then
                Exit Function

            Else
                Dim mcSubject1 As String = mcmsgTable(0).Item("subject").ToString()
                Dim mcBody1 As String = mcmsgTable(0).Item("body").ToString()
                Dim mcBodyC11 As String = mcmsgTable(0).Item("bodyC1").ToString()
                mcEmailSubject = mcmsgTable(0).Item("bodyC2").ToString()
                Dim mcBodyrejected1 As String = mcmsgTable(0).Item("bodyrejected").ToString()
                Dim mcbodyKYCcient1 As String = mcmsgTable(0).Item("bodyKYCclient").ToString()

                ' Each subject uses one template column: "body", "bodyC1" or "bodyrejected", or
                ' "bodyKYCclient" for an empty subject. For example, client name "X" and code
                ' "C01" turn "Dear @ClientName (@ClientCode)" into "Dear X (C01)".
                If mcsubject = "eKYCClientinreview" Then
                    mcBody1 = mcBody1.Replace("@ClientName", Me.ctxtClientName.Text.Trim)
                    mcBody1 = mcBody1.Replace("@ClientCode", mcformcode.Trim)
                    mcReturn = mcBody1
                End If

                If mcsubject = "eKYCApprooved" Then
                    mcBodyC11 = mcBodyC11.Replace("@ClientName", Me.ctxtClientName.Text.Trim)
                    mcBodyC11 = mcBodyC11.Replace("@ClientCode", mcformcode.Trim)
                    ' Only the approved template takes the description, so mcEmailDiscription must
                    ' be set before this call for it to appear.
                    mcBodyC11 = mcBodyC11.Replace("@Discription", mcEmailDiscription)
                    mcReturn = mcBodyC11
                End If

                If mcsubject = "eKYCrejected" Then
                    mcBodyrejected1 = mcBodyrejected1.Replace("@ClientName", Me.ctxtClientName.Text.Trim)
                    mcBodyrejected1 = mcBodyrejected1.Replace("@ClientCode", mcformcode.Trim)
                    mcReturn = mcBodyrejected1
                End If
                If mcsubject = "" Then
                    mcbodyKYCcient1 = mcbodyKYCcient1.Replace("@ClientName", Me.ctxtClientName.Text.Trim)
                    mcbodyKYCcient1 = mcbodyKYCcient1.Replace("@ClientCode", mcformcode.Trim)
                    mcReturn = mcbodyKYCcient1
                End If

            End If

            getmsgBodies = mcReturn

        Catch ex As Exception
            ManageSaveEx(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Posts a fixed SMS request and reads the reply into a local that is then dropped; it also
    ''' stores the mobile number and key in the form's fields.
    ''' </summary>
    Private Sub SmsSend()
        Dim request As HttpWebRequest = DirectCast(WebRequest.Create("http://sms.nuvotechnology.com/api/sendhttp.php?authkey=YOUR_AUTH_KEY&mobiles=0000000000&message=Hello&sender=LDCCMC&route=4&country=0"), HttpWebRequest)
        request.Method = "POST"
        request.ContentType = "application/x-www-form-urlencoded"
        Dim jsonPayload As String = String.Empty
        Dim username As String = String.Empty
        Dim sender As String = String.Empty
        Dim message As String = String.Empty

        mcSmsAuthKey = "YOUR_AUTH_KEY"
        mcSmsMobile = "0000000000"
        sender = "LDCCMC"
        message = "OTPs|1234"
        ' Despite the name, the body is a form-encoded key=value string matching the ContentType,
        ' built by plain concatenation without escaping.
        jsonPayload = "authkey=" + mcSmsAuthKey
        jsonPayload = jsonPayload + "&mobiles=" + mcSmsMobile
        jsonPayload = jsonPayload + "&country=0&username=" + username + "&sender="
        jsonPayload = jsonPayload + sender + "&message=" + message + "&route=4"

        Dim byteArray As Byte() = Encoding.ASCII.GetBytes(jsonPayload)
        ' ContentLength is set to the ASCII byte count before the request stream is first opened,
        ' since the headers go out at that point.
        request.ContentLength = byteArray.Length
        request.GetRequestStream().Write(byteArray, 0, byteArray.Length)
        request.GetRequestStream().Close()
        Using response As WebResponse = request.GetResponse()
            Using responseStream As Stream = response.GetResponseStream()
                Using reader As New StreamReader(responseStream, Encoding.UTF8)
                    Dim result As String = reader.ReadToEnd()
                End Using
            End Using
        End Using

    End Sub


    Private Sub EKYCEmailsend(ByVal xemailid As String, ByVal xbody As String)

        Dim mcEmailBody As String
        Try
            Dim mcFailedIds As String = String.Empty
            Dim mcIsValidEmail As Boolean = False
            Dim mcClsValidate As New clsValidate()
            mcEmailDiscription = xemailid
            ' A Nothing body throws here, for example when getmsgBodies found no rows, and the
            ' catch reports it through ManageSaveEx without sending or logging.
            xbody = xbody.Replace("@Discription", mcEmailDiscription)

            If mcFailedIds.Trim() = "" Then
                mcFailedIds = "No email id for send email"
            End If
            mcEmailBody = xbody

            ' "IEYMAIL" selects direct SMTP with the global host settings; any other value hands
            ' the mail to the local Outlook profile.
            If ServerT = "IEYMAIL" Then

                Using SmtpMailION As New System.Net.Mail.SmtpClient
                    SmtpMailION.Credentials = New System.Net.NetworkCredential(SmtpServerG, SmtpServerPwdG)
                    SmtpMailION.Host = MailHostG
                    SmtpMailION.Port = SmptPortG
                    SmtpMailION.EnableSsl = SmtpsslG
                    Using mcsndmailmsg As New MailMessage()
                        mcsndmailmsg.From = New MailAddress(FromEmailIdG)
                        mcsndmailmsg.[To].Add(New MailAddress(mcEmailTo))
                        mcsndmailmsg.Subject = mcEmailSubject
                        mcsndmailmsg.Body = mcEmailBody
                        SmtpMailION.Send(mcsndmailmsg)
                    End Using
                End Using

            Else

                Dim mcApplication As New Microsoft.Office.Interop.Outlook.Application()
                Dim OutlookNamespace As Object
                Dim objFolder As Object
                OutlookNamespace = mcApplication.GetNamespace("MAPI")

                objFolder = OutlookNamespace.GetDefaultFolder(4)
                Dim objEmail As Object
                objEmail = mcApplication.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
                objEmail.Subject = mcEmailSubject
                objEmail.Body = mcEmailBody
                objEmail.To = mcEmailTo
                Dim EmailMsg As New MailMessage()
                EmailMsg.From = New MailAddress(FromEmailIdG)
                EmailMsg.[To].Add(New MailAddress(mcEmailTo))

                ' Display opens the item on screen before Save and Send pass it to Outlook.
                objEmail.Display()
                objEmail.Save()
                objEmail.Send()

            End If

            ' The log row is written only after a send that did not throw. Quotes in the address
            ' and body are doubled so they stay inside the SQL string literals, and status and
            ' operator are stored as 0.
            Dim mcmessage As String = ""
            mcmessage = "insert into tlogemail (autoid,mailsendto,status,mailbody,operator,date,sad)" +
                       " values ('" & mcAutoId & "','" & Replace(mcEmailTo, "'", "''") & "'," & 0 & ",'" & Replace(xbody, "'", "''") & "'," & 0 & ",getdate(),'" & NFRControls.Variables.Instance.NumericCurrentSAD & "')"

            Dim mcRecRef As Integer = 0
            mcRecRef = clsObjDB.SqlExecutor(mcmessage, Nothing)

        Catch ex As Exception
            ManageSaveEx(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the next pending PDF and its description, cycling round the rows. With 3 rows, index 0
    ''' and mcPdfStatus False, clicks show rows 1, 2, 0, 1 and so on. Nothing happens with one row
    ''' or none, and mcOPendingPdf must already be loaded.
    ''' </summary>
    Private Sub cmdNextPdf_Click(sender As Object, e As EventArgs) Handles cmdNextPdf.Click
        If mcOPendingPdf.Rows.Count > 1 Then
            ' Only a click made while mcPdfStatus is False advances before showing; later clicks
            ' use the index the previous click left.
            If mcPdfStatus = False Then mcCPdfIno = mcCPdfIno + 1
            If mcCPdfIno < mcOPendingPdf.Rows.Count Then
                mcPdfStatus = True
                Dim mcStreamReader As New MemoryStream()

                ' A row without file bytes leaves the viewer on the previous document but still
                ' updates the description.
                If Not IsDBNull(mcOPendingPdf.Rows(mcCPdfIno)("pdf_file")) Then
                    imgdataenc = mcOPendingPdf.Rows(mcCPdfIno)("pdf_file")
                    mcStreamReader = New MemoryStream(imgdataenc)
                    Me.PdfViewer1.LoadDocument(mcStreamReader)
                End If
                Me.ctxtpdfdesc.Text = mcOPendingPdf.Rows(mcCPdfIno)("docdesc").ToString.Trim
                ' After showing, the index moves on, wrapping from the last row back to 0.
                If mcCPdfIno = mcOPendingPdf.Rows.Count - 1 Then
                    mcCPdfIno = 0
                Else
                    mcCPdfIno = mcCPdfIno + 1
                End If
            End If

        End If
    End Sub
End Class
