' Two event handlers keep this control's CDSL detail editors in step with user input, and both do
' nothing while the holder form's OPERATIONMODE is empty. The validation handler checks the chosen
' value through the form's ValidateEntry and reloads the customer status and substatus lookups. It
' then enables or disables editors and groups by product name, minor flag and account type. The
' column-change handler reacts to the dividend bank column just left: an IFSC code triggers a bank
' lookup, and account type or account number edits are copied to standalone editors. Option
' Compare Text makes every string comparison here case-insensitive, including Select Case.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports CCMService.Common
Imports TORVEDOR.DAL

Partial Public Class UsrCDSLDetailsMod
    Inherits XtraUserControl

    ''' <summary>
    ''' Reads sender.Text late-bound, so sender must expose a Text property at run time. The order
    ''' matters: the status lookups are reloaded first, and only then are editors toggled by
    ''' product.
    ''' </summary>
    Private Sub grvwcdslgenforeignguardiancountrycode_Validating(sender As Object, e As CancelEventArgs)

        If loFrmCDSLHolderMove.OPERATIONMODE = "" Then
            Exit Sub
        End If

        Try

            ' An empty entry only shows a message and returns, so no lookup reload or toggling
            ' happens; the returned DialogResult is not used.
            If sender.Text = "" Then
                Dim lResult As DialogResult
                lResult = XtraMessageBox.Show(vbCrLf & "Please select the valid nationality!", "Account Manager")

                Exit Sub
            End If

            ' ValidateEntry decides acceptance. When it returns False the handler stops here and
            ' leaves every editor as it was.
            If Not loFrmCDSLHolderMove.ValidateEntry("NATIONALITY", sender.Text, "Please select the valid nationality!", "", "") Then
                Exit Sub
            End If

            lecdslcuststatus.Enabled = True
            lecdslcustsubstatus.Enabled = True
            ' Clearing DataSource here means the two lookups hold only what setCustomerStatus and
            ' setCustomerSubStatus load next.
            lecdslcuststatus.Properties.DataSource = Nothing
            lecdslcustsubstatus.Properties.DataSource = Nothing

            Call setCustomerStatus(sender, e)

            ''Set Customer Substatus grid
            Call setCustomerSubStatus(sender, e)
            ' Compares the trimmed sender text. For Minor and the three NRI products it opens the
            ' firm name field and the BO AS names grid and calls setCDSLGrids with "N". Otherwise
            ' it disables the firm name and the clearing member fields; the first branch does not
            ' re-enable those fields.
            If sender.Text.Trim() = ScreenCDSLProductName.crcMinor Or sender.Text.Trim() = ScreenCDSLProductName.crcNRIIPIS Or sender.Text.Trim() = ScreenCDSLProductName.crcNRINH Or sender.Text.Trim() = ScreenCDSLProductName.crcNRIPIS Then
                loFrmCDSLHolderMove.loUsrGenInfo.ctxtcdslfirmnameforld.Enabled = True
                grConcdslboasnames.Enabled = True
                grvwcdslboasnames.OptionsBehavior.Editable = True
                loFrmCDSLHolderMove.setCDSLGrids("N")
            Else
                loFrmCDSLHolderMove.loUsrGenInfo.ctxtcdslfirmnameforld.Enabled = False
                ntxtcdslclearingmembercorpid.Enabled = False
                ntxtcdslclearingmemberid.Enabled = False
                lecdslclearingmemberexchid.Enabled = False
            End If
            ' For these two products the first mobile number is cleared, SMS is unchecked, and the
            ' mobile and SMS editors are enabled. Other products leave these editors untouched.
            If sender.Text.Trim() = ScreenCDSLProductName.crcTMNH Or sender.Text.Trim() = ScreenCDSLProductName.crcNRICurrent Then
                ctxtcdslmobile1.Text = ""
                chkcdslallwsms.CheckState = CheckState.Unchecked
                chkcdslallwsms.Enabled = True
                ctxtcdslmobile1.Enabled = True
                ctxtcdslmobile2.Enabled = True
                ctxtcdslmobile3.Enabled = True
            End If

            ' From here the checks read ntxtcdslproduct instead of sender. Products in this list
            ' enable the BSDA flag, and any other value disables it.
            Select Case ntxtcdslproduct.Text.ToString().Trim()


                Case ScreenCDSLProductName.crcBasicServices, ScreenCDSLProductName.crcDPNH, ScreenCDSLProductName.crcHUF, ScreenCDSLProductName.crcHUFCUSA, ScreenCDSLProductName.crcTMNH, ScreenCDSLProductName.crcCorpSegment, ScreenCDSLProductName.crcPMSN, ScreenCDSLProductName.crcPMSS, ScreenCDSLProductName.crcNRICurrent, ScreenCDSLProductName.crcDPNHBSDA
                    cmbcdslbsdaflag.Enabled = True
                Case Else
                    cmbcdslbsdaflag.Enabled = False

            End Select

            ' The second and third holder groups are disabled for these four products and enabled
            ' for all others.
            If ntxtcdslproduct.Text.Trim() = ScreenCDSLProductName.crcMinor Or ntxtcdslproduct.Text.Trim() = ScreenCDSLProductName.crcNRIIPIS Or ntxtcdslproduct.Text.Trim() = ScreenCDSLProductName.crcDPSegment Or ntxtcdslproduct.Text.Trim() = ScreenCDSLProductName.crcModifiedIII Then
                grpcdslIIholderdetails.Enabled = False
                grpcdslIIIholderdetails.Enabled = False
            Else
                grpcdslIIholderdetails.Enabled = True
                grpcdslIIIholderdetails.Enabled = True
            End If

            ' The inner Try logs a failure in the guardian step by itself, so the outer handler
            ' still ends normally.
            Try
                If loFrmCDSLHolderMove.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked Then

                    ' The guardian group changes only when the minor flag is checked and the
                    ' account type is 2, 3, 6 or 7. Otherwise it keeps its current Enabled state.
                    If loFrmCDSLHolderMove.lnAccounttype = 2 Or loFrmCDSLHolderMove.lnAccounttype = 3 Or loFrmCDSLHolderMove.lnAccounttype = 6 Or loFrmCDSLHolderMove.lnAccounttype = 7 Then
                        ' Compares the product text without trimming. For example, a Minor product
                        ' makes this False and disables the guardian group, while any product
                        ' outside these six enables it.
                        If (ntxtcdslproduct.Text <> ScreenCDSLProductName.crcDPSegment And ntxtcdslproduct.Text <> ScreenCDSLProductName.crcModifiedIII) And
                       (ntxtcdslproduct.Text <> ScreenCDSLProductName.crcMinor And ntxtcdslproduct.Text <> ScreenCDSLProductName.crcNRIIPIS) And
                       (ntxtcdslproduct.Text <> ScreenCDSLProductName.crcModifiedIV And ntxtcdslproduct.Text <> ScreenCDSLProductName.crcOCINH) Then
                            loFrmCDSLHolderMove.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = True
                        Else
                            loFrmCDSLHolderMove.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                        End If
                    End If

                End If

            Catch ex As Exception
                ErrorLogger(ex, Nothing)
            End Try

        Catch ex As Exception
            ErrorLogger(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Acts on e.PrevFocusedColumn, the column the user has just left. If that value is Nothing,
    ''' the FieldName access throws and the catch logs it.
    ''' </summary>
    Private Sub grvwcdsldividendbankdetails_FocusedColumnChanged(ByVal sender As Object, ByVal e As FocusedColumnChangedEventArgs) Handles grvwcdsldividendbankdetails.FocusedColumnChanged

        Dim strquery As String = ""
        Dim dsbankdetails As DataTable
        Dim strerrormsg As String = ""

        Try

            If loFrmCDSLHolderMove.OPERATIONMODE = "" Then
                Exit Sub
            End If
            If grvwcdsldividendbankdetails.DataSource Is Nothing Then
                Exit Sub
            End If

            ' The lookups write to the focused row, but the copies to standalone editors below
            ' read row 0 by column index, so they depend on the grid's column order.
            Dim lnRowHandle As Integer = grvwcdsldividendbankdetails.FocusedRowHandle

            If e.PrevFocusedColumn.FieldName = "CDSLDIVIBANKIFSCCODE" Then
                Dim fieldValue As String

                fieldValue = grvwcdsldividendbankdetails.GetRowCellValue(lnRowHandle, "CDSLDIVIBANKIFSCCODE").ToString()

                If fieldValue.Trim() <> "" Then

                    strquery = ""
                    ' Builds the query from shared string constants. Single quotes in the IFSC are
                    ' doubled so the value stays inside the SQL literal.
                    strquery = strquery + strSelect + strBankDetailsbyIfsc
                    strquery = strquery + strFrom + strCCMconsumer & "M_ConsumerBank" & strCempty
                    strquery = strquery + strwhere + "A_Ifsc" + strequal + "'" + fieldValue.Replace("'", "''") + strSingleQuote
                    ' With source encryption on, a SQL line comment holding a Rnd() value is
                    ' appended before EncryptSql. SQL ignores text after "--", so the query's
                    ' meaning is unchanged. The query is logged at Trace both before and after
                    ' encryption.
                    If strSourceEncrypt = SourceDBEncrptFlag Then
                        strRandomValue = CStr(Rnd())
                        strquery = strquery + "--" + strRandomValue
                        Logger.WriteLog(LogCategory.Trace, "Before Encrypt: " + strquery)
                        strquery = CommonCryptoEngine.EncryptSql(strquery, strencryptionFactor)
                        Logger.WriteLog(LogCategory.Trace, "After Encrypt: " + strquery)
                    End If
                    'call the DALHelper and fetch the recordset
                    dsbankdetails = DALHelper.FetchRecordsetWithAdapter(strquery, g_ConsumerConnectionString, g_providerName, g_DatabaseNames(0),
                                                                                      strerrormsg, strSourceEncrypt)

                    ' A Nothing result or an empty table leaves the row unchanged; only the first
                    ' returned row is used.
                    If dsbankdetails IsNot Nothing Then
                        If dsbankdetails.Rows.Count > 0 Then
                            ' Bank names longer than 30 characters are cut, so a 42-character name
                            ' keeps its first 30 characters.
                            If dsbankdetails.Rows(0).Item("A_Bank_Name").ToString().Length > 30 Then
                                grvwcdsldividendbankdetails.SetRowCellValue(lnRowHandle, "A_Bank_Name", CType(dsbankdetails.Rows(0).Item("A_Bank_Name").ToString().Substring(0, 30), String))
                            Else
                                grvwcdsldividendbankdetails.SetRowCellValue(lnRowHandle, "A_Bank_Name", CType(dsbankdetails.Rows(0).Item("A_Bank_Name").ToString(), String))
                            End If
                            grvwcdsldividendbankdetails.SetRowCellValue(lnRowHandle, "CDSLDIVIBANKBRANCH", CType(dsbankdetails.Rows(0).Item("CDSLDIVIBANKBRANCH").ToString().Trim(), String))
                            grvwcdsldividendbankdetails.SetRowCellValue(lnRowHandle, "CDSLDIVIBANKMICR", CType(dsbankdetails.Rows(0).Item("CDSLDIVIBANKMICR").ToString().Trim(), String))

                            ' Only for account type 3 and the first row: columns 1, 2, 5 and 6 are
                            ' copied into the MICR, bank name, IFSC and bank id editors.
                            If loFrmCDSLHolderMove.lnAccounttype = 3 And lnRowHandle = 0 Then
                                ctxtcdsldivibankmicr.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(1)).ToString()
                                lblcdsldivibankname.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(2)).ToString()
                                ctxtcdsldivibankifsccode.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(5)).ToString()
                                ctxtcdsldivibankid.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(6)).ToString()
                            End If

                        End If
                    End If

                End If


            ElseIf e.PrevFocusedColumn.FieldName = "A_ACCOUNT_TYPE" Then

                ' Maps the account type text to ids 10 to 13. Because of Option Compare Text,
                ' "savings" also matches. Any other text leaves the id unchanged.
                If grvwcdsldividendbankdetails.GetRowCellValue(lnRowHandle, "A_ACCOUNT_TYPE").ToString() = "SAVINGS" Then
                    grvwcdsldividendbankdetails.SetRowCellValue(lnRowHandle, "CDSLDIVIBANKACTYPEID", CType(10, Integer))
                ElseIf grvwcdsldividendbankdetails.GetRowCellValue(lnRowHandle, "A_ACCOUNT_TYPE").ToString() = "CURRENT" Then
                    grvwcdsldividendbankdetails.SetRowCellValue(lnRowHandle, "CDSLDIVIBANKACTYPEID", CType(11, Integer))
                ElseIf grvwcdsldividendbankdetails.GetRowCellValue(lnRowHandle, "A_ACCOUNT_TYPE").ToString() = "OVERDRAFT" Then
                    grvwcdsldividendbankdetails.SetRowCellValue(lnRowHandle, "CDSLDIVIBANKACTYPEID", CType(12, Integer))
                ElseIf grvwcdsldividendbankdetails.GetRowCellValue(lnRowHandle, "A_ACCOUNT_TYPE").ToString() = "FDOD" Then
                    grvwcdsldividendbankdetails.SetRowCellValue(lnRowHandle, "CDSLDIVIBANKACTYPEID", CType(13, Integer))
                End If


                ' Copies row 0's columns 7 and 4 into the account type lookup, whichever row was
                ' edited.
                lecdsldivibankactype.EditValue = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(7)).ToString()
                lecdsldivibankactype.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(4)).ToString()

            ElseIf e.PrevFocusedColumn.FieldName = "A_BANK_AC_NO" Then

                ' Account numbers over 20 characters keep their first 20 characters untrimmed, so
                ' 24 characters become 20. Shorter values are trimmed instead.
                If grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(3)).ToString().Length > 20 Then
                    ctxtcdsldivibankacnumber.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(3)).ToString().Substring(0, 20)
                Else
                    ctxtcdsldivibankacnumber.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(3)).ToString().Trim()
                End If
            End If
        Catch ex As Exception : ErrorLogger(ex, Nothing)
        End Try
    End Sub

End Class
