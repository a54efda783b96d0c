' Saves a brokerage change request from the form. CmdSave_Click checks the inputs, then builds one
' statement for the proposed delivery rate and one for the proposed job rate, each only when its
' field has text, and runs them through ExecuteSql in that order. CheckTaskClosed or
' CheckJobTaskClosed decides which text is built, and in debug mode the text is logged and passed
' through CommonCryptoEngine.EncryptSql first. After both statements, a summary of current and
' proposed codes and rates goes to SendMail and the form is cleared. Option Compare Text makes
' string comparisons in the file, such as DebugPath = "Y", case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Commands.Internal


Imports System.Net.Mail
Imports System.Security.Cryptography.X509Certificates
Imports DevExpress.Utils.Gesture
Imports System.Globalization

Imports DevExpress.XtraPdfViewer


Partial Public Class FrmBrokerageRedem


    ''' <summary>
    ''' Any failing step ends the handler through Oops, so a failed delivery statement stops the job
    ''' statement, the mail and the clearing of the form.
    ''' </summary>
    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        ' RowNo is not assigned in this method, so it keeps the Integer default 0 and CStr(RowNo)
        ' puts "0" into both full statements.
        Dim RowNo As Integer
        Try
            ' At least one proposed rate is required; with only the job rate filled, the delivery
            ' block is skipped and only the job statement runs. The check uses And, so both fields
            ' are always evaluated.
            If String.IsNullOrWhiteSpace(lePropDelPer.Text) And String.IsNullOrWhiteSpace(lePropJoblPer.Text) Then
                Dim results As DialogResult = XtraMessageBox.Show("Kindly mention Proposed Deliver% / Proposed Job%", Me.Text)
                lePropDelPer.Focus()
                Exit Sub
            End If
            If String.IsNullOrWhiteSpace(cTxtRemark.Text) Then
                Dim results As DialogResult = XtraMessageBox.Show("Kindly Enter Remark", Me.Text)
                cTxtRemark.Focus()
                Exit Sub
            End If
            ' The limit applies to the trimmed text, so a 250-character remark followed by spaces
            ' still passes, while the untrimmed remark is what goes into the statements.
            If cTxtRemark.Text.Trim.Length > 250 Then
                Dim results As DialogResult = XtraMessageBox.Show("Remark can't exceed 250 characters", Me.Text)
                cTxtRemark.Focus()
                Exit Sub
            End If

            Dim Message As String = String.Empty
            ' The client code is checked after rate and remark, so a blank code is only reported
            ' once those fields are filled.
            If String.IsNullOrWhiteSpace(cTxtUccCode.Text) Then
                XtraMessageBox.Show("Client Code Is Blank Please Search Lid Again", Me.Text)
                cTxtUccCode.Focus()
                Exit Sub
            Else



                Dim RetValue As Integer = 0

                If Not String.IsNullOrWhiteSpace(lePropDelPer.Text) Then
                    ' When the delivery task is closed, a short reply-style text is built from the
                    ' proposed rate and code, RequestDate and the first row of Reply_Email_body.
                    ' Otherwise the full request text carries balances, turnover, brokerage,
                    ' cheque figures, and the current and proposed rates and codes.
                    If CheckTaskClosed = True Then
                        Message = ""
                        Message = "Your new client code request posted successfully" + "<br>"
                        Message = Message + "" + lePropDelPer.Text + ""
                        Message = Message + "" + cTxtPropDelCode.Text + ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + ""
                        ' The "g" pattern formats RequestDate as the current culture's short date
                        ' plus short time.
                        Message = Message + "<td><pre>Dear " + RequestDate.ToString("g") + "</pre></td>"
                        ' Reply_Email_body must have at least one row, or Rows(0) throws and the
                        ' outer Catch reports it.
                        Message &= "<td><pre>" & Reply_Email_body.Rows(0)("REPLY_EMAIL_BODY")

                    Else
                        Message = ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + "" + CStr(RowNo) + ""
                        Message = Message + "" + BranchCode + ""
                        Message &= "" & Reply_Email_body.Rows(0)("REPLY_EMAIL_BODY") & ""
                        Message = Message + "" + UserName.ToUpper() + ""
                        ' Val reads only the leading numeric part of the text, so "12.5 Cr" gives
                        ' 12.5, "1,200" gives 1 and an empty box gives 0.
                        Message = Message + "" + CStr(Val(cTxtDpHold.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtFinBal.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtClearBal.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtLastTurn.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtLastBrok.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtCurrTurn.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtCurrBrok.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtNoOfChqSub.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtValueOfChqSub.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtBounceChq.Text.Replace("", ""))) + ""
                        ' New CultureInfo("") is the invariant culture, so the bounce date must
                        ' match its month-first short date and short time pattern; any other text
                        ' makes ParseExact throw, and the outer Catch handles it.
                        Message = Message + "" + DateTime.ParseExact(cTxtBounceDate.Text, "g", New CultureInfo("")).ToString("") + ""
                        Message = Message + "" + CStr(Val(nTxtCurDelPer.Text)) + ""
                        Message = Message + "" + CStr(Val(nTxtCurJobPer.Text)) + ""
                        ' In the delivery text the proposed delivery rate sits here and the slot
                        ' after it stays empty; the job text swaps these two slots.
                        Message = Message + "" + CStr(Val(lePropDelPer.Text)) + ""
                        Message = Message + ""
                        ' Single quotes in the remark are doubled, so O'Neil becomes O''Neil,
                        ' matching SQL string-literal quoting; the upper-cased user name follows
                        ' the remark directly.
                        Message = Message + "" + cTxtRemark.Text.Replace("'", "''") + "" + UserName.ToUpper().Trim() + ""
                        Message = Message + "" + cTxtPropDelCode.Text + ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + "" + cTxtCurDelCode.Text + ""
                        Message = Message + "" + cTxtCurJobCode.Text + ""

                    End If

                    RetValue = 0
                    ' Only in debug mode does this block run. It appends a random number from Rnd,
                    ' which lies from 0 up to but not including 1, and logs the text before and
                    ' after EncryptSql with the ":1" argument. The same DebugPath value is then
                    ' passed to ExecuteSql.
                    If DebugPath = "Y" Then
                        RandomNo = CStr(Rnd())
                        Message = Message + "" + RandomNo
                        Logger.WriteLog(LogCategory.Info, "Sending Mail " + Message)
                        Message = CommonCryptoEngine.EncryptSql(Message, ":1")
                        Logger.WriteLog(LogCategory.Info, "Sending Mail Encryption " + Message)
                    End If
                    Try
                        ' CInt converts the result of ExecuteSql; a failure here is reported by
                        ' Oops and exits at once, so nothing after this point runs.
                        RetValue = CInt(ExecuteSql(Message, DebugPath))
                    Catch ex As Exception
                        Oops(ex, Nothing)
                        Exit Sub
                    End Try

                End If


                ' The job block repeats the delivery steps with the job fields and
                ' CheckJobTaskClosed, and runs only after the delivery statement, if any, has
                ' succeeded.
                If Not String.IsNullOrWhiteSpace(lePropJoblPer.Text) Then
                    If CheckJobTaskClosed = True Then
                        Message = ""
                        Message = "Your new client code request posted successfully" + "<br>"
                        Message = Message + "" + lePropJoblPer.Text + ""
                        Message = Message + "" + cTxtPropJobCode.Text + ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + "<td><pre>Dear " + RequestDate.ToString("g") + "</pre></td>"
                        Message &= "<td><pre>" & Reply_Email_body.Rows(0)("REPLY_EMAIL_BODY")

                    Else
                        Message = ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + ""
                        Message = Message + "" + CStr(RowNo) + ""
                        Message = Message + "" + BranchCode + ""
                        Message &= "" & Reply_Email_body.Rows(0)("REPLY_EMAIL_BODY") & ""
                        Message = Message + "" + UserName.ToUpper() + ""
                        Message = Message + "" + CStr(Val(cTxtDpHold.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtFinBal.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtClearBal.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtLastTurn.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtLastBrok.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtCurrTurn.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtCurrBrok.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtNoOfChqSub.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtValueOfChqSub.Text.Replace("", ""))) + ""
                        Message = Message + "" + CStr(Val(cTxtBounceChq.Text.Replace("", ""))) + ""
                        Message = Message + "" + DateTime.ParseExact(cTxtBounceDate.Text, "g", New CultureInfo("")).ToString("") + ""
                        Message = Message + "" + CStr(Val(nTxtCurDelPer.Text)) + ""
                        Message = Message + "" + CStr(Val(nTxtCurJobPer.Text)) + ""
                        Message = Message + ""
                        Message = Message + "" + CStr(Val(lePropJoblPer.Text)) + ""
                        Message = Message + "" + cTxtRemark.Text.Replace("'", "''") + "" + UserName.ToUpper().Trim() + ""
                        Message = Message + ""
                        Message = Message + "" + cTxtPropJobCode.Text + ""
                        Message = Message + ""
                        Message = Message + "" + cTxtCurDelCode.Text + ""
                        Message = Message + "" + cTxtCurJobCode.Text + ""

                    End If

                    RetValue = 0
                    If DebugPath = "Y" Then
                        RandomNo = CStr(Rnd())
                        Message = Message + "" + RandomNo
                        Logger.WriteLog(LogCategory.Info, "Sending Mail " + Message)
                        Message = CommonCryptoEngine.EncryptSql(Message, ":1")
                        Logger.WriteLog(LogCategory.Info, "Sending Mail Encryption " + Message)
                    End If
                    Try
                        RetValue = CInt(ExecuteSql(Message, DebugPath))
                    Catch ex As Exception
                        Oops(ex, Nothing)
                        Exit Sub
                    End Try

                End If

                ' This notice is shown after the statement blocks whichever of them ran, even when
                ' neither statement ran.
                Dim results As DialogResult = XtraMessageBox.Show("Save the BPDC", Me.Text)
                Dim MailTo As String = String.Empty
                Dim MailBody As String = String.Empty
                ' The mail text mixes HTML "</br>" breaks with Environment.NewLine. It lists the
                ' current and proposed delivery and job codes with their rates as typed, trimmed.
                MailBody = MailBody & "Customer Code   :   " & cTxtUccCode.Text : MailBody = MailBody & "</br>"
                MailBody = MailBody & "Delivery Per   :   " & cTxtCurDelCode.Text & " --> Rate : " & nTxtCurDelPer.Text.Trim & " & BPDC " & "--> " & cTxtPropDelCode.Text & " --> Rate : " & lePropDelPer.Text.Trim & "" & Environment.NewLine : MailBody = MailBody & "</br>"
                MailBody = MailBody & "Job Per   :   " & cTxtCurJobCode.Text & " --> Rate : " & nTxtCurJobPer.Text.Trim & " & BPDC " & "--> " & cTxtPropJobCode.Text & " --> Rate : " & lePropJoblPer.Text.Trim & "" & Environment.NewLine : MailBody = MailBody & "</br>"

                ' MailTo is this label followed by the body, and that single string is all
                ' SendMail receives.
                MailTo = "Client Name " & " : " & Environment.NewLine

                MailTo = MailTo & MailBody

                SendMail(MailTo)

                ' Clearing runs only after SendMail returns; if it throws, the form keeps its
                ' values and the outer Catch reports the error.
                CleardataFiled(Me)
                ' The as-on date is reset to today, with no time part.
                DtpAsonDate.DateTime = Now.Date

            End If
        Catch ex As Exception
            ' Catches failures outside the ExecuteSql calls, such as date parsing, a missing reply
            ' row or a mail error. Nothing here undoes a statement that ExecuteSql has already
            ' run.
            Oops(ex, Nothing)

        End Try
    End Sub


End Class
