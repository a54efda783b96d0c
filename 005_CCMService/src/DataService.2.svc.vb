' Builds an XML acknowledgement of external e-KYC service requests whose generated documents match
' a file name and emails it as an attachment. SendEkycEmail opens a connection from decrypted app
' settings, then reads the recipients, the matching requests and the SMTP settings through the
' datatable helper, in that order. If any of the three queries returns no rows, it exits early
' without writing a file or sending mail. Mail send failures are logged inside the method and not
' rethrown; only the outer catch returns False.
Imports CCMService.Common
Imports CCMService.Common.CCMContext
Imports CCMService.Common.LogCategory
Imports System.ServiceModel.Activation
Imports CCMService.Authentication
Imports CCMService.DAL.DBConnection
Imports Renci.SshNet
Imports System.IO
Imports CCMService.Common.Enumerations
Imports CCMService.Common.EnumExtensions
Imports CCMService.Common.Contants
Imports System.Net.Mail
Imports System.Data
Imports CCMService.Store.CommonStoreController
Imports System.ServiceModel
Imports System.Configuration
Imports System.IO.Compression
Imports CCMService.DAL

Partial Public Class DataService
    Implements IDataService

    ''' <summary>
    ''' Used only in the outer catch, where its RequestDetails are passed to
    ''' ServiceError.CatchOperations.
    ''' </summary>
    Private objAuthenticateClient As AuthenticateClient

    Public Function SendEkycEmail(ByVal lcoption As String, ByVal lcfilename As String, ByVal lcemailto As String, ByVal lcemailcc As String, ByVal lcemailbcc As String)
        Try
            Dim lcorerrCDO = ""
            Dim lcenc = System.Configuration.ConfigurationManager.AppSettings("enc")
            Dim lcenc2 = System.Configuration.ConfigurationManager.AppSettings("enc2")
            Dim lcCRM_Svr = System.Configuration.ConfigurationManager.AppSettings("CRM_Svr")

            ' The two decrypted settings and CRM_Svr are passed to LD_Connect before any query
            ' runs.
            Dim dec As String = Decrypt(lcenc)
            Dim dec2 As String = Decrypt(lcenc2)
            Dim CRMpath As String = lcCRM_Svr
            Logger.WriteLog(LogCategory.Exception, "SET CONNECTION")
            lcorerrCDO = gcconnection.LD_Connect(dec, dec2, CRMpath)
            Dim sql As String = "  SELECT distinct TO_DESTINATION, CC_DESTINATION  " &
                  "  FROM CCM_EMAIL_DEST_CONFIG_T  " &
                  "  WHERE EMAIL_CODE = 'B' AND ACTIVE = '1' " &
                  "  AND SYSDATE BETWEEN START_DATE AND NVL(END_DATE, SYSDATE)"

            Dim dtEMailList As DataTable = New DataTable
            ' Only the first active row within its date range is used, and it replaces the
            ' lcemailto and lcemailcc values the caller passed.
            dtEMailList = datatable(sql)
            If dtEMailList.Rows.Count = 0 Then
                Exit Function
            Else
                lcemailto = dtEMailList.Rows(0)("TO_DESTINATION").ToString()
                lcemailcc = dtEMailList.Rows(0)("CC_DESTINATION").ToString()
            End If

            Const crlf = ControlChars.CrLf
            Dim dt As DataTable = New DataTable
            sql = ""
            sql = " SELECT A.SR_REF_NO, CS.ID_VALUE_1 AS ACCTNO, CONTENT_CATEGORY, UPLOAD_DATE, A.UPLOAD_USER, A.UPLOAD_BRANCH, A.CHANNEL, CREATION_USER_ID, CREATION_DATE, CREATION_BRANCH_CODE" &
                  " FROM CCM_SR_EKYC A, CUST_SVC_REQ_T CS, CCM_SR_EKYC_DOCUMENT_T DOC WHERE A.SR_REF_NO = CS.SR_REF_NO AND CS.SR_REF_NO = DOC.SR_REF_NO(+) and CONTENT_CATEGORY='External'"

            ' The file name is matched as a substring of FILE_PATH, with single quotes doubled, so
            ' a name like a'b becomes '%a''b%'. A Nothing file name becomes empty and matches
            ' every path.
            sql &= " AND A.SR_REF_NO IN(SELECT SR_REF_NO FROM CCM_SR_DOC_GENERATION_T WHERE FILE_PATH LIKE '%" & If(lcfilename, "").Replace("'", "''") & "%')"

            dt = datatable(sql)
            If dt.Rows.Count = 0 Then
                Exit Function
            End If

            ' DataTable.WriteXml needs a table name, and this name also becomes the element name
            ' for each row in the file.
            dt.TableName = "SR_REF_NO"
            Dim lcpath As String = ConfigurationManager.AppSettings("EKYCexternal")
            Dim lcfilename1 As String = "ACK_" & lcfilename
            Dim lcfullpath As String = lcpath & "\" & lcfilename1
            ' On failure the method logs the rejected name and exits before anything is written to
            ' disk.
            If Not IsPathInsideFolder(lcpath, lcfullpath) Then
                Logger.WriteLog(LogCategory.Exception, "Invalid file name: " & lcfilename)
                Exit Function
            End If

            dt.WriteXml(lcfullpath)
            sql = ""
            sql += "   select DISTINCT V.RESULT_TO_EMAIL ""EMAIL"", V.RESULT_CC_EMAIL ""CC"",R.SMTP_USERNAME,R.SMTP_PASSWORD,R.SMTP_SERVER,R.SMTP_PORT,R.SMTP_SSL_SETTING,R.From_Email, " & crlf &
                   "  V.CARD_EXPIRY_DATE " & crlf
            ' The ON 1=1 join pairs every configuration row with every server row, and only the
            ' first resulting row is read below.
            sql += "    FROM CCM_SR_CARD_VAR_CONFIG_T V  JOIN CCM_SERVER_MASTER_T R ON 1=1  " & crlf

            dt = datatable(sql)

            If dt.Rows.Count = 0 Then
                Exit Function
            End If
            Dim strsmtpUser As String = String.Empty
            Dim strsmtpPassWord As String = String.Empty
            Dim strsmtpSever As String = String.Empty
            Dim strsmtpPort As Integer = 0
            Dim strfromEmail As String = String.Empty

            Dim strError As String = ""
            Dim intError As Integer

            Dim mailMsg As MailMessage = New MailMessage
            Dim mgs = ""
            Dim Subject As String = ""
            strsmtpUser = dt.Rows(0)("SMTP_USERNAME").ToString()
            strsmtpPassWord = dt.Rows(0)("SMTP_PASSWORD").ToString()
            strsmtpSever = dt.Rows(0)("SMTP_SERVER").ToString()
            ' The port text is converted to Integer implicitly, so a non-numeric value throws and
            ' lands in the outer catch.
            strsmtpPort = dt.Rows(0)("SMTP_PORT").ToString()
            strfromEmail = dt.Rows(0)("From_Email").ToString()
            Subject = "Updated E-KYC Records"
            mgs = "External E-KYC Records for Confirmation uploaded in folder: " & lcfilename

            mailMsg.Subject = Subject
            mailMsg.IsBodyHtml = True

            mailMsg.Body = mgs
            mailMsg.From = New MailAddress(strfromEmail)
            Dim Email() As String = lcemailto.Split(",")
            For emailin As Integer = 0 To Email.Length - 1
                mailMsg.To.Add(New MailAddress(Email(emailin)))
            Next

            If Not String.IsNullOrWhiteSpace(lcemailcc) Then

                mailMsg.CC.Add(New MailAddress(lcemailcc))

            End If

            ' Attaches the XML file that was just written to lcfullpath.
            mailMsg.Attachments.Add(New System.Net.Mail.Attachment(lcfullpath))

            Try
                mailMsg.IsBodyHtml = True

                Dim smtp = New System.Net.Mail.SmtpClient()
                ' Credentials, host, port and SSL are set after SiteMailDelivery, so these
                ' database values replace any that the helper set on those properties.
                SiteMailDelivery(smtp)
                smtp.Credentials = New System.Net.NetworkCredential(strsmtpUser, strsmtpPassWord)
                smtp.Host = strsmtpSever
                smtp.Port = strsmtpPort
                ' SSL is enabled only when the setting is exactly Y.
                smtp.EnableSsl = (dt.Rows(0)("SMTP_SSL_SETTING").ToString() = "Y")

                smtp.[Send](mailMsg)
                strError = "Message sent"
            Catch ex As Exception
                Logger.WriteLog(LogCategory.Exception, "Error sending message for file " & lcfilename & " :" & ex.Message)
                strError = ex.Message
                intError = 1
            End Try

        Catch ex As Exception
            ServiceError.CatchOperations(ex, objAuthenticateClient.RequestDetails)
            Logger.WriteLog(LogCategory.Exception, If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message))
            Return False
        Finally
        End Try

    End Function

End Class
