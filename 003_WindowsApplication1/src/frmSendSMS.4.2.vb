' Sends SMS messages from the form's grids in one pass, driven by a single event handler. Ticked
' rows in the SMS detail grid are crossed with each ticked SMS type. For each pair, a template is
' picked from the message grid using the row's per-type status code. Its %-tokens are filled from
' ClientDetails and from old/new values in the detail row, and the text goes to SendSMS and then
' SaveSMSLOG. Ticked rows in the view-log grid are resent as stored and logged again. Option
' Compare Text makes every = and <> string test here case-insensitive, but String methods such as
' Replace and IndexOf are not affected by it.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs the whole send: it checks the provider and the selection, sends generated messages for
    ''' each ticked detail row and ticked SMS type, resends ticked log rows, then refreshes the
    ''' grids. Any exception goes to CatchOperations, and messages sent before it stay sent and
    ''' logged.
    ''' </summary>
    Private Sub frmSendSMS_frmSendSMS() Handles Me.frmSendSMS
        Dim lc_SMSMessage As String = ""
        Dim lc_MobileNo As String
        Dim lc_CharBefore As String = ""
        Dim lc_CharAfter As String = ""
        Dim lc_SMSMask As String = ""
        ' Holds the NSMSTYPE cell text; it is compared as a number in the type-6 test and in the
        ' Select Case below.
        Dim ln_SMSType As String = ""
        Dim lc_OldBankDetail As String = ""
        Dim lc_NewBankDetail As String = ""
        Dim ClientResultDt As New DataTable()
        Dim miExpo As Integer
        Dim lc_RespMessage As String

        Dim lc_BeginValue As Integer
        Dim ClientDetailDt As New DataTable()
        ' True when ClientDetails returned at least one row for the current detail row; it decides
        ' whether tokens are filled or cut out together with their bracketed group.
        Dim lbChk As Boolean = False
        ' Becomes 1 as soon as any row in either grid is ticked; it is only used for the
        ' nothing-selected check.
        Dim ln_Loop As Integer = 0
        Try
            ' Index is zero-based, so this shows the third tab page.
            tbpage.SelectedTabPageIndex = 2
            ' A zero provider means none is chosen, so the handler stops before anything is sent
            ' or logged.
            If mnsmsprovider = 0 Then
                XtraMessageBox.Show("No SMS provider is selected", Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' CloseEditor commits a checkbox that is still being edited, so GetRowCellValue below
            ' sees the latest tick.
            Call grvwSMSDetail.CloseEditor()
            Call grvwViewLog.CloseEditor()
            For i = 0 To grvwSMSDetail.RowCount - 1
                ' The trimmed cell text is compared as a number with 1, so a ticked cell must read
                ' as the value 1.
                If grvwSMSDetail.GetRowCellValue(i, "SENDSMS").ToString.Trim() = 1 Then
                    ln_Loop = 1
                    Exit For
                End If
            Next
            For i = 0 To grvwViewLog.RowCount - 1
                If grvwViewLog.GetRowCellValue(i, "Resend SMS").ToString.Trim() = 1 Then
                    ln_Loop = 1
                    Exit For
                End If
            Next
            ' Neither grid has a ticked row, so the handler leaves without sending and without
            ' refreshing.
            If ln_Loop = 0 Then
                XtraMessageBox.Show("No Record is selected", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            For i = 0 To grvwSMSDetail.RowCount - 1


                If grvwSMSDetail.GetRowCellValue(i, "SENDSMS").ToString.Trim() = 1 Then

                    ' Client details are looked up per row by client number and account type; only
                    ' Rows(0) is read later.
                    ClientDetailDt = ClientDetails(grvwSMSDetail.GetRowCellValue(i, "NCOMMONCLIENTNUMBER").ToString, grvwSMSDetail.GetRowCellValue(i, "NACCOUNTTYPE").ToString)
                    If ClientDetailDt Is Nothing Or ClientDetailDt.Rows.Count <= 0 Then
                        lbChk = False
                    Else
                        lbChk = True
                    End If
                    ' Each detail row is crossed with every ticked SMS type. For example, with two
                    ' types ticked and both matching CSMSTYPE columns filled, that row produces
                    ' two messages.
                    For j = 0 To grvwSMSType.RowCount - 1
                        If grvwSMSType.GetRowCellValue(j, "Select").ToString.Trim() = 1 Then
                            ln_SMSType = grvwSMSType.GetRowCellValue(j, "NSMSTYPE").ToString.Trim()
                        Else
                            Continue For
                        End If
                        lc_MobileNo = grvwSMSDetail.GetRowCellValue(i, "CMOBILENUMBER").ToString.Trim()
                        ' The column name is built from the type, so type 4 reads "CSMSTYPE4". Its
                        ' value is the key that picks the template, and a blank value means the
                        ' row has nothing to send for that type.
                        Dim lc_EnteredBy = grvwSMSDetail.GetRowCellValue(i, "CSMSTYPE" & ln_SMSType).ToString.Trim()
                        If lc_EnteredBy = "" Then
                            Continue For
                        Else
                            ' The default-message box replaces the key with "0" only after the
                            ' blank check, so a blank per-type column still skips the type.
                            If chkDefaultMessage.Checked = True Then
                                lc_EnteredBy = "0"
                            End If
                            ' Reset for each type so that the previous type's text cannot carry
                            ' over when no template matches.
                            lc_SMSMessage = ""
                            ' The loop does not stop at the first match, so the last message row
                            ' whose CCLIENTSTATUS equals the key wins.
                            For k = 0 To grvwMessage.RowCount - 1
                                If grvwMessage.GetRowCellValue(k, "CCLIENTSTATUS").ToString.Trim() = lc_EnteredBy Then
                                    lc_SMSMessage = grvwMessage.GetRowCellValue(k, "Message").ToString.Trim()
                                End If
                            Next
                            ' Leaves the whole handler: messages already sent for earlier rows
                            ' stay sent, and the log resends and the refresh do not run.
                            If lc_SMSMessage = "" Then
                                XtraMessageBox.Show("Message is not selected for sending", Me.Text, MessageBoxButtons.OK)
                                Exit Sub
                            End If
                            ' Type 6 builds old and new bank text from only the fields that differ
                            ' between the OLD and NEW columns.
                            If ln_SMSType = 6 Then
                                lc_OldBankDetail = ""
                                lc_NewBankDetail = ""
                                If grvwSMSDetail.GetRowCellValue(i, "OLDCBANKNAME").ToString.Trim() <> grvwSMSDetail.GetRowCellValue(i, "NEWCBANKNAME").ToString.Trim() Then
                                    ' The bank name part starts with a line break and the later
                                    ' parts with ", ". For example, names "X" vs "Y" and account
                                    ' numbers "1" vs "2", with everything else equal, give an old
                                    ' text of CRLF "Bank Name: X, A/c No: 1".
                                    lc_OldBankDetail = lc_OldBankDetail & vbCrLf & "Bank Name: " & grvwSMSDetail.GetRowCellValue(i, "OLDCBANKNAME").ToString.Trim()
                                    lc_NewBankDetail = lc_NewBankDetail & vbCrLf & "Bank Name: " & grvwSMSDetail.GetRowCellValue(i, "NEWCBANKNAME").ToString.Trim()

                                End If
                                If grvwSMSDetail.GetRowCellValue(i, "OLDCBANKACCOUNTNUMBER").ToString.Trim() <> grvwSMSDetail.GetRowCellValue(i, "NEWCBANKACCOUNTNUMBER").ToString.Trim() Then
                                    lc_OldBankDetail = lc_OldBankDetail & ", A/c No: " & grvwSMSDetail.GetRowCellValue(i, "OLDCBANKACCOUNTNUMBER").ToString.Trim()
                                    lc_NewBankDetail = lc_NewBankDetail & ", A/c No: " & grvwSMSDetail.GetRowCellValue(i, "NEWCBANKACCOUNTNUMBER").ToString.Trim()

                                End If
                                If grvwSMSDetail.GetRowCellValue(i, "OLDNACCOUNTTYPE").ToString.Trim() <> grvwSMSDetail.GetRowCellValue(i, "NEWNACCOUNTTYPE").ToString.Trim() Then
                                    lc_OldBankDetail = lc_OldBankDetail & ", A/c Type: " & grvwSMSDetail.GetRowCellValue(i, "OLDNACCOUNTTYPE").ToString.Trim()
                                    lc_NewBankDetail = lc_NewBankDetail & ", A/c Type: " & grvwSMSDetail.GetRowCellValue(i, "NEWNACCOUNTTYPE").ToString.Trim()

                                End If
                                If grvwSMSDetail.GetRowCellValue(i, "OLDCBANKMICRCODE").ToString.Trim() <> grvwSMSDetail.GetRowCellValue(i, "NEWCBANKMICRCODE").ToString.Trim() Then
                                    lc_OldBankDetail = lc_OldBankDetail & ", Bank MICR: " & grvwSMSDetail.GetRowCellValue(i, "OLDCBANKMICRCODE").ToString.Trim()
                                    lc_NewBankDetail = lc_NewBankDetail & ", Bank MICR: " & grvwSMSDetail.GetRowCellValue(i, "NEWCBANKMICRCODE").ToString.Trim()

                                End If
                                If grvwSMSDetail.GetRowCellValue(i, "OLDCIFSCCODE").ToString.Trim() <> grvwSMSDetail.GetRowCellValue(i, "NEWCIFSCCODE").ToString.Trim() Then
                                    lc_OldBankDetail = lc_OldBankDetail & ", IFSC Code: " & grvwSMSDetail.GetRowCellValue(i, "OLDCIFSCCODE").ToString.Trim()
                                    lc_NewBankDetail = lc_NewBankDetail & ", IFSC Code: " & grvwSMSDetail.GetRowCellValue(i, "NEWCIFSCCODE").ToString.Trim()

                                End If
                                ' With no differing field both texts stay empty; Continue For
                                ' moves on to the next SMS type, so no bank-change SMS is built
                                ' for this row and type.
                                If lc_OldBankDetail = "" Or lc_NewBankDetail = "" Or lc_OldBankDetail = lc_NewBankDetail Then
                                    Continue For
                                End If
                            End If
                            ' Each pass resolves the first "%" in the text. The test is > 0, so a
                            ' "%" at index 0 ends the loop and is left in place.
                            While lc_SMSMessage.IndexOf("%") > 0
                                miExpo = lc_SMSMessage.IndexOf("%")
                                If lbChk = False Then
                                    ' Without client details every token is cut together with its
                                    ' bracketed group. Example: in "Hi (ID %3) ok", "(" is at 3
                                    ' and "%" at 7, so Substring(3, 7) is "(ID %3)", which becomes
                                    ' a space, giving "Hi   ok".
                                    lc_BeginValue = lc_SMSMessage.Substring(0, miExpo).LastIndexOf("(")
                                    ' The length miExpo - lc_BeginValue + 3 runs from the "("
                                    ' through the two token characters and one more character,
                                    ' which is expected to be the closing ")"; the cut also needs
                                    ' a "(" before the token.
                                    lc_CharBefore = lc_SMSMessage.Substring(lc_BeginValue, miExpo - lc_BeginValue + 3)
                                    lc_SMSMessage = lc_SMSMessage.Replace(lc_CharBefore, " ")
                                Else
                                    ' A "%" at the very end is read alone, with nothing after it. Tokens
                                    ' %1 to %6 come from the first client-details row. %O and %N
                                    ' are filled only inside the type cases below. Replace fills
                                    ' every occurrence of a token at once.
                                    lc_CharAfter = lc_SMSMessage.Substring(miExpo, Math.Min(2, lc_SMSMessage.Length - miExpo))
                                    ' %1 and %2 are filled even when the client value is blank;
                                    ' only %3 to %6 fall back to cutting their group.
                                    If lc_CharAfter = "%1" Then
                                        lc_SMSMessage = lc_SMSMessage.Replace("%1", ClientDetailDt.Rows(0)("Client Status").ToString.Trim())
                                    ElseIf lc_CharAfter = "%2" Then
                                        lc_SMSMessage = lc_SMSMessage.Replace("%2", ClientDetailDt.Rows(0)("FirmName").ToString.Trim())
                                    ElseIf lc_CharAfter = "%3" Then
                                        ' A blank optional id removes its whole bracketed label
                                        ' with the same cut used when there are no client details,
                                        ' instead of leaving an empty value.
                                        If ClientDetailDt.Rows(0)("LD Terminal Id").ToString.Trim() <> "" Then
                                            lc_SMSMessage = lc_SMSMessage.Replace("%3", ClientDetailDt.Rows(0)("LD Terminal Id").ToString.Trim())
                                        Else
                                            lc_BeginValue = lc_SMSMessage.Substring(0, miExpo).LastIndexOf("(")
                                            lc_CharBefore = lc_SMSMessage.Substring(lc_BeginValue, miExpo - lc_BeginValue + 3)
                                            lc_SMSMessage = lc_SMSMessage.Replace(lc_CharBefore, " ")
                                        End If
                                    ElseIf lc_CharAfter = "%4" Then
                                        If ClientDetailDt.Rows(0)("LD Client Code").ToString.Trim() <> "" Then
                                            lc_SMSMessage = lc_SMSMessage.Replace("%4", ClientDetailDt.Rows(0)("LD Client Code").ToString.Trim())
                                        Else
                                            lc_BeginValue = lc_SMSMessage.Substring(0, miExpo).LastIndexOf("(")
                                            lc_CharBefore = lc_SMSMessage.Substring(lc_BeginValue, miExpo - lc_BeginValue + 3)
                                            lc_SMSMessage = lc_SMSMessage.Replace(lc_CharBefore, " ")
                                        End If
                                    ElseIf lc_CharAfter = "%5" Then
                                        If ClientDetailDt.Rows(0)("CDSL BO Id").ToString.Trim() <> "" Then
                                            lc_SMSMessage = lc_SMSMessage.Replace("%5", ClientDetailDt.Rows(0)("CDSL BO Id").ToString.Trim())
                                        Else
                                            lc_BeginValue = lc_SMSMessage.Substring(0, miExpo).LastIndexOf("(")
                                            lc_CharBefore = lc_SMSMessage.Substring(lc_BeginValue, miExpo - lc_BeginValue + 3)
                                            lc_SMSMessage = lc_SMSMessage.Replace(lc_CharBefore, " ")
                                        End If
                                    ElseIf lc_CharAfter = "%6" Then
                                        If ClientDetailDt.Rows(0)("NSDL BO Id").ToString.Trim() <> "" Then
                                            lc_SMSMessage = lc_SMSMessage.Replace("%6", ClientDetailDt.Rows(0)("NSDL BO Id").ToString.Trim())
                                        Else
                                            lc_BeginValue = lc_SMSMessage.Substring(0, miExpo).LastIndexOf("(")
                                            lc_CharBefore = lc_SMSMessage.Substring(lc_BeginValue, miExpo - lc_BeginValue + 3)
                                            lc_SMSMessage = lc_SMSMessage.Replace(lc_CharBefore, " ")
                                        End If
                                    End If
                                    ' The type text is matched as a number. Types outside 1 to 6
                                    ' have no case, so only the check after the Select clears
                                    ' their leftover tokens.
                                    Select Case ln_SMSType
                                        Case 1
                                            lc_SMSMask = "%1%2%3%4%5%6"
                                            ' A result of -1 means the token was already replaced
                                            ' above, and this Replace then changes nothing.
                                            If lc_SMSMessage.IndexOf(lc_CharAfter) <= 0 Then
                                                lc_SMSMessage = lc_SMSMessage.Replace(lc_CharAfter, " ")
                                            End If
                                        Case 2
                                            lc_SMSMask = "%1%2%3%4%5%6%O%N"
                                            If lc_SMSMessage.IndexOf(lc_CharAfter) <= 0 Then
                                                lc_SMSMessage = lc_SMSMessage.Replace(lc_CharAfter, " ")
                                            End If
                                            If lbChk = False Then
                                                Continue For
                                            End If
                                            ' Continue For leaves the While and moves to the next
                                            ' SMS type, so the message is dropped unsent when
                                            ' either address is blank or both are the same.
                                            If grvwSMSDetail.GetRowCellValue(i, "OLDCCLIENTADDRESS").ToString.Trim() = "" Then
                                                Continue For
                                            End If
                                            If grvwSMSDetail.GetRowCellValue(i, "NEWCCLIENTADDRESS").ToString.Trim() = "" Then
                                                Continue For
                                            End If
                                            If grvwSMSDetail.GetRowCellValue(i, "OLDCCLIENTADDRESS").ToString.Trim() = grvwSMSDetail.GetRowCellValue(i, "NEWCCLIENTADDRESS").ToString.Trim() Then
                                                Continue For
                                            End If
                                            ' %O and %N receive the old and new client address
                                            ' once the checks above pass.
                                            If lc_CharAfter = "%O" Then
                                                lc_SMSMessage = lc_SMSMessage.Replace("%O", grvwSMSDetail.GetRowCellValue(i, "OLDCCLIENTADDRESS").ToString.Trim())
                                            ElseIf lc_CharAfter = "%N" Then
                                                lc_SMSMessage = lc_SMSMessage.Replace("%N", grvwSMSDetail.GetRowCellValue(i, "NEWCCLIENTADDRESS").ToString.Trim())

                                            End If
                                        Case 3
                                            lc_SMSMask = "%1%2%3%4%5%6%O%N"
                                            If lc_SMSMessage.IndexOf(lc_CharAfter) <= 0 Then
                                                lc_SMSMessage = lc_SMSMessage.Replace(lc_CharAfter, " ")
                                            End If
                                            If lbChk = False Then
                                                Continue For
                                            End If
                                            ' Same rule as the client address case, applied to the
                                            ' correspondence address columns.
                                            If grvwSMSDetail.GetRowCellValue(i, "OLDCCORROSADDRESS").ToString.Trim() = "" Then
                                                Continue For
                                            End If
                                            If grvwSMSDetail.GetRowCellValue(i, "NEWCCORROSADDRESS").ToString.Trim() = "" Then
                                                Continue For
                                            End If
                                            If grvwSMSDetail.GetRowCellValue(i, "OLDCCORROSADDRESS").ToString.Trim() = grvwSMSDetail.GetRowCellValue(i, "NEWCCORROSADDRESS").ToString.Trim() Then
                                                Continue For
                                            End If
                                            If lc_CharAfter = "%O" Then
                                                lc_SMSMessage = lc_SMSMessage.Replace("%O", grvwSMSDetail.GetRowCellValue(i, "OLDCCORROSADDRESS").ToString.Trim())
                                            ElseIf lc_CharAfter = "%N" Then
                                                lc_SMSMessage = lc_SMSMessage.Replace("%N", grvwSMSDetail.GetRowCellValue(i, "NEWCCORROSADDRESS").ToString.Trim())

                                            End If
                                        Case 4
                                            lc_SMSMask = "%1%2%3%4%5%6%O%N"
                                            If lc_SMSMessage.IndexOf(lc_CharAfter) <= 0 Then
                                                lc_SMSMessage = lc_SMSMessage.Replace(lc_CharAfter, " ")
                                            End If
                                            If lbChk = False Then
                                                Continue For
                                            End If
                                            ' Same rule applied to the PAN columns: a blank or
                                            ' unchanged value drops the message for this type.
                                            If grvwSMSDetail.GetRowCellValue(i, "OLDCPANNUMBER").ToString.Trim() = "" Then
                                                Continue For
                                            End If
                                            If grvwSMSDetail.GetRowCellValue(i, "NEWCPANNUMBER").ToString.Trim() = "" Then
                                                Continue For
                                            End If
                                            If grvwSMSDetail.GetRowCellValue(i, "OLDCPANNUMBER").ToString.Trim() = grvwSMSDetail.GetRowCellValue(i, "NEWCPANNUMBER").ToString.Trim() Then
                                                Continue For
                                            End If
                                            If lc_CharAfter = "%O" Then
                                                lc_SMSMessage = lc_SMSMessage.Replace("%O", grvwSMSDetail.GetRowCellValue(i, "OLDCPANNUMBER").ToString.Trim())
                                            ElseIf lc_CharAfter = "%N" Then
                                                lc_SMSMessage = lc_SMSMessage.Replace("%N", grvwSMSDetail.GetRowCellValue(i, "NEWCPANNUMBER").ToString.Trim())

                                            End If
                                        Case 5
                                            lc_SMSMask = "%1%2%3%4%5%6%O%N"
                                            If lc_SMSMessage.IndexOf(lc_CharAfter) <= 0 Then
                                                lc_SMSMessage = lc_SMSMessage.Replace(lc_CharAfter, " ")
                                            End If

                                            If lbChk = False Then
                                                Continue For
                                            End If
                                            ' Same rule for the mobile columns. The SMS still goes
                                            ' to CMOBILENUMBER, read before the template was
                                            ' chosen.
                                            If grvwSMSDetail.GetRowCellValue(i, "OLDCMOBILENUMBER").ToString.Trim() = "" Then
                                                Continue For
                                            End If
                                            If grvwSMSDetail.GetRowCellValue(i, "NEWCMOBILENUMBER").ToString.Trim() = "" Then
                                                Continue For
                                            End If
                                            If grvwSMSDetail.GetRowCellValue(i, "OLDCMOBILENUMBER").ToString.Trim() = grvwSMSDetail.GetRowCellValue(i, "NEWCMOBILENUMBER").ToString.Trim() Then
                                                Continue For
                                            End If
                                            If lc_CharAfter = "%O" Then
                                                lc_SMSMessage = lc_SMSMessage.Replace("%O", grvwSMSDetail.GetRowCellValue(i, "OLDCMOBILENUMBER").ToString.Trim())
                                            ElseIf lc_CharAfter = "%N" Then
                                                lc_SMSMessage = lc_SMSMessage.Replace("%N", grvwSMSDetail.GetRowCellValue(i, "NEWCMOBILENUMBER").ToString.Trim())

                                            End If
                                        Case 6
                                            lc_SMSMask = "%1%2%3%4%5%6%O%N"
                                            If lc_SMSMessage.IndexOf(lc_CharAfter) <= 0 Then
                                                lc_SMSMessage = lc_SMSMessage.Replace(lc_CharAfter, " ")
                                            End If
                                            If lbChk = False Then
                                                Continue For
                                            End If
                                            ' The bank texts were already checked for emptiness
                                            ' and equality before this loop, so no further checks
                                            ' are made here.
                                            If lc_CharAfter = "%O" Then
                                                lc_SMSMessage = lc_SMSMessage.Replace("%O", lc_OldBankDetail)
                                            ElseIf lc_CharAfter = "%N" Then
                                                lc_SMSMessage = lc_SMSMessage.Replace("%N", lc_NewBankDetail)
                                            End If
                                    End Select
                                    ' A token still sitting at miExpo was not handled, for example
                                    ' %X, or %O/%N under type 1. Blanking every copy lets the
                                    ' While move on instead of finding the same "%" again. A lone
                                    ' trailing "%" blanks all remaining "%" characters.
                                    If lc_SMSMessage.IndexOf(lc_CharAfter) = miExpo Then
                                        lc_SMSMessage = lc_SMSMessage.Replace(lc_CharAfter, " ")
                                    End If
                                End If
                            End While
                            ' Brackets left around filled tokens become spaces. One Replace clears
                            ' them all, so each loop body runs at most once. A lone bracket at
                            ' index 0 is kept because the test is > 0.
                            While lc_SMSMessage.LastIndexOf("(") > 0
                                lc_SMSMessage = lc_SMSMessage.Replace("(", " ")
                            End While
                            While lc_SMSMessage.LastIndexOf(")") > 0
                                lc_SMSMessage = lc_SMSMessage.Replace(")", " ")
                            End While
                            ' Sends, then logs the sent text together with the provider response
                            ' returned by SendSMS and today's date formatted as dd/MM/yyyy.
                            If lc_SMSMessage <> "" Then
                                lc_RespMessage = SendSMS(lc_SMSMessage, lc_MobileNo)
                                ' The log entry takes its client number, code, mobile and status
                                ' from the detail row, plus the current mnsmsprovider and
                                ' gcUserId.
                                Call SaveSMSLOG(grvwSMSDetail.GetRowCellValue(i, "NCOMMONCLIENTNUMBER").ToString.Trim(), grvwSMSDetail.GetRowCellValue(i, "CCLIENTCODE").ToString.Trim(), grvwSMSDetail.GetRowCellValue(i, "CMOBILENUMBER").ToString.Trim(), mnsmsprovider, grvwSMSDetail.GetRowCellValue(i, "CLIENTSTATUS").ToString.Trim(), 0, lc_SMSMessage, 0, Now.Date.ToString("dd/MM/yyyy"), gcUserId, lc_RespMessage, 0)
                            End If
                        End If
                    Next
                End If
            Next
            ' Ticked log rows are resent unchanged to their logged mobile number, with no token
            ' handling, and each resend writes a new log entry.
            For i = 0 To grvwViewLog.RowCount - 1

                If grvwViewLog.GetRowCellValue(i, "Resend SMS").ToString.Trim() = 1 Then
                    lc_SMSMessage = grvwViewLog.GetRowCellValue(i, "Sent Message").ToString.Trim()
                    lc_MobileNo = grvwViewLog.GetRowCellValue(i, "Mobile No").ToString.Trim()
                    lc_RespMessage = SendSMS(lc_SMSMessage, lc_MobileNo)
                    Call SaveSMSLOG(grvwViewLog.GetRowCellValue(i, "ZENSATRO NUM").ToString.Trim(), grvwViewLog.GetRowCellValue(i, "Client Code").ToString.Trim(), grvwViewLog.GetRowCellValue(i, "Mobile No").ToString.Trim(), mnsmsprovider, grvwViewLog.GetRowCellValue(i, "Client Status").ToString.Trim(), 0, lc_SMSMessage, 0, Now.Date.ToString("dd/MM/yyyy"), gcUserId, lc_RespMessage, 0)
                End If
            Next
            ' Shown whenever the handler reaches this point, even if every generated message was
            ' skipped.
            XtraMessageBox.Show("SMS Details updated successfully")
            ' The tab is reselected after the refresh so the user stays on the third page.
            Call fillSMSDetails()
            tbpage.SelectedTabPageIndex = 2
        Catch ex As Exception
            ' Any failure in the steps above ends up here; rows processed before it have already
            ' been sent and logged.
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
