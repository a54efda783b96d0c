' Handles a verification grid's double-click and keyboard shortcuts, and emails clients after
' their holder details are updated. Double-clicking a row opens a different client form depending
' on the selected option and the user's rights. The send button first checks that some row is
' ticked. It then calls SendMailToClient, which looks up two addresses per ticked row and sends
' one message per row. Option Compare Text makes every string "=" and "<>" here case-insensitive,
' including the leOption.Text and "ADMIN" tests.
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports CCMService.Common
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns


Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns at once for a negative focused handle (no data row), when ConnectToSDDS returns
    ''' True, or when the row's CLIENTCODE is blank. Branch order matters: an ADMIN user on the
    ''' verification option always takes the first branch, so the third branch only runs for other
    ''' users on that same option.
    ''' </summary>
    Private Sub grVwVerifyClient_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grVwVerifyClient.DoubleClick
        Dim lcBOalectedSQL As String = ""
        If grVwVerifyClient.FocusedRowHandle < 0 Then
            Exit Sub
        End If

        If ConnectToSDDS() = True Then
            Exit Sub
        End If

        If grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CLIENTCODE").ToString.Trim <> "" Then
            ' Admin path: fills the shared frmclmastinst instance with the row's code and name and
            ' flags it as called from verification before showing it modally.
            If gaUserRights(16) = "ADMIN" And leOption.Text = "BO Holder list for client wise verification" Then
                Dim lnrowhandle As Integer
                Dim lcClientCode As String = ""
                Dim lcClientName As String = ""

                lnrowhandle = grVwVerifyClient.FocusedRowHandle
                ' Re-checks the handle already tested on entry; with the earlier test this can
                ' only fail if focus changed in between.
                If lnrowhandle < 0 Then
                    Exit Sub
                End If

                lcClientCode = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CLIENTCODE").ToString.Trim
                lcClientName = grVwVerifyClient.GetRowCellValue(lnrowhandle, "CLIENTNAME").ToString.Trim

                frmclmastinst.ctxtClientCode.Text = lcClientCode
                frmclmastinst.ctxtClientName.Text = lcClientName

                frmclmastinst.pbcalledfromverify = True
                Dim lnDialogResult As DialogResult = frmclmastinst.ShowDialog(Me)
            ElseIf leOption.Text = "BO Transmission status for Client wise" Then

                Dim lnrowhandle As Integer
                Dim lcClientCode As String = ""
                Dim lcClientName As String = ""

                lnrowhandle = grVwVerifyClient.FocusedRowHandle
                If lnrowhandle < 0 Then
                    Exit Sub
                End If

                lcClientCode = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CLIENTCODE").ToString.Trim
                lcClientName = grVwVerifyClient.GetRowCellValue(lnrowhandle, "CLIENTNAME").ToString.Trim

                frmclmastinst.ctxtClientCode.Text = lcClientCode
                frmclmastinst.ctxtClientName.Text = lcClientName
                frmclmastinst.lcfromdate = ddpfromdt.Text
                frmclmastinst.lctodate = ddptodt.Text


                Dim lnDialogResult As DialogResult = frmclmastinst.ShowDialog(Me)

            ElseIf leOption.Text = "BO Holder list for client wise verification" Then
                lcBOalectedSQL = ""
                lcBOalectedSQL &= "Select email1 from classdb.client1 where del_ind<>'Y' and clientcode='" & grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CLIENTCODE").ToString.Replace("'", "''") & "'"

                ' When encryption is on, a fresh Rnd() key is stored in gGlobalKey and appended as
                ' a trailing SQL comment line. The text is logged, then replaced by its encrypted
                ' form, and logged again.
                If gEncryptDecrypt = "Y" Then
                    gGlobalKey = CStr(Rnd())
                    lcBOalectedSQL = lcBOalectedSQL & vbCrLf & "-- enc Key: " & gGlobalKey
                    Logger.WriteLog(LogCategory.GUI, "Query Before Encryption  " + lcBOalectedSQL)
                    lcBOalectedSQL = CommonCryptoEngine.EncryptSql(lcBOalectedSQL, "ENCRYPTION_PROC")
                    Logger.WriteLog(LogCategory.GUI, "Query after Encryption  " + lcBOalectedSQL)
                End If

                Dim lcval As clsValidate = New clsValidate
                Dim lcrecord As String
                lcrecord = ""

                ' The second argument tells GetRecord whether the query text is encrypted: 1 when
                ' gEncryptDecrypt is "Y", otherwise 0.
                lcrecord = lcval.GetRecord(lcBOalectedSQL, If(gEncryptDecrypt = "Y", 1, 0))

                ' Only an exact returned value of "1" opens a new frmclmastinst in verify mode,
                ' modelessly. Any other value, including an empty result, goes to the
                ' client-master form.
                If lcrecord = "1" Then
                    Dim otxnclmast As New frmclmastinst

                    otxnclmast.mbcalledfromverify = True
                    otxnclmast.mcclientcode = CStr(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CLIENTCODE"))

                    otxnclmast.Show()
                Else

                    ' Sets the shared globals that the client-master form reads. Each
                    ' CStr/CLng/CDbl conversion throws if its cell holds a value that cannot
                    ' convert.
                    gbCalledFromVerify = True
                    gcClientPanNo = ""
                    gcClientCode = CStr(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "COMMONCLIENTNUMBER"))
                    gcClientName = CStr(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CLIENTCODE"))
                    gnClientAadharNo = CLng(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "amld_ent_verified"))

                    Dim ClientMasterform As New FrmClientMaster_New
                    ClientMasterform.mnpcommonclientnumber = CDbl(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CLIENTCODE"))
                    ClientMasterform.Show()

                End If

            End If

        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Escape runs the closing routine. Ctrl plus R, S, E or X (key values 82, 83, 69, 88) clicks
    ''' Refresh, Save, Excel or Exit. F1 opens the compiled help file from the Help folder under the
    ''' startup path at a fixed topic id. Each handled key returns right away, and any exception is
    ''' shown through ShowException.
    ''' </summary>
    Private Sub frmBoHolderVerifyTransmit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                frmBoHolderVerifyTransmit_Closing()
                Return
            End If
            If e.Control Then
                If e.KeyValue = 82 Then
                    cmdRefresh.PerformClick()
                    Return
                End If
                If e.KeyValue = 83 Then
                    cmdSave.PerformClick()
                    Return
                End If
                If e.KeyValue = 69 Then
                    cmdExcel.PerformClick()
                    Return
                End If
                If e.KeyValue = 88 Then
                    cmdExit.PerformClick()
                    Return
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "/Help/Help.chm", HelpNavigator.TopicId, "7314")
            End If
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Needs at least one row whose Check cell equals 1; otherwise it shows a warning and sends
    ''' nothing. This scan runs before any filter is cleared, so only rows visible under the current
    ''' filter count.
    ''' </summary>
    Private Sub btnsendemail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsendemail.Click
        Dim llFlag As Boolean = False
        For lnI As Integer = 0 To grVwVerifyClient.RowCount - 1
            If grVwVerifyClient.GetRowCellValue(lnI, "Check") = 1 Then
                llFlag = True
            End If
        Next

        If llFlag = True Then
            SendMailToClient()
        Else
            Dim rsmyrs11 As DialogResult = XtraMessageBox.Show("Check box is not marked", "BELBETIA CCMS - " & Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then clears the grid filter so handles 0 to RowCount-1 cover every
    ''' row, not just the filtered ones.
    ''' </summary>
    Private Sub SendMailToClient()
        Try

            Dim DpId As String = String.Empty
            Dim Either As String = String.Empty
            Dim ClientCode As String = String.Empty
            Dim BoHolderFirstId As String = String.Empty
            Dim BoHolderSecondId As String = String.Empty
            Dim ValidateFunObj As New clsValidate
            Dim EMailIdClient1 As String = String.Empty
            Dim EMailIdClient2 As String = String.Empty
            Dim ClientEmailString As String = String.Empty
            Dim EmailSendToClientString As Boolean = False
            Dim ClientCCEMailId As String = String.Empty
            Dim mailcnt As Integer = 0

            If XtraMessageBox.Show("Are you sure you want to send mail", "BELBETIA CCMS - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                grVwVerifyClient.ActiveFilter.Clear()

                ' The per-row values are reset at the bottom of each pass. An unticked row
                ' therefore keeps them empty and skips every lookup and send.
                For lnI As Integer = 0 To grVwVerifyClient.RowCount - 1
                    If grVwVerifyClient.GetRowCellValue(lnI, "Check") = 1 Then
                        ClientCode = grVwVerifyClient.GetRowCellValue(lnI, "CLIENTCODE").ToString.Trim
                    End If
                    If grVwVerifyClient.GetRowCellValue(lnI, "Check") = 1 Then
                        BoHolderFirstId = grVwVerifyClient.GetRowCellValue(lnI, "chk_by_bo").ToString.Trim
                    End If
                    If grVwVerifyClient.GetRowCellValue(lnI, "Check") = 1 Then
                        BoHolderSecondId = grVwVerifyClient.GetRowCellValue(lnI, "chkd_by_bod").ToString.Trim
                    End If
                    ' The client address comes from classdb.client1 by client code, using the same
                    ' quote doubling and optional encryption as the double-click lookup.
                    If ClientCode.Trim <> "" Then
                        Dim GetEmailQuery As String = "Select email1 from classdb.client1 where del_ind<>'Y' and clientcode='" & ClientCode.Replace("'", "''") & "'"

                        If gEncryptDecrypt = "Y" Then
                            gGlobalKey = CStr(Rnd())
                            GetEmailQuery = GetEmailQuery & vbCrLf & "-- enc Key: " & gGlobalKey
                            Logger.WriteLog(LogCategory.GUI, "Query Before Encryption  " + GetEmailQuery)
                            GetEmailQuery = CommonCryptoEngine.EncryptSql(GetEmailQuery, "ENCRYPTION_PROC")
                            Logger.WriteLog(LogCategory.GUI, "Query after Encryption  " + GetEmailQuery)
                        End If

                        EMailIdClient1 = ValidateFunObj.GetRecord(GetEmailQuery, If(gEncryptDecrypt = "Y", 1, 0))
                    End If
                    ' The second address comes from classdb.BoHolder, matched on accountid with
                    ' the chk_by_bo value.
                    If BoHolderFirstId.Trim <> "" Then
                        Dim GetBoHolderEmailQuery As String = "Select emailid from classdb.BoHolder where del_ind<>'Y' and accountid='" & BoHolderFirstId.Replace("'", "''") & "'"

                        If gEncryptDecrypt = "Y" Then
                            gGlobalKey = CStr(Rnd())
                            GetBoHolderEmailQuery = GetBoHolderEmailQuery & vbCrLf & "-- enc Key: " & gGlobalKey
                            Logger.WriteLog(LogCategory.GUI, "Query Before Encryption  " + GetBoHolderEmailQuery)
                            GetBoHolderEmailQuery = CommonCryptoEngine.EncryptSql(GetBoHolderEmailQuery, "ENCRYPTION_PROC")
                            Logger.WriteLog(LogCategory.GUI, "Query after Encryption  " + GetBoHolderEmailQuery)
                        End If

                        EMailIdClient2 = ValidateFunObj.GetRecord(GetBoHolderEmailQuery, If(gEncryptDecrypt = "Y", 1, 0))

                    End If
                    ' The chkd_by_bod value builds the body, appearing after the first id in the
                    ' DP_ID text. Because ClientCCEMailId copies it, a row with this value blank
                    ' is never mailed.
                    If BoHolderSecondId.Trim <> "" Then
                        ClientCCEMailId = BoHolderSecondId
                        ClientEmailString = "Dear Sir / Madam," & vbCrLf & vbCrLf & "Updation in respect of the BO Holder has been done for the ClientCode " & ClientCode & ", DP_ID:" & BoHolderFirstId & "," & BoHolderSecondId & (vbCrLf & vbCrLf & "Kindly verify the updated information at the earliest and confirm the same by logging on to BELBETIA Highway." & vbCrLf & vbCrLf & "Thanks & Regards," & vbCrLf & "BELBETIA")
                    End If

                    ' Mails the row only if at least one address was found and both the client
                    ' code and the second id are present. For example, a ticked row with code C1,
                    ' a blank client1 email, a BoHolder email found and a second id set sends one
                    ' message to that single address.
                    If (EMailIdClient1.Trim <> "" Or EMailIdClient2.Trim <> "") And ClientCode.Trim <> "" And ClientCCEMailId.Trim <> "" Then
                        ' Shows the wait form before the send; it is hidden after the loop ends or
                        ' in the Catch.
                        WaitForm.Instance("GetWait", Nothing) = True
                        ' A new SMTP client and message are built from the global mail settings
                        ' for each row, and the Using blocks dispose both once the send is done.
                        Using smClient As New System.Net.Mail.SmtpClient
                        smClient.Credentials = New System.Net.NetworkCredential(gEmailName, gEmailPassword)
                        smClient.Host = gEmailHost
                        smClient.Port = gEmailPort
                        smClient.EnableSsl = gEmailSsl
                        Using email_login As New System.Net.Mail.MailMessage
                        email_login.From = New System.Net.Mail.MailAddress(gEmailFrom)
                        If EMailIdClient1.Trim <> "" Then
                            email_login.[To].Add(New System.Net.Mail.MailAddress(EMailIdClient1))
                        End If
                        If EMailIdClient2.Trim <> "" Then
                            email_login.[To].Add(New System.Net.Mail.MailAddress(EMailIdClient2))
                        End If
                        email_login.Subject = "Verification of BO Holder Information has been done for the ClientCode " & ClientCode & "."
                        email_login.Body = ClientEmailString
                        smClient.Send(email_login)
                        End Using
                        End Using
                        ' Counts only rows whose Send returned without throwing. A throw leaves
                        ' the loop, so later rows are not mailed.
                        mailcnt = mailcnt + 1
                    End If
                    ClientCode = ""
                    BoHolderFirstId = ""
                    BoHolderSecondId = ""
                    EMailIdClient1 = ""
                    EMailIdClient2 = ""
                    ClientEmailString = ""
                    ClientCCEMailId = ""

                Next
                WaitForm.Instance("GetWait", Nothing) = False
                ' The success message appears only when at least one mail went out; if none
                ' qualified, the loop ends without any message.
                If mailcnt <> 0 Then
                    XtraMessageBox.Show("Mails Sent Successfully ", "BELBETIA CCMS - " & Me.Text)
                    mailcnt = 0
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            WaitForm.Instance("GetWait", Nothing) = False
            ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Gives the option selector the focus when the form first appears, so the user can pick a view
    ''' before anything else.
    ''' </summary>
    Private Sub frmBoHolderVerifyTransmit_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        leOption.Focus()
    End Sub

End Class
