' Runs when the user leaves the mobile number field. It checks the number, keeps the raw digits in
' AccessibleDescription and shows a masked form in Text. For some sources it asks the user to
' re-enter the number to confirm it, and it copies the number to the CDSL telephone fields for
' some account types. For listed client categories it searches the database for other clients with
' the same number and lets the user keep or change it. Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports StrCon = CCMService.Common.ConstantsManager
Imports CCMService.Common
Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' Never sets e.Cancel; a rejected value is handled by moving focus back to the field and
    ''' leaving early, so none of the later steps run.
    ''' </summary>
    Private Sub ctxtGenmobileno_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGenmobileno.Validating
        Try
            ' Text that already contains the mask character was masked on an earlier pass. It is
            ' not checked again, so the raw value stored before is not overwritten by masked text.
            ' The later steps still run using that stored value.
            If sender.Text.IndexOf(LD_MASK_CHAR) < 0 Then
                Dim oldlomdduserutility As New LDcommonFunctions
                If sender.Text <> "" Then
                    ' The format check is skipped for empty text and when the form key equals
                    ' CBLDSource. In both cases the text is still stored and masked below.
                    If AccInfo.loForm.lckey <> ConstantsManager.CBLDSource Then
                        If Not oldlomdduserutility.LD_MobileCheck(sender.Text) Then
                            ' On a failed check the method returns before storing the value, so
                            ' AccessibleDescription still holds the previous raw number.
                            sender.Focus()
                            oldlomdduserutility = Nothing
                            Return
                        End If
                    End If
                End If
                ' The raw value must be saved before Text is replaced by its masked form; every
                ' later step reads the number from AccessibleDescription, not from Text.
                sender.Properties.AccessibleDescription = sender.Text
                sender.Text = LD_MaskValue(LD_FORMAT_LLL, sender.Properties.AccessibleDescription)
            End If

            ' The reconfirm dialog appears only when a raw number exists, the key is
            ' LDEClientSource and the source is LD5DigitVERIFY. And evaluates all three operands,
            ' not just until one is false.
            If ctxtGenmobileno.Properties.AccessibleDescription.ToString.Trim <> "" And AccInfo.lckey = ConstantsManager.LDEClientSource And AccInfo.loForm.lcSource = LD5DigitVERIFY Then

                Dim lfReconfirm As New frmReconfirmData
                lfReconfirm.mcoption = RECONFIRM_CLNTMOBILE
                lfReconfirm.mcvalue = ctxtGenmobileno.Properties.AccessibleDescription.ToString.Trim
                Dim dig = lfReconfirm.ShowDialog(Me)
                ' If the dialog did not verify the value, the handler disposes the dialog,
                ' refocuses the field and exits before the CDSL copy and the duplicate search.
                If lfReconfirm.pbverified = False Then
                    lfReconfirm.Dispose()
                    ctxtGenmobileno.Focus()
                    Exit Sub
                End If
                lfReconfirm.Dispose()
            End If
            ' For account types 2, 3, 6 or 7 with a non-empty number, the CDSL correspondence
            ' telephone gets the masked text as Text and the raw number as AccessibleDescription,
            ' matching the pattern used on this field. The ISD code is copied alongside.
            If AccInfo.loForm.lnAccounttype = 2 Or AccInfo.loForm.lnAccounttype = 3 Or AccInfo.loForm.lnAccounttype = 6 Or AccInfo.loForm.lnAccounttype = 7 Then                    'if trading only account..set mobileno, else no
                If ctxtGenmobileno.Properties.AccessibleDescription.ToString.Trim <> "" Then
                    AccInfo.loForm.loUsrCDSLDetails.ctxtcdslcorrtelephone.Text = ctxtGenmobileno.Text
                    AccInfo.loForm.loUsrCDSLDetails.ctxtcdslcorrtelephone.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription.ToString.Trim
                    AccInfo.loForm.loUsrCDSLDetails.ctxtcdslIsdNo1.Text = ctxtGenisdstdno.Text.Trim
                End If
            End If
            ' The duplicate search runs only when element 16 of lcAccountDetails matches one of
            ' the listed category constants; any other category ends the handler here.
            If AccInfo.lcAccountDetails(16) = ConstantsManager.CmcstFun Or AccInfo.lcAccountDetails(16) = ConstantsManager.CmcstInst Or AccInfo.lcAccountDetails(16) = ConstantsManager.CmcstAoP Or AccInfo.lcAccountDetails(16) = ConstantsManager.CmcstBod Or AccInfo.lcAccountDetails(16) = ConstantsManager.CmcstExEm Or AccInfo.lcAccountDetails(16) = ConstantsManager.CmcstAra Or AccInfo.lcAccountDetails(16) = ConstantsManager.CmcstPortf Or AccInfo.lcAccountDetails(16) = ConstantsManager.CmcstDisCor Or AccInfo.lcAccountDetails(16) = ConstantsManager.CmcstMdisCor Or AccInfo.lcAccountDetails(16) = ConstantsManager.CmcstDisCorCat1 Or AccInfo.lcAccountDetails(16) = ConstantsManager.CmcstDisCorCat2 Or AccInfo.lcAccountDetails(16) = ConstantsManager.CmcstSubBroker Or AccInfo.lcAccountDetails(16) = ConstantsManager.CmcstSffb Then 'for internal account and main co applicant case added on 22/02/2023
                Dim lcQuery As String = ""
                Dim llres As DataTable
                ' The account type chooses one of three query layouts. Each is built from constant
                ' fragments plus a mobile-number clause and a client-code clause.
                If AccInfo.loForm.lnAccounttype = AccInfo.CintClientTypeCurrency Or AccInfo.loForm.lnAccounttype = AccInfo.CintClientTypeIPO Or AccInfo.loForm.lnAccounttype = AccInfo.CintClientTypeCurrencyFO Or AccInfo.loForm.lnAccounttype = AccInfo.CintClientTypeCurrencyCO Then
                    lcQuery = StrCon.LcstrAddQY1
                    lcQuery &= StrCon.LcstrAddQY1N
                    lcQuery &= StrCon.LcstrAddQX3 ''added new to change mobile no on cli detl
                    lcQuery &= StrCon.LcstrAddQW1
                    lcQuery &= StrCon.LcstrAddQW2
                    lcQuery &= StrCon.LcstrAddQW3
                    lcQuery &= StrCon.LcstrAddQW4
                    ' Apostrophes are doubled so that a value stays inside its quoted literal,
                    ' e.g. O'Neil becomes O''Neil. LcstrAddZY4 closes each clause.
                    lcQuery &= StrCon.LcstrAddQX1 & ctxtGenmobileno.Properties.AccessibleDescription.ToString.Trim.Replace("'", "''") & StrCon.LcstrAddZY4
                    lcQuery &= StrCon.LcstrAddQX2 & AccInfo.loForm.Ctxtclientcode.Text.Trim.Replace("'", "''") & StrCon.LcstrAddZY4
                    ' Only for the Oracle setting, a Rnd value in [0, 1) is saved in
                    ' AccInfo.ldGuidRan and appended to the query. The plain query is logged, the
                    ' query is encrypted, and the encrypted form is logged too. Other settings
                    ' send the query unencrypted.
                    If AccInfo.dbccms = ConstantsManager.OraDB Then
                        AccInfo.ldGuidRan = Rnd()
                        lcQuery &= StrCon.LcstrAddGXRND & AccInfo.ldGuidRan
                        Logger.WriteLog(LogCategory.TraceLog, StrCon.LcstrAddQuery & lcQuery)
                        lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, CType(StrCon.LNKOCCMSA, String))
                        Logger.WriteLog(LogCategory.TraceLog, StrCon.LcstrAddQuerEnc & lcQuery)
                    End If
                    llres = GetDataFromOraDB(lcQuery, AccInfo.dbccms)
                    ' Any returned row means another client uses this number. The user is told,
                    ' the matching rows are shown in a grid, and a Yes/No question follows. No
                    ' refocuses the field and exits, while Yes lets the handler finish with the
                    ' number kept.
                    If llres.Rows.Count > 0 Then
                        Dim mcVal = XtraMessageBox.Show(StrCon.lcclidtlOth, StrCon.LcstrMsgInfo & Me.Text, MessageBoxButtons.OK)
                        Dim frmshchgclt As New frmdisplaygrid
                        frmshchgclt.Text = StrCon.LcstrCapcl
                        frmshchgclt.grConClient.DataSource = llres
                        frmshchgclt.StartPosition = FormStartPosition.CenterParent
                        Dim lResult = frmshchgclt.ShowDialog(Me)
                        frmshchgclt.Dispose()
                        Dim mcVal2 = XtraMessageBox.Show(StrCon.lcclichgeclt, StrCon.LcstrMsgConf & Me.Text, MessageBoxButtons.YesNo)
                        If mcVal2 = System.Windows.Forms.DialogResult.No Then
                            ctxtGenmobileno.Focus()
                            Exit Sub
                        End If
                    End If
                ElseIf AccInfo.loForm.lnAccounttype.ToString = ConstantsManager.CFOTypes Or AccInfo.loForm.lnAccounttype.ToString = ConstantsManager.COTypes Or AccInfo.loForm.lnAccounttype.ToString = AccInfo.CintClientTypeCurrencyFO Or AccInfo.loForm.lnAccounttype.ToString = AccInfo.CintClientTypeCurrencyCO Then
                    lcQuery = StrCon.LcstrAddQW5
                    lcQuery &= StrCon.LcstrAddQX5
                    lcQuery &= StrCon.LcstrAddQV1
                    lcQuery &= StrCon.LcstrAddQV2
                    lcQuery &= StrCon.LcstrAddQW2
                    lcQuery &= StrCon.LcstrAddQW4
                    lcQuery &= StrCon.LcstrAddQV3
                    lcQuery &= StrCon.LcstrAddQX1 & ctxtGenmobileno.Properties.AccessibleDescription.ToString.Trim.Replace("'", "''") & StrCon.LcstrAddZY4
                    ' The client-code clause here uses LcstrAddQX6 rather than the QX2 fragment of
                    ' the first layout.
                    lcQuery &= StrCon.LcstrAddQX6 & AccInfo.loForm.Ctxtclientcode.Text.Trim.Trim.Replace("'", "''") & StrCon.LcstrAddZY4
                    If AccInfo.dbccms = ConstantsManager.OraDB Then
                        AccInfo.ldGuidRan = Rnd()
                        lcQuery &= StrCon.LcstrAddGXRND & AccInfo.ldGuidRan
                        Logger.WriteLog(LogCategory.TraceLog, StrCon.LcstrAddQuery & lcQuery)
                        lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, CType(StrCon.LNKOCCMSA, String))
                        Logger.WriteLog(LogCategory.TraceLog, StrCon.LcstrAddQuerEnc & lcQuery)
                    End If
                    llres = GetDataFromOraDB(lcQuery, AccInfo.dbccms)
                    ' Unlike the other two branches, a Nothing result is checked for before
                    ' reading Rows, so an empty reply just ends the handler.
                    If Not IsNothing(llres) Then
                        If llres.Rows.Count > 0 Then
                            XtraMessageBox.Show(StrCon.lcclidtlOth, StrCon.LcstrMsgInfo & Me.Text, MessageBoxButtons.OK)
                            Dim frmshchgclt As New frmdisplaygrid
                            frmshchgclt.Text = StrCon.LcstrCapcl
                            frmshchgclt.grConClient.DataSource = llres
                            frmshchgclt.StartPosition = FormStartPosition.CenterParent
                            Dim lResult = frmshchgclt.ShowDialog(Me)
                            frmshchgclt.Dispose()
                            Dim mcVal2 = XtraMessageBox.Show(StrCon.lcclichgeclt, StrCon.LcstrMsgConf & Me.Text, MessageBoxButtons.YesNo)
                            If mcVal2 = System.Windows.Forms.DialogResult.No Then
                                Dim mcfoc = ctxtGenmobileno.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    ' All remaining account types use this third layout, which shares the
                    ' mobile-number and client-code clauses with the branch above.
                    lcQuery = StrCon.LcstrAddQY1A
                    lcQuery &= StrCon.LcstrAddQY1NND
                    lcQuery &= StrCon.LcstrAddQV4
                    lcQuery &= StrCon.LcstrAddQV5
                    lcQuery &= StrCon.LcstrAddQV6
                    lcQuery &= StrCon.LcstrAddQW4
                    lcQuery &= StrCon.LcstrAddQX1 & ctxtGenmobileno.Properties.AccessibleDescription.ToString.Trim.Replace("'", "''") & StrCon.LcstrAddZY4
                    lcQuery &= StrCon.LcstrAddQX6 & AccInfo.loForm.Ctxtclientcode.Text.Trim.Replace("'", "''") & StrCon.LcstrAddZY4
                    If AccInfo.dbccms = ConstantsManager.OraDB Then
                        AccInfo.ldGuidRan = Rnd()
                        lcQuery &= StrCon.LcstrAddGXRND & AccInfo.ldGuidRan
                        Logger.WriteLog(LogCategory.TraceLog, StrCon.LcstrAddQuery & lcQuery)
                        lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, CType(StrCon.LNKOCCMSA, String))
                        Logger.WriteLog(LogCategory.TraceLog, StrCon.LcstrAddQuerEnc & lcQuery)
                    End If
                    llres = GetDataFromOraDB(lcQuery, AccInfo.dbccms)
                    ' Same keep-or-change prompt as the other branches: No returns focus to the
                    ' field and exits, while Yes leaves the number as entered.
                    If llres.Rows.Count > 0 Then
                        Dim mcVal = XtraMessageBox.Show(StrCon.lcclidtlOth, StrCon.LcstrMsgInfo & Me.Text, MessageBoxButtons.OK)
                        Dim frmshchgclt As New frmdisplaygrid
                        frmshchgclt.Text = StrCon.LcstrCapcl
                        frmshchgclt.grConClient.DataSource = llres
                        frmshchgclt.StartPosition = FormStartPosition.CenterParent
                        frmshchgclt.ShowDialog(Me)
                        frmshchgclt.Dispose()
                        Dim mcVal2 = XtraMessageBox.Show(StrCon.lcclichgeclt, StrCon.LcstrMsgConf & Me.Text, MessageBoxButtons.YesNo)
                        If mcVal2 = System.Windows.Forms.DialogResult.No Then
                            ctxtGenmobileno.Focus()
                            Exit Sub
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            ' Any exception, whether from validation, a dialog or the database call, goes to
            ' LD_HandleError. The handler then ends without moving focus back to the field.
            LD_HandleError(ex, Nothing)
        End Try
    End Sub


End Class
