' Validates and distributes the general correspondence e-mail when its box is validated on the
' client master form, working against the shared `clientmaster2` form and the global
' `gaRecordValues`, `gsProduct`, `gssScrplineno`, `gnCallFrom` and `ugi` values. After a format
' check, the unmasked address is kept in `Properties.AccessibleDescription` and a masked form from
' `MaskData` is shown in `Text`. Every later step reads that stored address, so the masking step
' must run first. The handler then copies the address to the NSDL, LD and CDSL tabs, enables or
' disables the LD e-confirmation box, and queries `LD_ADM.CCMS_CC_CONTRACT` for approved active
' contracts sharing the e-mail, PAN or client code. Where a match is found, it shows the matches
' and asks the user whether to go on. `Option Compare Text` makes the `=` string tests below, such
' as the tag and `#na` checks, case-insensitive.
Option Compare Text
Imports DevExpress.CodeParser
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports CCMService.Common
Imports System.Data.OleDb
Imports System.DirectoryServices
Imports GOauth
Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Only a failed format check sets `e.Cancel`. Every other early exit, including a declined
    ''' reconfirmation or a "No" to the duplicate prompt, just moves focus back to the box and lets
    ''' validation succeed.
    ''' </summary>
    Friend Sub ctxtGencorreemail_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorreemail.Validating
        Try
            ' An `LDcommonFunctions` instance is created only when there is non-blank text to
            ' check.
            Dim lo As LDcommonFunctions

            ' With an empty `pcmode` nothing is checked or masked, and `AccessibleDescription`
            ' keeps its previous value.
            If clientmaster2.pcmode = "" Then
                Exit Sub
            End If
            'Peer to Peer Scheme
            If gaRecordValues(16) = "1384185" Or gaRecordValues(16) = "985802" Or gaRecordValues(16) = "1388169" Then
                ' For these three record values, a blank box clears the stored address and stops
                ' before masking, copying or duplicate checks.
                If ctxtGencorreemail.Text.Trim = "" Then
                    sender.Properties.AccessibleDescription = ""
                    Exit Sub
                End If
            End If
            ' `IndexOf` here is case-sensitive and unaffected by `Option Compare`. Text containing
            ' lowercase "email" skips the format check and re-masking, so the previously stored
            ' address stays in `AccessibleDescription`.
            If sender.Text.IndexOf("email") < 0 Then
                ' Blank text is not format-checked but still falls through, storing an empty
                ' address.
                If sender.text <> "" Then
                    lo = New LDcommonFunctions
                    If lo.LD_EmailCheck(sender.Text, True) = True Then
                    Else
                        ' A bad address cancels validation, keeps focus in the box and leaves the
                        ' typed text unmasked.
                        e.Cancel = True
                        sender.Focus()
                        lo = Nothing
                        Exit Sub
                    End If
                End If
                ' The raw address is stored before `Text` is replaced by its mask. The queries and
                ' copies further down read this stored value, not the masked text.
                sender.Properties.AccessibleDescription = sender.Text
                sender.Text = MaskData("", sender.Properties.AccessibleDescription)
            End If
            'Peer to peer scheme
            If gaRecordValues(16) = "1384185" Then
                ' For record value 1384185, any non-blank e-mail sets the CDSL CAS mode on both
                ' `EditValue` (1384194) and `Text`, so the lookup and its caption stay in step.
                If ctxtGencorreemail.Text.Trim <> "" Then
                    clientmaster2.loUsrCDSLDetails.lecdslCASMode.EditValue = "1384194"
                    clientmaster2.loUsrCDSLDetails.lecdslCASMode.Text = "Peer to Peer-N"
                End If
            End If
            ' For these non-individual tags, a blank address ends the handler here, skipping the
            ' dummy-record, e-confirmation and duplicate steps.
            If sender.Tag = "NON INDIVIDUAL" Or sender.Tag = "OTHERS(HUF)" Or sender.Tag = "BODY CORPORATE" Or sender.Tag = "TRUST" Or sender.Tag = "OTHERS" Then
                If sender.text.trim = "" Then
                    Exit Sub
                End If
            End If
            ' A checked dummy-record box skips every remaining step.
            If chkcreatedummyrecord.CheckState = CheckState.Checked Then
                Exit Sub
            End If
            If gaRecordValues(16) = "1186813" Or gaRecordValues(16) = "985802" Then
                ' A blank or "#na" stored address (any case) clears the LD e-confirmation box,
                ' since `Nothing` becomes `False`, and locks it. Any other address re-enables it
                ' without ticking it.
                If clientmaster2.loUsrGenInfo.ctxtGencorreemail.Properties.AccessibleDescription.Trim = "" Or clientmaster2.loUsrGenInfo.ctxtGencorreemail.Properties.AccessibleDescription.Trim.ToLower = "#na" Then
                    clientmaster2.loUsrLDDetails.chkldeconfirmation.Checked = Nothing
                    clientmaster2.loUsrLDDetails.chkldeconfirmation.Enabled = False
                Else
                    clientmaster2.loUsrLDDetails.chkldeconfirmation.Enabled = True
                End If
            End If

            ' Only the `INDIVIDUAL` tag copies the address to the other tabs.
            If sender.Tag = "INDIVIDUAL" Then
                ' For the CBM product, `frmReconfirmData` is shown with the unmasked address. The
                ' `Using` block disposes it even when the handler exits because the address was
                ' not verified.
                If sender.Text.Trim <> "" And gsProduct = "CBM" Then
                    Using ba As New frmReconfirmData

                        ba.mcoption = "EMAIL"
                        ba.mcvalue = ctxtGencorreemail.Properties.AccessibleDescription.ToString.Trim

                        Dim dlgResult As DialogResult = ba.ShowDialog(Me)
                        If ba.pbverified = False Then
                            With ctxtGencorreemail
                                .Focus()
                            End With
                            Exit Sub
                        End If
                    End Using
                End If
                ' Under script line "07", only the four OSA account types offer to overwrite the
                ' NSDL e-mail, and only when its shown text differs. The comparison uses the
                ' masked `Text` values, and answering No leaves NSDL untouched.
                If gssScrplineno = "07" Then
                    If clientmaster2.leAcType.Text.Trim = "OSA" Or
                       clientmaster2.leAcType.Text.Trim = "OSA-TRADING" Or
                       clientmaster2.leAcType.Text.Trim = "OSA-FO ONLY" Or
                       clientmaster2.leAcType.Text.Trim = "OSA-CASH ONLY" Then
                        ' Both `Text` and `AccessibleDescription` are copied, so the NSDL box
                        ' keeps the same masked/unmasked pair as this one.
                        If clientmaster2.loUsrNSDLDetails.ctxtnsdlemail.Text.Trim <> ctxtGencorreemail.Text.Trim Then
                            If XtraMessageBox.Show("Want to update the NSDL Correspondence e-mail ID.", Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                                clientmaster2.loUsrNSDLDetails.ctxtnsdlemail.Text = ctxtGencorreemail.Text
                                With clientmaster2.loUsrNSDLDetails.ctxtnsdlemail
                                    .Properties.AccessibleDescription = ctxtGencorreemail.Properties.AccessibleDescription
                                End With
                            End If
                        End If
                    End If
                Else
                    ' Outside script line "07", the NSDL e-mail is overwritten without asking,
                    ' including with an empty address.
                    With clientmaster2.loUsrNSDLDetails.ctxtnsdlemail
                        .Text = sender.Text
                        .Properties.AccessibleDescription = sender.Properties.AccessibleDescription
                    End With
                End If
                ' The LD contact e-mail is always overwritten, with trimmed values, for
                ' individuals.
                With clientmaster2.loUsrLDDetails.ctxtldcontactinfoemail
                    .Text = sender.Text.Trim
                    .Properties.AccessibleDescription = sender.Properties.AccessibleDescription.Trim
                End With
                If gaRecordValues(16) = "985802" Or gaRecordValues(16) = "1385718" Or gaRecordValues(16) = "1384185" Or gaRecordValues(16) = "1389124" Or gaRecordValues(16) = "1389133" Then
                    Dim loFrmClientMaster_New As FrmClientMaster_New = clientmaster2
                    ' The shared form is accessed through a `FrmClientMaster_New` variable to call
                    ' `checkemailidinld`, with the LD firm name's `EditValue` as the last
                    ' argument.
                    loFrmClientMaster_New.checkemailidinld(sender.AccessibleDescription, "", clientmaster2.loUsrLDDetails.leldfirmname.EditValue)
                End If
                ' For call sources 2, 3, 6 and 7, the CDSL correspondence e-mail is filled only
                ' when the shown text is non-blank, so a cleared address never wipes it.
                If gnCallFrom = 2 Or gnCallFrom = 3 Or gnCallFrom = 6 Or gnCallFrom = 7 Then
                    If ctxtGencorreemail.Text.ToString.Trim <> "" Then
                        With clientmaster2.loUsrCDSLDetails.ctxtcdslcorremail
                            .Text = ctxtGencorreemail.Text.ToString.Trim
                            .Properties.AccessibleDescription = ctxtGencorreemail.Properties.AccessibleDescription.ToString.Trim
                        End With
                    End If
                End If
            End If
            ' For these record values a duplicate check runs for every tag. Record value 1379811
            ' also triggers the separate e-mail-only check further down.
            If gaRecordValues(16) = "1389142" Or gaRecordValues(16) = "985802" Or gaRecordValues(16) = "1389151" Or
               gaRecordValues(16) = "1389160" Or
               gaRecordValues(16) = "1389169" Or gaRecordValues(16) = "1389178" Or gaRecordValues(16) = "1389187" Or gaRecordValues(16) = "1389196" Or gaRecordValues(16) = "1389205" Or
               gaRecordValues(16) = "1389214" Or gaRecordValues(16) = "1389223" Or gaRecordValues(16) = "970840" Or gaRecordValues(16) = "1389232" Or gaRecordValues(16) = "1389241" Or gaRecordValues(16) = "1379811" Then

                Dim strvalidationCCRECORDQRY As String = String.Empty
                ' `EditValue.ToString` throws when no account type is chosen, and the handler's
                ' `Catch` then swallows it.
                If clientmaster2.leAcType.EditValue.ToString = "CASHPT" Or clientmaster2.leAcType.EditValue.ToString = "PCASH" Or clientmaster2.leAcType.EditValue.ToString = "CASHIB" Or clientmaster2.leAcType.EditValue.ToString = "CASH-CASA" Then

                    strvalidationCCRECORDQRY = "SELECT TRADE_NAME "
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " FROM LD_ADM.CCMS_CC_CONTRACT"
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " WHERE STATUS = 'AP'"
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND CCSTATUS = 'AC'"
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND CC_REF_NO IS NOT NULL "
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND (BACK_OFFICE_NO IS NOT NULL OR REP_CODE IS NOT NULL)"
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND (EMAIL='" & ctxtGencorreemail.Properties.AccessibleDescription.ToString.Trim.ToUpper.Replace("'", "''") & "'  "
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " OR PAN_NO = '" & ctxtGenpan.Text.Trim.Replace("'", "''") & "' "
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " OR CLIENT_CODE = '" & clientmaster2.ctxtClientCode.Text.Trim.Replace("'", "''") & "') "
                    ' When `ugi` is 1, a `DLPASS_CODE` condition built from `Rnd()` is appended
                    ' and the plain query is debug-logged. The query is then passed through
                    ' `CommonCryptoEngine.EncryptSql` before `CheckScript` receives it along with
                    ' `ugi`.
                    If ugi = 1 Then
                        strkey = Rnd()
                        strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND DLPASS_CODE<>" & strkey
                        Logger.WriteLog(LogCategory.Debug, "-->" & strvalidationCCRECORDQRY)
                        strvalidationCCRECORDQRY = CommonCryptoEngine.EncryptSql(strvalidationCCRECORDQRY, "<SQL_ENCRYPTION_KEY>")
                    End If
                    Dim ltab6 As DataTable = CheckScript(strvalidationCCRECORDQRY, ugi)
                    ltab6.Dispose()
                    ' Any match shows an alert, then the matches in a modal grid, then asks
                    ' whether to proceed. Answering No refocuses the box and stops; Yes continues.
                    If ltab6.Rows.Count > 0 Then
                        Dim duplicaterec As DialogResult = XtraMessageBox.Show("Record Found In CBM/CASH", "Alert " & Me.Text, MessageBoxButtons.OK)
                        Dim fd As New frmdisplaygrid
                        fd.Text = "CBM/CASH PENDING/APPROVED RECORDS"
                        fd.grConClient.DataSource = ltab6
                        fd.StartPosition = FormStartPosition.CenterParent
                        Dim dlgrepprev As DialogResult = fd.ShowDialog(Me)
                        fd.Dispose()
                        If XtraMessageBox.Show("You still want to proceed ?", "Alert " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                            ctxtGencorreemail.Focus()
                            Exit Sub
                        End If
                    End If
                ElseIf clientmaster2.leAcType.EditValue.ToString = "CASHBO" Or clientmaster2.leAcType.EditValue.ToString = "PCASHB" Or clientmaster2.leAcType.EditValue.ToString = "CASHIB" Or clientmaster2.leAcType.EditValue.ToString = "CASH-CASA" Then
                    strvalidationCCRECORDQRY = "SELECT TRADE_NAME "
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " FROM LD_ADM.CCMS_CC_CONTRACT"
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " WHERE STATUS = 'AP'"
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND CCSTATUS = 'AC'"
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND CC_REF_NO IS NOT NULL "
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND (BACK_OFFICE_NO IS NOT NULL OR REP_CODE IS NOT NULL)"
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND (EMAIL='" & ctxtGencorreemail.Properties.AccessibleDescription.ToString.Trim.ToUpper.Replace("'", "''") & "'  "
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " OR PAN_NO = '" & ctxtGenpan.Text.Trim.Replace("'", "''") & "' "
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " OR CLIENT_CODE = '" & clientmaster2.ctxtClientCode.Text.Trim.Replace("'", "''") & "') "
                    If ugi = 1 Then
                        strkey = Rnd()
                        strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND DLPASS_CODE<>" & strkey
                        Logger.WriteLog(LogCategory.Debug, "-->" & strvalidationCCRECORDQRY)
                        strvalidationCCRECORDQRY = CommonCryptoEngine.EncryptSql(strvalidationCCRECORDQRY, "<SQL_ENCRYPTION_KEY>")
                    End If
                    Dim ltab6 As DataTable = CheckScript(strvalidationCCRECORDQRY, ugi)
                    ltab6.Dispose()
                    If ltab6.Rows.Count > 0 Then
                        Dim duplicaterec As DialogResult = XtraMessageBox.Show("Record Found In CBM/CASH", "Alert " & Me.Text, MessageBoxButtons.OK)
                        Dim fd As New frmdisplaygrid
                        fd.Text = "CBM/CASH PENDING/APPROVED RECORDS"
                        fd.grConClient.DataSource = ltab6
                        fd.StartPosition = FormStartPosition.CenterParent
                        Dim dlgrepprev As DialogResult = fd.ShowDialog(Me)
                        fd.Dispose()
                        If XtraMessageBox.Show("You still want to proceed ?", "Alert " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                            ctxtGencorreemail.Focus()
                            Exit Sub
                        End If
                    End If
                Else
                    ' Every other account type uses a variant that requires a `DLPASS_CODE` or rep
                    ' code instead of a back-office number or rep code.
                    strvalidationCCRECORDQRY = "SELECT TRADE_NAME "
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " FROM LD_ADM.CCMS_CC_CONTRACT"
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " WHERE STATUS = 'AP'"
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND CCSTATUS = 'AC'"
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND CC_REF_NO IS NOT NULL "
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND (DLPASS_CODE IS NOT NULL OR REP_CODE IS NOT NULL)"
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND (EMAIL='" & ctxtGencorreemail.Properties.AccessibleDescription.ToString.Trim.ToUpper.Replace("'", "''") & "'  "
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " OR PAN_NO = '" & ctxtGenpan.Text.Trim.Replace("'", "''") & "' "
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " OR CLIENT_CODE = '" & clientmaster2.ctxtClientCode.Text.Trim.Replace("'", "''") & "') "
                    If ugi = 1 Then
                        strkey = Rnd()
                        strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND DLPASS_CODE<>" & strkey
                        Logger.WriteLog(LogCategory.Debug, "-->" & strvalidationCCRECORDQRY)
                        strvalidationCCRECORDQRY = CommonCryptoEngine.EncryptSql(strvalidationCCRECORDQRY, "<SQL_ENCRYPTION_KEY>")
                    End If
                    Dim ltab6 As DataTable = CheckScript(strvalidationCCRECORDQRY, ugi)
                    ltab6.Dispose()
                    If ltab6.Rows.Count > 0 Then
                        XtraMessageBox.Show("Record Found In CBM/CASH", "Alert " & Me.Text, MessageBoxButtons.OK)
                        Dim fd As New frmdisplaygrid
                        fd.Text = "CBM/CASH PENDING/APPROVED RECORDS"
                        fd.grConClient.DataSource = ltab6
                        fd.StartPosition = FormStartPosition.CenterParent
                        fd.ShowDialog(Me)
                        fd.Dispose()
                        If XtraMessageBox.Show("You still want to proceed ?", "Alert " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                            ctxtGencorreemail.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' This extra check uses e-mail alone, with no back-office or rep-code condition. A
            ' match only shows the UID alert and never stops the handler.
            If gaRecordValues(16) = "1379811" Then
                If clientmaster2.leAcType.EditValue = "CASHPT" Or clientmaster2.leAcType.EditValue = "PCASHB" Or clientmaster2.leAcType.EditValue = "PCASH" Or clientmaster2.leAcType.EditValue = "CASH-CASA" Then
                    Dim strvalidationCCRECORDQRY As String = String.Empty
                    strvalidationCCRECORDQRY = "SELECT TRADE_NAME FROM LD_ADM.CCMS_CC_CONTRACT WHERE STATUS = 'AP' AND CCSTATUS = 'AC' AND CC_REF_NO IS NOT NULL "
                    strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND (EMAIL='" & ctxtGencorreemail.Properties.AccessibleDescription.ToString.Trim.ToUpper.Replace("'", "''") & "')"
                    If ugi = 1 Then
                        strkey = Rnd()
                        strvalidationCCRECORDQRY = strvalidationCCRECORDQRY & " AND DLPASS_CODE<>" & strkey
                        Logger.WriteLog(LogCategory.Debug, "-->" & strvalidationCCRECORDQRY)
                        strvalidationCCRECORDQRY = CommonCryptoEngine.EncryptSql(strvalidationCCRECORDQRY, "<SQL_ENCRYPTION_KEY>")
                    End If
                    Dim ltab6 As DataTable = CheckScript(strvalidationCCRECORDQRY, ugi)
                    ltab6.Dispose()
                    If ltab6.Rows.Count > 0 Then
                        Dim duplicaterec As DialogResult = XtraMessageBox.Show("Alert for this client Please create UID.", "Alert " & Me.Text, MessageBoxButtons.OK)
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any exception is logged via `ErrorLog` and swallowed, so validation then succeeds
            ' unless `e.Cancel` was already set.
            ErrorLog(ex, Nothing)
        End Try
    End Sub
End Class
