' Sends an institutional client's contract-note profile to a database package once the user
' confirms. The click handler first reads the saved profile row for the current scId and firm from
' lcl_clientprofilegst, outer-joined to lcl_clientprofileheader. It then walks the contract grid
' to build one '+'-delimited contract-code string and gathers the form's checkboxes and text boxes
' into an ordered ArrayList of prefixed header entries. That list goes to ExecutePackage, and the
' two-character status prefix of the reply decides which message is shown and whether the transmit
' button is disabled. Option Compare Text makes every = and <> string comparison in this file
' case-insensitive, and any exception inside the handler goes to the shared HandleException.
Option Compare Text

Imports CCMService
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views

Partial Public Class frmInstitutionalClient
    Inherits XtraForm

#Region "Form Event & Functions"

    ''' <summary>
    ''' The handler reads scId, strDueDiligenceDate, the contract grid and the form editors, so
    ''' these must hold the current client's values when the user clicks.
    ''' </summary>
    Private Sub btnTransmitInLD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransmitInLD.Click
        Try
            ' The DialogResult is stored in a String, so it becomes its numeric text, and the
            ' later comparison with 6 is done numerically.
            Dim rsMessage As String = XtraMessageBox.Show(CCMService.CoreConstants.clsConstants.MSG_TRANSMIT_UPLOAD_LCL_DATABASE, CCMService.CoreConstants.clsConstants.CaptionTitle & Me.Text, MessageBoxButtons.YesNoCancel)
            ' 6 is DialogResult.Yes, so No and Cancel both skip the block and the handler ends
            ' without doing anything.
            If rsMessage = 6 Then

                Dim arrHeader As New ArrayList
                Dim dtCE As DataTable = Nothing
                Dim psQuery$ = ""
                Dim psErrmsg As String

                ' Each Decode(x,'-1','1','-1','',x) turns a stored '-1' into '1' and leaves every
                ' other value unchanged, because DECODE stops at the first matching search value
                ' and never reaches the second '-1' pair. The four brokerage columns use
                ' Decode(x,'','-1',x) instead: Oracle treats '' as NULL and DECODE matches NULL
                ' with NULL, so a missing rate comes back as '-1'.
                psQuery = psQuery & " Select a.scid,Decode(a.chkSwitch,'-1','1','-1','',a.chkSwitch)  chkSwitch" &
                    ",Decode(a.ldInsti,'-1','1','-1','',a.ldInsti)  ldInsti" &
                    ",Decode(a.FIIclient,'-1','1','-1','',a.FIIclient)  FIIclient" &
                    ",Decode(a.warehousingClient,'-1','1','-1','',a.warehousingClient)  warehousingClient" &
                    ",Decode(a.servicingTax,'-1','1','-1','',a.servicingTax)  servicingTax" &
                    ",Decode(a.turnover,'-1','1','-1','',a.turnover)  turnover" &
                    ",Decode(a.stampCharges,'-1','1','-1','',a.stampCharges) stampCharges" &
                    ",Decode(a.otherCharges,'-1','1','-1','',a.otherCharges) otherCharges" &
                    ",Decode(a.sttTax,'-1','1','-1','',a.sttTax) sttTax " &
                    ",a.contractHeaderline1,a.contractHeaderline2,a.contractHeaderline3" &
                    ",a.contractHeaderline4,a.contractHeaderline5,a.bseCustodian,a.nseCustodian" &
                    ",a.bseFoCustodian,a.nseFoCustodian,a.mcxCash,a.mcxFoCustodian" &
                    ",Decode(a.printBranchcontract,'-1','1','-1','',a.printBranchcontract)  printBranchcontract" &
                    ", Decode(a.printBranchcontractbill,'-1','1','-1','',a.printBranchcontractbill)  printBranchcontractbill" &
                    ", a.ldstpprovider" &
                    ",a.ldclientcode,a.ldfundsmanagercode,a.ldcustodiansebi,a.ldcontractdelivery,a.ldsixabcode" &
                    ",Decode(a.ldsixataxincl,'-1','1','-1','',a.ldsixataxincl)  ldsixataxincl,a.security_regn_no " &
                    ", Decode(a.chkPageBreak,'-1','1','-1','',a.chkPageBreak)  chkPageBreak,b.ldfirmname,b.ldduediligencedt,b.ldstatus" &
                    ",a.CONTRACTSPECIALCONDITION1,a.CONTRACTSPECIALCONDITION2,a.CONTRACTSPECIALCONDITION3" &
                    ",Decode(a.oneSideBrokerage,'','-1',a.oneSideBrokerage) oneSideBrokerage,Decode(a.deliveryBrokerage,'','-1',a.deliveryBrokerage) deliveryBrokerage,Decode(a.turnOverBrokerage,'','-1',a.turnOverBrokerage) turnOverBrokerage" &
                    ",Decode(a.foTurnOverBrokerage,'','-1',a.foTurnOverBrokerage) foTurnOverBrokerage,Decode(a.inclusiveGst,'-1','1','-1','',a.inclusiveGst) inclusiveGst"

                ' Table a supplies the per-client flags and contract columns, and b is joined on
                ' scid with the (+) outer-join marker.
                psQuery = psQuery & " from lcl_clientprofilegst a"
                psQuery = psQuery & ",lcl_clientprofileheader b where a.scid=b.scid(+) and  a.scid='" & scId & "'"
                ' Both filters are literal text inside the SQL, and only the firm name has its
                ' single quotes doubled, so a firm name containing A'B is sent as A''B and stays
                ' one literal.
                psQuery = psQuery & " and b.ldfirmname='" & leldfirmname.EditValue.ToString.Replace("'", "''") & "'"

                ' Only production mode rewrites the query; in every other mode the plain query
                ' text goes straight to GetData.
                If CCMService.CoreConstants.clsConstants.strRunMode = CCMService.CoreConstants.clsConstants.MODE_PRODUCTION Then
                    Dim rndBytes(3) As Byte
                    Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                        rng.GetBytes(rndBytes)
                    End Using
                    ' Four random bytes are drawn, the &HFFFFFF mask keeps the low 24 bits, and
                    ' dividing by 16777216 (2^24) gives a fraction in [0, 1); a masked value of
                    ' 8388608, for example, yields 0.5. The text of that Single overwrites the
                    ' shared cryptoData field, replacing whatever an earlier call left there.
                    CCMService.CoreConstants.clsConstants.cryptoData = CStr(CSng((BitConverter.ToUInt32(rndBytes, 0) And &HFFFFFFUI) / 16777216.0))
                    ' Appending the random fraction after the firm-name filter makes the query
                    ' text differ on each production call.
                    psQuery = psQuery & ",client='" & CCMService.CoreConstants.clsConstants.cryptoData
                    Common.Logger.WriteLog(Common.LogCategory.Data, " Encrypt Query " & psQuery)
                    ' The second argument names this handler for EncryptSql, and both the plain
                    ' and the returned query text are written to the Data log category.
                    psQuery = Common.CommonCryptoEngine.EncryptSql(psQuery, "WindowsApplication1.frmInstitutionalClient.btnTransmitInLD_Click")
                    Common.Logger.WriteLog(Common.LogCategory.Data, " Encrypted Query " & psQuery)
                End If

                ' The returned table is used only for the per-contract lookups in the loop below,
                ' while the header values sent later come from the form controls, not from this
                ' row.
                dtCE = dbCommonInterface.GetData(psQuery, CCMService.CoreConstants.clsConstants.ApplicationID, CCMService.CoreConstants.clsConstants.UserName, CCMService.CoreConstants.clsConstants.Token(0), psErrmsg, CCMService.CoreConstants.clsConstants.strRunMode)
                ' contCodes starts as Nothing, and VB string concatenation treats Nothing as an
                ' empty string, so the first append works without an explicit initial value.
                Dim contCodes As String

                ' Rows are read in grid order, and the loop stops at the first row with a blank
                ' Contractcode, so rows after a blank one are never sent.
                For intRow As Integer = 0 To GrvwInstitutional.RowCount - 1
                    With GrvwInstitutional
                        ' A cell that yields Nothing makes ToString throw here, and the whole
                        ' transmit then ends in the Catch block.
                        If .GetRowCellValue(intRow, "Contractcode").ToString.Trim = "" Then
                            Exit For
                        End If

                        ' Each row becomes a fixed-order run of '+'-joined fields: the contract
                        ' code, then the first character of fourteen option columns, so a
                        ' contractletter of "Yes" contributes "Y+". Fields carry no labels, so
                        ' inserting or reordering any append shifts every field after it.
                        contCodes = contCodes + (.GetRowCellValue(intRow, "Contractcode") + "+")
                        ' Substring(0, 1) throws on an empty cell value, which aborts the whole
                        ' transmit through the Catch block.
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "contractletter").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "contractversion").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "roundingoption").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "bsehufoinclusive").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "nsefoinclusive").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "mcxfoinclusive").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "bsecurrencyinclusive").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "nsecurrencyinclusive").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "mcxcurrencyinclusive").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "bsedebtinclusive").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "nsedebtinclusive").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "mcxdebtinclusive").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "bsecommodityinclusive").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "ncdexinclusive").ToString.Substring(0, 1)) + "+"

                        ' The contract code is wrapped in single quotes in a DataTable.Select
                        ' expression, so it is matched as a string against dtCE's contractcode
                        ' column.
                        Dim expression As String = "contractcode='" + .GetRowCellValue(intRow, "Contractcode").ToString + "'"
                        Dim foundRows() As DataRow

                        ' When the profile table has no contractcode column, an empty array is
                        ' used, so the lookups fall back to placeholders instead of Select failing
                        ' on an unknown column.
                        foundRows = If(dtCE.Columns.Contains("contractcode"), dtCE.Select(expression), New DataRow() {})

                        ' If several rows share the same contract code, only the first match is
                        ' used.
                        If foundRows.Length > 0 Then
                            contCodes = contCodes + foundRows(0).Item("contractversionvalue").ToString.Trim + "+"
                            contCodes = contCodes + foundRows(0).Item("roundingoptionvalue").ToString.Trim + "+"
                            contCodes = contCodes + foundRows(0).Item("shortname").ToString.Trim + "+"
                        Else
                            ' Each of the three lookup positions gets '-1' when no row matches, so
                            ' every row keeps the same field count.
                            contCodes = contCodes + "-1+"
                            contCodes = contCodes + "-1+"
                            contCodes = contCodes + "-1+"
                        End If

                        ' These five columns are copied whole instead of cut to one character, and
                        ' only weekendsettlement is trimmed, so spaces around GNSDbasisbrokerage,
                        ' posttakedelivery and specialcondition1 are sent as stored.
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "notradeconfirmation").ToString.Substring(0, 1)) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "weekendsettlement").ToString.Trim) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "GNSDbasisbrokerage").ToString) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "posttakedelivery").ToString) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "specialcondition1").ToString) + "+"
                        ' contractCodesFiller is appended without an added '+', so any separator
                        ' after it must come from the constant itself.
                        contCodes = contCodes + CCMService.CoreConstants.clsConstants.contractCodesFiller

                        ' The same first match decides the second trio of lookup values, again
                        ' with '-1' placeholders when nothing matched.
                        If foundRows.Length > 0 Then
                            contCodes = contCodes + foundRows(0).Item("currencypairvalue").ToString.Trim + "+"
                            contCodes = contCodes + foundRows(0).Item("printcontractlanguagevalue").ToString.Trim + "+"
                            contCodes = contCodes + foundRows(0).Item("contractbillgeneration").ToString.Trim + "+"
                        Else
                            contCodes = contCodes + "-1+"
                            contCodes = contCodes + "-1+"
                            contCodes = contCodes + "-1+"
                        End If

                        ' stringYes is sent only when the cell text equals stringOne, compared
                        ' case-insensitively under Option Compare Text; any other value, including
                        ' empty, sends stringNo.
                        contCodes = contCodes + (IIf(.GetRowCellValue(intRow, "inclusiveservicetax").ToString = CCMService.CoreConstants.clsConstants.stringOne, CCMService.CoreConstants.clsConstants.stringYes, CCMService.CoreConstants.clsConstants.stringNo) + "+")
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "bseclientcodeprefix").ToString.Trim) + "+"
                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "BSEMinbrokprint").ToString.Trim) + "+"

                        ' Unlike the other lookups, the trace value ends with codeSeparator rather
                        ' than '+', and the no-match case uses the single noValueCode constant
                        ' instead of '-1+'.
                        If foundRows.Length > 0 Then
                            contCodes = contCodes + foundRows(0).Item("contracttracevalue").ToString.Trim + CCMService.CoreConstants.clsConstants.codeSeparator
                        Else
                            contCodes = contCodes + CCMService.CoreConstants.clsConstants.noValueCode
                        End If

                        contCodes = contCodes + CStr(.GetRowCellValue(intRow, "contracttrace").ToString.Trim) + CCMService.CoreConstants.clsConstants.codeSeparator
                        ' rowTerminator closes each row, so the finished string holds one segment
                        ' per grid row read, and contCodes stays Nothing when no row was read.
                        contCodes = contCodes + CCMService.CoreConstants.clsConstants.rowTerminator
                    End With
                Next

                ' arrHeader is ordered: headerString comes first, and each later entry carries its
                ' label constant directly in front of its value.
                arrHeader.Add(CCMService.CoreConstants.clsConstants.headerString)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.STR_SC_ID & scId)
                ' Checkboxes become stringOne or stringZero, and only the 6A/7A taxes entry and
                ' the inclusive GST entry use stringYes or stringNo instead.
                arrHeader.Add(CCMService.CoreConstants.clsConstants.tradingAccount & IIf(chkldOwntradingac.Checked, CCMService.CoreConstants.clsConstants.stringOne, CCMService.CoreConstants.clsConstants.stringZero))
                arrHeader.Add(CCMService.CoreConstants.clsConstants.instClient & IIf(chkldInstitutaionalclient.Checked, CCMService.CoreConstants.clsConstants.stringOne, CCMService.CoreConstants.clsConstants.stringZero))
                arrHeader.Add(CCMService.CoreConstants.clsConstants.fiiClient & IIf(chkldFiiclient.Checked, CCMService.CoreConstants.clsConstants.stringOne, CCMService.CoreConstants.clsConstants.stringZero))
                arrHeader.Add(CCMService.CoreConstants.clsConstants.warehousingClient & IIf(chkldWarehousingclient.Checked, CCMService.CoreConstants.clsConstants.stringOne, CCMService.CoreConstants.clsConstants.stringZero))
                arrHeader.Add(CCMService.CoreConstants.clsConstants.serviceTax & IIf(chkldServicetax.Checked, CCMService.CoreConstants.clsConstants.stringOne, CCMService.CoreConstants.clsConstants.stringZero))
                arrHeader.Add(CCMService.CoreConstants.clsConstants.turnOver & IIf(chkldTurnover.Checked, CCMService.CoreConstants.clsConstants.stringOne, CCMService.CoreConstants.clsConstants.stringZero))
                arrHeader.Add(CCMService.CoreConstants.clsConstants.StampCharge & IIf(chkldStampcharges.Checked, CCMService.CoreConstants.clsConstants.stringOne, CCMService.CoreConstants.clsConstants.stringZero))
                arrHeader.Add(CCMService.CoreConstants.clsConstants.otherCharges & IIf(chkldOthercharges.Checked, CCMService.CoreConstants.clsConstants.stringOne, CCMService.CoreConstants.clsConstants.stringZero))
                arrHeader.Add(CCMService.CoreConstants.clsConstants.sttTax & IIf(chkldSTTtax.Checked, CCMService.CoreConstants.clsConstants.stringOne, CCMService.CoreConstants.clsConstants.stringZero))
                ' Text entries are trimmed but otherwise sent as typed, so an empty box sends only
                ' its prefix.
                arrHeader.Add(CCMService.CoreConstants.clsConstants.contractHeaderLine1 & ctxtcontractheaderline1.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.contractHeaderLine2 & ctxtcontractheaderline2.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.contractHeaderLine3 & ctxtcontractheaderline3.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.contractHeaderLine4 & ctxtcontractheaderline4.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.contractHeaderLine5 & ctxtcontractheaderline5.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.bseCustodian & ctxtbsecustodian.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.nseCustodian & ctxtnsecustodian.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.bseFoCustodian & ctxtBseFoCustodian.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.nseFoCustodian & ctxtNseFoCustodian.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.mcxCash & ctxtMCXCash.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.mcxFoCustodian & ctxtMCXFoCustodian.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.brokerCode & IIf(chkPrintbranchcontract.Checked, CCMService.CoreConstants.clsConstants.stringOne, CCMService.CoreConstants.clsConstants.stringZero))
                arrHeader.Add(CCMService.CoreConstants.clsConstants.brokerIsinCode & IIf(chkPrintbranchbill.Checked, CCMService.CoreConstants.clsConstants.stringOne, CCMService.CoreConstants.clsConstants.stringZero))
                arrHeader.Add(CCMService.CoreConstants.clsConstants.STP_PROVIDER & leldstpprovider.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.LDClientCode & ctxtldclientexchangecode.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.LDFundsMAnagerCode & ctxtldfundsmanagercode.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.LDCustodianSEBI & ctxtldcustodiansebi.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.LDContractDelivery & leContractdelivery.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.LD6AbCode & ctxt6A7Abankcode.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.LD6ATaxesInclusive & IIf(ctxt6A7Ataxesinclusive.Checked, CCMService.CoreConstants.clsConstants.stringYes, CCMService.CoreConstants.clsConstants.stringNo))
                arrHeader.Add(CCMService.CoreConstants.clsConstants.SEBIRegist & ctxtSEBIregistration.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.PageBreak & IIf(Chkldinstitutionalpagebreak.Checked, CCMService.CoreConstants.clsConstants.stringOne, CCMService.CoreConstants.clsConstants.stringZero))
                ' LDContract is added on its own, with no value appended.
                arrHeader.Add(CCMService.CoreConstants.clsConstants.LDContract)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.FirmName & leldfirmname.EditValue.ToString.Trim)
                ' strDueDiligenceDate and StatusFlag are not set in this handler, so whatever they
                ' hold at click time is what gets sent.
                arrHeader.Add(CCMService.CoreConstants.clsConstants.DueDiligenceDate & strDueDiligenceDate)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.Status & CCMService.CoreConstants.clsConstants.StatusFlag)
                ' The whole contract-code string travels as a single header entry, and if the loop
                ' read no rows only the prefix is sent, because concatenating Nothing adds
                ' nothing.
                arrHeader.Add(CCMService.CoreConstants.clsConstants.ContractCodes & contCodes)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.LdOnesidebrokeragerate & ctxtonesidebrokerage.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.LdDeliverybrokeragerate & ctxtdeliverybrokerage.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.LdTurnoverbrokeragerate & ctxtturnoverbrokerage.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.LdFoTurnoverbrokeragerate & ctxtfoturnoverbrokerage.Text.ToString.Trim)
                arrHeader.Add(CCMService.CoreConstants.clsConstants.inclusiveGstPosting & IIf(chkInclusivegst.Checked, CCMService.CoreConstants.clsConstants.stringYes, CCMService.CoreConstants.clsConstants.stringNo))

                ' The reply is converted to text whose first two characters carry a status code
                ' and whose remainder is the message shown to the user.
                Dim strLDCode As String = CStr(dbCommonInterface.ExecutePackage(CCMService.CoreConstants.clsConstants.PKG_TRANSMIT_LD, arrHeader, CCMService.CoreConstants.clsConstants.ApplicationID, CCMService.CoreConstants.clsConstants.UserName, CCMService.CoreConstants.clsConstants.Token(0), 1L))
                ' This check runs after the package call, so the data has already been transmitted
                ' when an empty LD code box triggers msgClassificationName and a form reset.
                If ctxtLDcode.Text = "" Then
                    Dim up As DialogResult = XtraMessageBox.Show(CCMService.CoreConstants.clsConstants.msgClassificationName, CCMService.CoreConstants.clsConstants.CaptionTitle & Me.Text, MessageBoxButtons.OK)
                    cmdreset_Click()
                    Exit Sub
                End If

                ' A reply shorter than two characters makes Substring throw and goes to the Catch.
                ' Any status other than stringZeroZero shows the message text and leaves the
                ' transmit button enabled.
                If strLDCode.Substring(0, 2) <> CCMService.CoreConstants.clsConstants.stringZeroZero Then
                    Dim up1 As DialogResult = XtraMessageBox.Show(strLDCode.Substring(2), CCMService.CoreConstants.clsConstants.CaptionTitle & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    ' stringZeroZero marks success: the message text is shown the same way, but
                    ' only this branch disables btnTransmitInLD.
                    Dim up1 As DialogResult = XtraMessageBox.Show(strLDCode.Substring(2), CCMService.CoreConstants.clsConstants.CaptionTitle & Me.Text, MessageBoxButtons.OK)
                    btnTransmitInLD.Enabled = False
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            ' Every failure in the handler, including query, package, conversion and string-index
            ' errors, is reported through HandleException with this form, and nothing already sent
            ' is undone here.
            CCMService.CoreConstants.clsConstants.HandleException(ex, Me)
        End Try
    End Sub

#End Region


End Class
