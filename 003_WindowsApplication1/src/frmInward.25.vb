' Builds a rejection notice for the inward record shown on the form, sends it, and logs the
' result. GetSendMail looks up two internal addresses from the branch and maker codes. It collects
' the flagged rejection reasons from grvwInRejection plus any free-text reason, and assembles the
' body from form fields. After a Yes/No confirmation it sends either through SmtpClient, using the
' Final* settings, or through a late-bound Outlook mail item, chosen by MyModuleName, and records
' each attempt with getinwardInsert. Option Compare Text makes the = and <> string tests in this
' file case-insensitive, including the MyModuleName test.
Option Compare Text

Imports TORVEDOR.General
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports TORVEDOR
Imports System.Data.DataSetExtensions
Imports System.Text
Imports System.Data.OleDb
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.About
Imports DevExpress.Utils.StyleCollection.IStyleCollection
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Container
Imports DevExpress.XtraEditors.Validator
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid.Tools
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraGrid.Columns
Imports CCMService.Entity
Imports CCMService.Entity.General
Imports WindowsApplication1.A

Partial Public Class frmInward : Inherits DevExpress.XtraEditors.XtraForm : Implements IMenuDetails

    ''' <summary>
    ''' Reads only the form's current controls and class-level settings and returns nothing; its
    ''' outcome is shown through message boxes and the log rows written by getinwardInsert.
    ''' </summary>
    Private Sub GetSendMail()
        Try

            Dim StrReply As String = String.Empty
            Dim StrClientCode As String = ctxtInClientCode.Text.Trim
            Dim StrBranchCode As String = ctxtInBranchCode.Text.Trim
            ' The empty pieces still leave two spaces between parts: first "A", empty middle, last
            ' "C" gives "A    C" with four spaces, and the Trim at the body step removes only the
            ' outer spaces.
            Dim StrClientName As String = ctxtInFirstName.Text + " " + "" + " " + ctxtInMiddleName.Text + " " + "" + " " + ctxtInLastName.Text
            Dim StrAllUserMailId As String = String.Empty
            Dim StrEmailText As String = String.Empty
            Dim isGETMailSend As Boolean = False
            Dim objvalidation As New clsValidate
            Dim StrResult As String = ""
            Dim StrInwardSendBcc As String = ""
            Dim intReturnValue As Integer = 0


            ' Mode 12 with the branch code yields a raw record that GetRecord reduces to one
            ' address; it is stored in the class field StrAcMngRMMailID rather than a local, so
            ' the value stays on the form after this call.
            Dim strBrnMngrMailID As String = objmaster.getinwardData(MyConnection, 12, ctxtInBranchCode.Text.Trim, "", "", "", "", "", "", "", "", gstrFromLogin)
            StrAcMngRMMailID = objvalidation.GetRecord(strBrnMngrMailID, gstrFromLogin)

            ' Mode 13 is keyed on the maker code, not the branch, and gives the second internal
            ' recipient.
            Dim strRMMailID As String = objmaster.getinwardData(MyConnection, 13, ctxtMaker.Text.Trim, "", "", "", "", "", "", "", "", gstrFromLogin)
            StrAllUserMailId = objvalidation.GetRecord(strRMMailID, gstrFromLogin)


            For i As Integer = 0 To grvwInRejection.RowCount - 1
                ' Only rows whose flag cell converts to exactly 1 contribute a reason; a Nothing
                ' or non-numeric cell throws here and ends the whole send in the outer Catch.
                If CDbl(grvwInRejection.GetRowCellValue(i, StringPool.GetString(1213572)).ToString.Trim) = 1 Then
                    StrReply = StrReply + StringPool.GetString(5142304)
                    StrReply = StrReply + grvwInRejection.GetRowCellValue(i, StringPool.GetString(1767840)).ToString.Trim + StringPool.GetString(5142311)
                End If
            Next

            ' The free-text reason is appended after all grid reasons, with the same terminator
            ' each grid reason gets.
            If ctxtOtherReason.Text <> "" Then
                StrReply = StrReply + ctxtOtherReason.Text.ToString.Trim + StringPool.GetString(5142311)
            End If

            ' A default text stands in when no reason was appended, so the body and the log never
            ' carry an empty reason list.
            If StrReply.Trim = "" Then
                StrReply = StringPool.GetString(2754364)
            End If

            ' Labels and field values alternate in a fixed order, with the reason list always
            ' last.
            StrEmailText = StringPool.GetString(4637795) + ctxtRequestNo.Text + StringPool.GetString(4637852) _
                            + ntxtInwardNo.Text + StringPool.GetString(4637913) _
                            + dtInwardDate.Text + StringPool.GetString(5142318) _
                            + leInDocumentType.Text + StringPool.GetString(4637974) _
                            + leInAccountType.Text + StringPool.GetString(4638035) _
                            + ctxtMaker.Text + StringPool.GetString(4638096) _
                            + ctxtInAcSpecificCode.Text + StringPool.GetString(3430718) _
                            + StrClientName.Trim + StringPool.GetString(4638157) _
                            + ctxtInBranchCode.Text + StringPool.GetString(5142379) _
                            + StrReply

            ' Only the case where all three addresses are blank stops the send. The ElseIf chain
            ' shows at most one warning and then goes on to the confirmation. A blank client
            ' address is reported only when both internal addresses are present or both are blank;
            ' with the manager blank and the client blank, only the first warning appears.
            If StrAcMngRMMailID.Trim = "" And StrAllUserMailId.Trim = "" And ctxtInEmailID.Text.Trim = "" Then
                XtraMessageBox.Show(StringPool.GetString(5142476), StringPool.GetString(1391350) + Me.Text)
                Exit Sub
            ElseIf StrAcMngRMMailID.Trim = "" And StrAllUserMailId.Trim <> "" Then
                XtraMessageBox.Show(StringPool.GetString(4638491), StringPool.GetString(1391350) + Me.Text)
            ElseIf StrAcMngRMMailID.Trim <> "" And StrAllUserMailId.Trim = "" Then
                XtraMessageBox.Show(StringPool.GetString(4638568), StringPool.GetString(1391350) + Me.Text)
            ElseIf ctxtInEmailID.Text.Trim = "" Then
                XtraMessageBox.Show(StringPool.GetString(5142603), StringPool.GetString(1391350) + Me.Text)
            End If

            ' Answering No leaves without showing the wait form or writing any log row.
            If XtraMessageBox.Show(StringPool.GetString(5142672), StringPool.GetString(1391350) + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                ' Every exit path after this point sets the same wait form back to False.
                WaitForm.Instance(StringPool.GetString(1213146), Me) = True

                ' The branch chooses the transport; both branches address the same three
                ' recipients with the same subject and body.
                If MyModuleName = StringPool.GetString(2193) Then

                    Dim MailServer As New SmtpClient
                    MailServer.Credentials = New System.Net.NetworkCredential(Finaltication, Finalpaswd)
                    MailServer.Host = Finalhost
                    MailServer.Port = Finalportno
                    MailServer.EnableSsl = FinalSSL

                    Dim msg As New MailMessage()

                    msg.From = New MailAddress(FinalMailFrom)
                    If StrAcMngRMMailID.Trim() <> "" Then
                        ' A malformed address throws from the MailAddress constructor before the
                        ' inner Try, so it goes to the outer Catch and no log row is written.
                        msg.To.Add(New MailAddress(StrAcMngRMMailID))
                        StrInwardSendBcc = StrAcMngRMMailID
                    End If
                    If StrAllUserMailId.Trim() <> "" Then
                        msg.To.Add(New MailAddress(StrAllUserMailId))
                        StrInwardSendBcc = StrInwardSendBcc + StringPool.GetString(4386) + StrAllUserMailId
                    End If

                    If ctxtInEmailID.Text.Trim() <> "" Then
                        msg.To.Add(New MailAddress(ctxtInEmailID.Text.Trim()))
                        StrInwardSendBcc = StrInwardSendBcc + StringPool.GetString(4386) + ctxtInEmailID.Text
                    End If

                    msg.Subject = StringPool.GetString(4638661) + StrClientCode + StringPool.GetString(5403)
                    msg.Body = StrEmailText

                    ' Only SmtpFailedRecipientException is logged as a failure with mode 2 and the
                    ' exception text. Any other exception passes to the outer Catch with nothing
                    ' logged. Finally disposes the message and client on every path.
                    Try
                        MailServer.Send(msg)


                        '---Save Entry Success---
                        StrResult = objmaster.getinwardInsert(MyConnection, 1, Me.ctxtInAcSpecificCode.Text, Me.ctxtInMobileno.Text, StrAcMngRMMailID, StrReply, FinalMailCC, "", gstrFromLogin)

                    Catch ex As System.Net.Mail.SmtpFailedRecipientException
                        '---Save Entry Fail---
                        StrResult = objmaster.getinwardInsert(MyConnection, 2, Me.ctxtInAcSpecificCode.Text, Me.ctxtInMobileno.Text, StrAcMngRMMailID, StrReply, FinalMailCC, ex.Message, gstrFromLogin)
                    Finally
                        msg.Dispose()
                        MailServer.Dispose()
                    End Try

                    ' Only a numeric result of 1 counts as saved. A recipient failure whose mode 2
                    ' row saves with result 1 still goes on to the completion message.
                    intReturnValue = CInt(objValidate.ReplaceNumeric(StrResult, gstrFromLogin))
                    If intReturnValue <> 1 Then
                        WaitForm.Instance(StringPool.GetString(1213146), Nothing) = False
                        XtraMessageBox.Show(StringPool.GetString(5142797), StringPool.GetString(1391350) + Me.Text)
                        Exit Sub
                    End If
                Else
                    ' Outlook is driven late-bound: member names come from the string pool and are
                    ' invoked through CallByName, so a wrong name fails only at run time, in the
                    ' outer Catch.
                    Dim oApp As Microsoft.Office.Interop.Outlook.Application
                    Dim oNSpace As Object
                    Dim oMailItem As Object
                    Dim olApp As Object
                    Dim oRecipient As Object

                    'Create a new Outlook application
                    oApp = New Microsoft.Office.Interop.Outlook.Application
                    'set the namespace
                    oNSpace = oApp.GetNamespace(StringPool.GetString(1904269))
                    'Access the outbox folder namespace
                    olApp = CallByName(oNSpace, StringPool.GetString(1904278), CallType.Get, 4)

                    'Create a new message
                    oMailItem = oApp.CreateItem(0)
                    '0 = Outlook mail message item
                    'Compose the message
                    CallByName(oMailItem, StringPool.GetString(1904311), CallType.Let, StringPool.GetString(4638661) + StrClientCode + StringPool.GetString(5403))
                    ' Uses the same body text the SMTP branch assigns to msg.Body.
                    CallByName(oMailItem, StringPool.GetString(2754371), CallType.Let, StrEmailText)

                    'Add a recipient
                    If StrAcMngRMMailID.Trim() <> "" Then
                        ' Each recipient is added by getting the item's collection and calling a
                        ' method on it with the address; this repeats once for each non-blank
                        ' address.
                        oRecipient = CallByName(CallByName(oMailItem, StringPool.GetString(1904358), CallType.Get), StringPool.GetString(1331807), CallType.Method, StrAcMngRMMailID)
                    End If
                    If StrAllUserMailId.Trim() <> "" Then
                        oRecipient = CallByName(CallByName(oMailItem, StringPool.GetString(1904358), CallType.Get), StringPool.GetString(1331807), CallType.Method, StrAllUserMailId)
                    End If
                    If ctxtInEmailID.Text.Trim() <> "" Then
                        oRecipient = CallByName(CallByName(oMailItem, StringPool.GetString(1904358), CallType.Get), StringPool.GetString(1331807), CallType.Method, ctxtInEmailID.Text.Trim())
                    End If


                    Try
                        ' These two late-bound calls run in this order before the success row is
                        ' logged; if either throws, no row is written and the outer Catch handles
                        ' it.
                        CallByName(oMailItem, StringPool.GetString(71280), CallType.Method)
                        CallByName(oMailItem, StringPool.GetString(1870750), CallType.Method)
                        '---Save Entry Success---
                        StrResult = objmaster.getinwardInsert(MyConnection, 1, Me.ctxtInAcSpecificCode.Text, Me.ctxtInMobileno.Text, StrAcMngRMMailID, StrReply, FinalMailCC, "", gstrFromLogin)

                    Catch ex As System.Net.Mail.SmtpFailedRecipientException
                        '---Save Entry Fail---
                        StrResult = objmaster.getinwardInsert(MyConnection, 2, Me.ctxtInAcSpecificCode.Text, Me.ctxtInMobileno.Text, StrAcMngRMMailID, StrReply, FinalMailCC, ex.Message, gstrFromLogin)
                    End Try

                    ' Applies the same result-equals-1 check as the SMTP branch before the second
                    ' log pass.
                    intReturnValue = CInt(objValidate.ReplaceNumeric(StrResult, gstrFromLogin))
                    If intReturnValue <> 1 Then
                        WaitForm.Instance(StringPool.GetString(1213146), Nothing) = False
                        XtraMessageBox.Show(StringPool.GetString(5142797), StringPool.GetString(1391350) + Me.Text)
                        Exit Sub
                    End If

                    ' This pass logs the outcome against the client
                    ' address. The pass above logged it against StrAcMngRMMailID.
                    Try
                        '---Save Entry Success---
                        StrResult = objmaster.getinwardInsert(MyConnection, 1, Me.ctxtInAcSpecificCode.Text, Me.ctxtInMobileno.Text, Me.ctxtInEmailID.Text, StrReply, FinalMailCC, "", gstrFromLogin)

                    Catch ex As System.Net.Mail.SmtpFailedRecipientException
                        '---Save Entry Fail---
                        StrResult = objmaster.getinwardInsert(MyConnection, 2, Me.ctxtInAcSpecificCode.Text, Me.ctxtInMobileno.Text, Me.ctxtInEmailID.Text, StrReply, FinalMailCC, ex.Message, gstrFromLogin)
                    End Try

                    ' A failure of the second insert stops the send before the completion message,
                    ' even though the first row was already saved.
                    intReturnValue = CInt(objValidate.ReplaceNumeric(StrResult, gstrFromLogin))
                    If intReturnValue <> 1 Then
                        WaitForm.Instance(StringPool.GetString(1213146), Nothing) = False
                        XtraMessageBox.Show(StringPool.GetString(5142797), StringPool.GetString(1391350) + Me.Text)
                        Exit Sub
                    End If
                End If
                ' Reached only when every insert checked on the chosen branch returned 1.
                XtraMessageBox.Show(StringPool.GetString(1859248), StringPool.GetString(1391350) + Me.Text)

                WaitForm.Instance(StringPool.GetString(1213146), Nothing) = False
            End If

        Catch ex As Exception
            ' Hides the wait form even when the exception came before it was shown, then hands the
            ' exception to CatchExcetionHandler with this form.
            WaitForm.Instance(StringPool.GetString(1213146), Nothing) = False
            CatchExcetionHandler(ex, Me)
        End Try
    End Sub
End Class
