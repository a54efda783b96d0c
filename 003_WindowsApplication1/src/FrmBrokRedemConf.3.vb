' Sends an approval email for each selected grid row when the pass button is clicked, then reloads
' the grid. For each selected row it builds two texts: an HTML notice in zMsg, worded by zTrnType
' and by Term and IntRate thresholds, and a list entry in zMsgMail that becomes the mail body.
' zMsg goes through optional encryption and then clsBrimelinDec.DecryptText, and a failure there
' ends the whole run. zTrnType, SUserID, zUserID and SendMailType come from elsewhere in the class
' and must be set before the click. Option Compare Text makes every string comparison here
' case-insensitive, including the Select Case on zTrnType.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns

Partial Public Class FrmBrokRedemConf
    Inherits XtraForm

    Private Sub CmdPass_Click(sender As Object, e As EventArgs) Handles CmdPass.Click
        ' Nothing converts to 0 for an Integer, so this branch runs only when no rows are
        ' selected.
        If grvwMain.SelectedRowsCount = Nothing Then
            Dim zDialog As DialogResult
            zDialog = XtraMessageBox.Show("Please Select Records to Pass Please")
            Exit Sub
        Else
            Dim zMsg As String = String.Empty
            Dim dl As Integer = 0
            Dim zMsgMail As String = String.Empty

            ' A transaction type is required because it chooses the wording of both texts; if it
            ' is empty or whitespace, nothing is sent.
            If String.IsNullOrWhiteSpace(zTrnType) Then
                Dim hd As DialogResult
                hd = XtraMessageBox.Show("You have NOT selected Transaction Type")
                Exit Sub
            Else
                Try
                    ' The loop walks every row handle from 0 to RowCount - 1 and acts only on
                    ' selected rows, so rows are handled in grid order.
                    For i = 0 To grvwMain.RowCount - 1
                        If Me.grvwMain.IsRowSelected(i) Then

                            ' zMsgMail starts empty and is cleared after each send, so each mail
                            ' describes only the current row.
                            zMsgMail = zMsgMail & "   " & grvwMain.GetRowCellValue(i, "Ctrl#") & Environment.NewLine
                            zMsgMail = zMsgMail & ""
                            zMsgMail = zMsgMail & " Fund Name:  " & grvwMain.GetRowCellValue(i, "CltCode") & "" & grvwMain.GetRowCellValue(i, "Fund Name") & "" & " - " & grvwMain.GetRowCellValue(i, "CltIDNo") & "" & grvwMain.GetRowCellValue(i, "Term") & "" & Environment.NewLine
                            zMsgMail = zMsgMail & ""
                            zMsgMail = zMsgMail & " Acounts Executive:  " & grvwMain.GetRowCellValue(i, "Acctex") & "" & grvwMain.GetRowCellValue(i, "") & "" & " - " & grvwMain.GetRowCellValue(i, "") & "" & grvwMain.GetRowCellValue(i, "IntRate") & "" & Environment.NewLine
                            zMsgMail = zMsgMail & ""

                            ' If zTrnType matches none of the four cases, zMsg keeps the text it
                            ' held for the previous selected row, or stays empty for the first
                            ' one.
                            Select Case zTrnType

                                Case "Segregated Trust Funds"
                                    ' The requesting user's ID is upper-cased and shown in red in
                                    ' the notice header.
                                    zMsg = " <b>" & "PLEASE ACTION THE BELOW SALES CONTRACT TICKET FOR <font color=red>" & SUserID.ToUpper + "</font> ON URGENT BASIS.FUND IS:</b><br>"
                                    zMsg = zMsg & "<br> <b>CONTROL #:</b>  " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Ctrl#")) & "</b>"
                                    zMsg = zMsg & "<br><b>Fund Name:</b>    " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Fund Name"))
                                    ' The "Standard" format adds thousands separators and two
                                    ' decimals, so 1234.5 becomes 1,234.50 under a culture with
                                    ' those separators.
                                    zMsg = zMsg & "<br><b>Amount Due:</b>   " & Format(grvwMain.GetRowCellValue(i, grvwMain.Columns("Investment")), "Standard") & "<br>"

                                Case "Account Name Change"
                                    zMsg = " <b>" & "PLEASE ACTION THE BELOW SALES CONTRACT TICKET FOR <font color=red>" & SUserID.ToUpper + "</font> ON URGENT BASIS.FUND IS:</b><br>"
                                    zMsg = zMsg & "<br> <b>CONTROL #:</b>  " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Ctrl#")) & "</b>"
                                    zMsg = zMsg & ""
                                    zMsg = zMsg & "<br><b>Fund Name:</b>    " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Fund Name"))
                                    zMsg = zMsg & "<br><b>Amount Due:</b>   " & Format(grvwMain.GetRowCellValue(i, grvwMain.Columns("Investment")), "Standard") & "<br>"

                                Case "Call Rollover"
                                    zMsg = " <b>" & "PLEASE ACTION THE BELOW SALES CONTRACT TICKET FOR <font color=red>" & SUserID.ToUpper + "</font> ON URGENT BASIS.FUND IS:</b><br>"
                                    zMsg = zMsg & "<br> <b>CONTROL #:</b>  " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Ctrl#")) & "</b>"
                                    zMsg = zMsg & ""

                                    ' zIntRange makes the two rate checks exclusive, so the
                                    ' Treasurer note appears at most once. For example, Term 0.3
                                    ' adds the note and skips the IntRate test. Term 1 with
                                    ' IntRate 0.08 adds it, and Term 1 with IntRate 0.2 adds
                                    ' nothing. Both bounds are inclusive.
                                    Dim zIntRange As Boolean = False
                                    If grvwMain.GetRowCellValue(i, grvwMain.Columns("Term")) >= CDbl(0.25) And grvwMain.GetRowCellValue(i, grvwMain.Columns("Term")) <= CDbl(0.55) Then
                                        zIntRange = True
                                        zMsg = zMsg & " <b>" & "Rate to be advice by the <u>Treasurer – Call Desk.</u>" & "</b>"
                                    End If
                                    If Not zIntRange Then
                                        If grvwMain.GetRowCellValue(i, grvwMain.Columns("IntRate")) >= CDbl(0.06) And grvwMain.GetRowCellValue(i, grvwMain.Columns("IntRate")) <= CDbl(0.12) Then
                                            zMsg = zMsg & " <b>" & "Rate to be advice by the <u>Treasurer – Call Desk.</u>" & "</b>"
                                        End If
                                    End If
                                    zMsg = zMsg & "<br><b>Fund Name:</b>    " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Fund Name"))
                                    zMsg = zMsg & "<br><b>Amount Due:</b>   " & Format(grvwMain.GetRowCellValue(i, grvwMain.Columns("Investment")), "Standard") & "<br>"
                                    ' Only this case and Sales Acquisition add HTML-tagged fund
                                    ' lines to zMsgMail. These lines use the raw Amount column,
                                    ' while zMsg uses the formatted Investment column.
                                    zMsgMail = zMsgMail & "<b>Fund Name:</b>    " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Fund Name")) & Environment.NewLine
                                    zMsgMail = zMsgMail & ""
                                    zMsgMail = zMsgMail & "<b>CONTROL #:</b>  " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Ctrl#")) & Environment.NewLine
                                    zMsgMail = zMsgMail & ""
                                    zMsgMail = zMsgMail & "<b>Amount Due:</b>   " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Amount")) & Environment.NewLine
                                    zMsgMail = zMsgMail & ""

                                Case "Sales Acquisition"
                                    zMsg = " <b>" & "PLEASE ACTION THE BELOW SALES CONTRACT TICKET FOR <font color=red>" & SUserID.ToUpper + "</font> ON URGENT BASIS.FUND IS:</b><br>"
                                    zMsg = zMsg & "<br> <b>CONTROL #:</b>  " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Ctrl#")) & "</b>"
                                    zMsg = zMsg & ""
                                    Dim zIntRange As Boolean = False
                                    ' Sales Acquisition uses lower bands than Call Rollover: Term
                                    ' from 0.15 to 0.25, or else IntRate from 0.02 to 0.06,
                                    ' inclusive.
                                    If grvwMain.GetRowCellValue(i, grvwMain.Columns("Term")) >= CDbl(0.15) And grvwMain.GetRowCellValue(i, grvwMain.Columns("Term")) <= CDbl(0.25) Then
                                        zIntRange = True
                                        zMsg = zMsg & " <b>" & "Rate to be advice by the <u>Treasurer – Call Desk.</u>" & "</b>"

                                    End If
                                    If Not zIntRange Then
                                        If grvwMain.GetRowCellValue(i, grvwMain.Columns("IntRate")) >= CDbl(0.02) And grvwMain.GetRowCellValue(i, grvwMain.Columns("IntRate")) <= CDbl(0.06) Then
                                            zMsg = zMsg & " <b>" & "Rate to be advice by the <u>Treasurer – Call Desk.</u>" & "</b>"
                                        End If
                                    End If
                                    zMsg = zMsg & "<br><b>Fund Name:</b>    " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Fund Name"))
                                    zMsg = zMsg & "<br><b>Amount Due:</b>   " & Format(grvwMain.GetRowCellValue(i, grvwMain.Columns("Investment")), "Standard") & "<br>"

                                    zMsgMail = zMsgMail & "<b>Fund Name:</b>    " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Fund Name")) & Environment.NewLine
                                    zMsgMail = zMsgMail & "<b>CONTROL #:</b>  " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Ctrl#")) & Environment.NewLine
                                    zMsgMail = zMsgMail & "<b>Amount Due:</b>   " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Amount")) & Environment.NewLine


                            End Select

                            ' This override runs after the type-specific text, so it replaces both
                            ' texts whatever zTrnType is. Term 0.1 with IntRate 0.05 triggers it,
                            ' while IntRate 0.06 does not, because both tests are strict.
                            If zUserID = KeyData.ufAcqMgr Then
                                If grvwMain.GetRowCellValue(i, grvwMain.Columns("Term")) < CDbl(0.15) And grvwMain.GetRowCellValue(i, grvwMain.Columns("IntRate")) < CDbl(0.06) Then
                                    zMsg = ""
                                    zMsg = zMsg & "Kindly EXCLUDE the following transaction because the Term and interest Rate is..."
                                    zMsg = zMsg & "<br><b>Fund Name:</b>    " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Fund Name"))
                                    zMsg = zMsg & "<br><b>Amount Due:</b>   " & Format(grvwMain.GetRowCellValue(i, grvwMain.Columns("Investment")), "Standard") & "<br>"
                                    ' zMsgMail is assigned here, not appended, so the Ctrl#, fund
                                    ' and account-executive lines built above are dropped for this
                                    ' row.
                                    zMsgMail = "<b>Fund Name:</b>    " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Fund Name")) & Environment.NewLine
                                    zMsgMail = zMsgMail & "<b>CONTROL #:</b>  " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Ctrl#")) & Environment.NewLine
                                    zMsgMail = zMsgMail & "<b>Amount Due:</b>   " & grvwMain.GetRowCellValue(i, grvwMain.Columns("Amount")) & Environment.NewLine
                                End If
                            End If

                            ' For external mail, a random Rnd() value is appended as a control
                            ' number, and the message is logged both before and after encryption.
                            If SendMailType = "Externals" Then
                                SendTackMestoBdm = Rnd()
                                zMsg = zMsg & " Control No." & SendTackMestoBdm

                                Logger.WriteLog(LogCategory.General, "Send Mail zMsg: " & zMsg)
                                zMsg = CommonCryptoEngine.EncryptSql(zMsg, "CRYPTO_KEY_PLACEHOLDER")  'Encrypt The message
                                Logger.WriteLog(LogCategory.General, "Send Mail zMsg: " & zMsg)

                            End If
                            Try
                                ' If DecryptText or the CInt conversion throws, the error is shown
                                ' and Return leaves the handler. The rows after this one are then
                                ' not mailed, and neither the confirmation nor the reload happens.
                                dl = CInt(clsBrimelinDec.DecryptText(zMsg, SendMailType))
                            Catch ex As Exception
                                MsgException(ex, Nothing)
                                Return
                            End Try
                            Dim zMessageBodyegtt As String = String.Empty


                            ' This default greeting stays for a zTrnType that matches no case
                            ' below. Three cases rebuild the same greeting with a newline added,
                            ' and Sales Acquisition drops the greeting entirely.
                            zMessageBodyegtt = "Dear Sir/Madam<br/><br/>Please see below fund/s for approval please...<br> <b><u>List of Fund/s:</u></b><br>" & zMsgMail

                            Select Case zTrnType

                                Case Is = "Segregated Trust Funds"
                                    zMessageBodyegtt = "Dear Sir/Madam<br/><br/>Please see below fund/s for approval please...<br> <b><u>List of Fund/s:</u></b><br>" & Environment.NewLine
                                    zMessageBodyegtt = zMessageBodyegtt & zMsgMail
                                Case Is = "Account Name Change"
                                    zMessageBodyegtt = "Dear Sir/Madam<br/><br/>Please see below fund/s for approval please...<br> <b><u>List of Fund/s:</u></b><br>" & Environment.NewLine
                                    zMessageBodyegtt = zMessageBodyegtt & zMsgMail
                                Case Is = "Call Rollover"
                                    zMessageBodyegtt = "Dear Sir/Madam<br/><br/>Please see below fund/s for approval please...<br> <b><u>List of Fund/s:</u></b><br>" & Environment.NewLine
                                    zMessageBodyegtt = zMessageBodyegtt & zMsgMail
                                Case Is = "Sales Acquisition"
                                    zMessageBodyegtt = "" & Environment.NewLine
                                    zMessageBodyegtt = zMessageBodyegtt & zMsgMail

                            End Select

                            ' The body has already been copied into zMessageBodyegtt, so clearing
                            ' zMsgMail here only prepares the next selected row.
                            zMsgMail = ""
                            ' One SendMail call is made per selected row, with the row's Ctrl#
                            ' value as its third argument.
                            SendMail("", zMessageBodyegtt, grvwMain.GetRowCellValue(i, grvwMain.Columns("Ctrl#")), "")
                        End If
                    Next

                    ' The confirmation shows only after the loop finishes without an exception.
                    Dim zDialog As DialogResult
                    zDialog = XtraMessageBox.Show("Transactions had been Passed")

                    Dim botdetails As DataTable = New DataTable
                    ' ReloadTrans supplies a fresh table that is rebound to grConMain, so the grid
                    ' shows the state after the mails were sent.
                    botdetails = ReloadTrans()
                    Me.grConMain.DataSource = botdetails
                Catch ex As Exception
                    ' An exception in any row stops the loop there. Mails already sent for earlier
                    ' rows are not undone, and the grid is not reloaded.
                    MsgException(ex, Nothing)
                End Try
            End If
        End If
    End Sub
End Class
