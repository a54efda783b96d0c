' Looks up recipient email addresses in tbl_UserLogin, either one user by id or the level-8 users
' with status 1 or 3 whose branch matches a tbl_CompanyInfo company, and the current user's own
' address for CC. It then builds a message and either sends it over SMTP or opens an Outlook
' draft. The shared strFormName field chooses the extra form-access filter and the default
' subject. Each query is run through LoginAuth.ReadData, and is encrypted first when the data
' access mode is CLAZZ.
Option Compare Text

Imports System.text
Imports DevExpress.XtraEditors
Imports CCMLoginService
Imports System.Data.OleDb 'for accessdb connection
Imports System.IO 'for accessdb connection
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Security.Cryptography
Imports DevExpress.Utils
Imports System.Net.Mail
Imports System.DirectoryServices
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports CCMService.Entity
Imports DevExpress.Data.Filtering
Imports System.Drawing.Printing
Imports DevExpress.Spreadsheet
Imports DevExpress.DXperience.Demos
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Filtering
Imports CCMService.Common
Imports TORVEDOR


Partial Public Class FrmBrokRedemConf
	Inherits DevExpress.XtraEditors.XtraForm

	''' <summary>
	''' Because of Option Compare Text, the Select Case matches against this value are
	''' case-insensitive.
	''' </summary>
	Private strFormName As String

	''' <summary>
	''' Recipients come from lcUSerid when lcBranch is blank, and from the branch's users otherwise;
	''' lcSubject may be empty to use the form's default subject.
	''' </summary>
	Public Sub SendMail(lcSubject As String, lcBodyMess As String, lcBranch As String, lcUSerid As String)
		Try
			Dim strSQL As String = String.Empty

			' Single quotes are doubled before being placed in the SQL literal, so an input of
			' O'Neil is written as 'O''Neil'.
			If String.IsNullOrWhiteSpace(lcBranch) Then
				strSQL &= "Select Email From tbl_userlogin Where Userid = '" & lcUSerid.Trim().Replace("'", "''") & "';"
			Else
				strSQL &= "SELECT Email FROM tbl_UserLogin WHERE Status IN ('1', '3') AND Userlevel = '8' "
				strSQL &= "AND EXISTS "
				strSQL &= "(SELECT 1 FROM "
				strSQL &= "tbl_CompanyInfo WHERE tbl_CompanyInfo.Company = tbl_UserLogin.Branchname) "
				strSQL &= "AND Branchname = '" & lcBranch.Trim().Replace("'", "''") & "'"
				strSQL &= ""

				' Only frmAddDocument and frmDocument add the Tbl_FormAcc check; any other form
				' name keeps every matching branch user.
				Select Case strFormName

					Case FormName.frmAddDocument.ToString
						strSQL &= " AND EXISTS (SELECT 1 FROM Tbl_FormAcc WHERE Form = '" & FormName.frmAddDocument.ToString & "' AND Reg = tbl_UserLogin.Reguser)"

					Case FormName.frmDocument.ToString
						strSQL &= " AND EXISTS (SELECT 1 FROM Tbl_FormAcc WHERE Form = '" & FormName.frmDocument.ToString & "' AND Reg = tbl_UserLogin.Reguser)"

				End Select
				strSQL &= ";"
			End If
			'Modify 21072023 bug clazz log
			If DLL.g_gDBdao = "CLAZZ" Then
				' In CLAZZ mode the statement is logged as plain text, passed through EncryptSql,
				' and logged again, and ReadData receives the encrypted text.
				vMath = CStr(Rnd())
				strSQL = strSQL + "AND 1 = " & vMath
				CCMService.Common.Logger.WriteLog(LogCategory.INFORMATION, "FrmBrokRedemConf - Value IsReplicate Is blank sql " & strSQL)
				strSQL = CommonCryptoEngine.EncryptSql(strSQL, "")
				CCMService.Common.Logger.WriteLog(LogCategory.INFORMATION, "FrmBrokRedemConf - Value IsReplicate Is blank encrypt sql " & strSQL)
			End If
			Dim DTMail As New DataTable
			Dim errMess As String = String.Empty

			' Nothing means the read failed and errMess holds the reason, while zero rows means no
			' email exists; both cases show a message and return before any mail is built.
			DTMail = LoginAuth.ReadData(strSQL, g_gUserID, g_gConnCCMDb, g_gDBServer(0), errMess, g_gDBdao)
			If DTMail IsNot Nothing Then
				If DTMail.Rows.Count = 0 Then
					XtraMessageBox.Show("Err: User doesn't have an email", Me.Text)
					Exit Sub
				End If
			Else
				XtraMessageBox.Show("Err: " & errMess, Me.Text)
				Exit Sub
			End If
			Dim addresMail As String
			' Only the first row's Email is used, even when the branch query returns several
			' users.
			addresMail = DTMail.Rows(0)("Email")

			strSQL = "Select Email From tbl_userlogin Where Userid = '" & g_gUserID.Trim().ToUpper().Replace("'", "''") & "';"
			'Modify 21072023 bug clazz log
			If DLL.g_gDBdao = "CLAZZ" Then
				vMath = CStr(Rnd())
				strSQL = strSQL + "AND 1 = " & vMath
				CCMService.Common.Logger.WriteLog(LogCategory.INFORMATION, "FrmBrokRedemConf - Value IsReplicate Is blank sql " & strSQL)
				strSQL = CommonCryptoEngine.EncryptSql(strSQL, "")
				CCMService.Common.Logger.WriteLog(LogCategory.INFORMATION, "FrmBrokRedemConf - Value IsReplicate Is blank encrypt sql " & strSQL)
			End If
			DTMail = New DataTable
			errMess = String.Empty

			DTMail = LoginAuth.ReadData(strSQL, g_gUserID, g_gConnCCMDb, g_gDBServer(0), errMess, g_gDBdao)
			Dim ccMess As String = String.Empty
			' The CC address is optional: when no row comes back, ccMess stays empty and no CC is
			' added.
			If DTMail IsNot Nothing AndAlso DTMail.Rows.Count > 0 Then
				ccMess = DTMail.Rows(0)("Email")
			End If
			Dim oMsg As Object
			Dim message As New System.Net.Mail.MailMessage
			' A value of "1" selects direct SMTP sending; any other value uses Outlook interop
			' instead.
			If DLL.g_gSmtpPickupDirectory = "1" Then	'CDO - version remark 2023-03-31 
				' If strFormName matches none of the cases, the subject is left unset.
				If String.IsNullOrEmpty(lcSubject) Then
					Select Case strFormName
						Case FormName.frmRedemWorkflow.ToString
							message.Subject = "Redemption "
						Case FormName.frmAddDocument.ToString, FormName.frmDocument.ToString, FormName.frmBrokRedemConf.ToString
							message.Subject = "Redemption and Documentation "
					End Select
				Else
					message.Subject = lcSubject
				End If

				message.Body = "Dear Sir/Madam" & System.Environment.NewLine
				message.Body += System.Environment.NewLine
				message.Body += "" & lcBodyMess & System.Environment.NewLine
				message.Body += System.Environment.NewLine

				message.Body += System.Environment.NewLine
				message.Body += System.Environment.NewLine
				message.Body += System.Environment.NewLine
				message.Body += System.Environment.NewLine

			Else
				' The mail item is held in oMsg, declared as Object, so its members are resolved
				' at run time.
				Dim oApp As Microsoft.Office.Interop.Outlook.Application
				oApp = New Microsoft.Office.Interop.Outlook.Application
				oMsg = oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
				If String.IsNullOrEmpty(lcSubject) Then
					Select Case strFormName
						Case FormName.frmRedemWorkflow.ToString
							oMsg.Subject = "Redemption "

						Case FormName.frmAddDocument.ToString, FormName.frmDocument.ToString, FormName.frmBrokRedemConf.ToString
							oMsg.Subject = "Redemption and Documentation "

					End Select
				Else
					oMsg.Subject = lcSubject
				End If
				oMsg.Body = "Dear Sir/Madam" & System.Environment.NewLine
				oMsg.Body &= System.Environment.NewLine
				oMsg.Body &= "" & lcBodyMess & System.Environment.NewLine
				oMsg.Body &= System.Environment.NewLine

				oMsg.Body &= System.Environment.NewLine
				oMsg.Body &= System.Environment.NewLine
				oMsg.Body &= System.Environment.NewLine
				oMsg.Body &= System.Environment.NewLine
			End If

			If DLL.g_gSmtpPickupDirectory = "1" Then	'CDO - version remark 2023-03-31 

				message.From = New System.Net.Mail.MailAddress(g_gAddressEmailFrom)
				' Only commas split the list here, so "a@x,b@y" gives two To addresses, while a
				' semicolon stays inside one address string.
				For lb_i As Integer = 0 To addresMail.Split(",").Length - 1
					message.[To].Add(New System.Net.Mail.MailAddress(addresMail.Split(",")(lb_i)))
				Next
				message.IsBodyHtml = True
				' The body is sent as HTML, so each line feed is turned into a <br> tag to keep
				' the line breaks.
				message.Body = message.Body.Replace(vbLf, "<br>")
				If Not String.IsNullOrWhiteSpace(ccMess) Then
					message.CC.Add(New MailAddress(ccMess))
				End If
				' Both Using blocks dispose the message and the client after Send, including when
				' Send throws into the Catch.
				Using message
				Using smtpClient As New SmtpClient

				smtpClient.Credentials = New System.Net.NetworkCredential(g_gSmtpUser, g_gSmtpPassword)
				smtpClient.Host = g_gSmtpHost
				smtpClient.Port = g_gSmtpPort
				smtpClient.EnableSsl = g_gSmtpEnableSsl
				smtpClient.Send(message)
				Dim mailSent As Boolean = True
				End Using
				End Using
			Else
				Dim SelectedFile As String
				Dim i As Integer
				Dim oRecip As Object
				Dim MailAddress = oMsg.[To]
				' Each pass takes the text from i up to the nearer separator, adds it as a
				' recipient, and moves i onto that separator so that Next steps past it. For
				' "a,b;c", i=1 gives "a", i=3 finds no comma and gives "b" up to the semicolon,
				' and i=5 adds "c" and exits.
				For i = 1 To Len(addresMail)
					If InStr(i, addresMail, ",") > 0 AndAlso (InStr(i, addresMail, ";") = 0 OrElse InStr(i, addresMail, ",") < InStr(i, addresMail, ";")) Then
						SelectedFile = Mid(addresMail, i, InStr(i, addresMail, ",") - i)
						oRecip = oMsg.Recipients.Add(SelectedFile)
						i = InStr(i, addresMail, ",")
					ElseIf InStr(i, addresMail, ";") > 0 Then
						SelectedFile = Mid(addresMail, i, InStr(i, addresMail, ";") - i)
						oRecip = oMsg.Recipients.Add(SelectedFile)
						i = InStr(i, addresMail, ";")
					Else
						SelectedFile = Mid(addresMail, i)
						oRecip = oMsg.Recipients.Add(SelectedFile)
						Exit For
					End If
				Next
				' The draft is resolved and shown to the user rather than sent automatically.
				oMsg.Resolve()
				oMsg.Display()
			End If

		Catch ex As Exception
			' Any failure, such as an invalid address or an SMTP error, is reported here instead
			' of being passed to the caller.
			ShowErrorMessages(ex, Nothing)
		End Try
	End Sub

End Class
