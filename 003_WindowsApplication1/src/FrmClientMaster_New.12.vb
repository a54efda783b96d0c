' CAC_Click puts a fund/investor pair into one of two account grids on the spec-details control.
' When the user accepts a stored bank account category, it also writes that category and a
' recomputed rateeffectivedate to every row of both grids. It first reads the client's current
' investment row for a stored category and asks the user whether to switch to it; otherwise the
' category comes from ccboAccountCategory. Whether the fund id matches ctxtGenpan's
' AccessibleDescription decides between grvwcdd and grvwcddother. In either grid, an existing row
' for the investor is reused or relinked, and a missing one is appended, configured and filled
' from other detail controls. Every SQL statement takes the same path: single quotes doubled, then
' in DbMode 1 a token appended, the plain text logged and the text encrypted before
' DataAccess.LoadDataTable runs it, and Option Compare Text makes each = and <> on strings here
' case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports TORVEDOR.TORVEDOR
Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Declared to return Object but never assigns a result, so callers always get Nothing; its
    ''' effects are all on the grids, ccboAccountCategory and the mbCdd flags. psFundId and
    ''' psInvestorId drive both the row matching and the first query, while psAccountId is used only
    ''' to fill ldaccountid on a newly appended row.
    ''' </summary>
    Friend Function CAC_Click(ByVal psFundId As String, ByVal psInvestorId As String, ByVal psAccountId As String) As Object
        ' Holds the SQL text of whichever query is being built; it is cleared before each new
        ' statement.
        Dim lsCurrent As String = ""
        ' Passed to every LoadDataTable call; nothing in this method reads it afterwards.
        Dim lsErrMsg As String = ""

        ' Reused for the result of each query in turn.
        Dim ldstTemp As DataTable = Nothing
        ' Pay-to value from the suitability details, used only in the confirmation prompt.
        Dim lsPayTo As String = ""
        ' Category that ends up in cbosubnav: the stored accountcategory when the user answers
        ' Yes, otherwise the value in ccboAccountCategory.
        Dim lsCurrentID As String = ""
        ' Currency code from the current investment row, shown in the prompt as the value the user
        ' is asked to change to.
        Dim curcurrent As String = ""
        ' Set when the grid being searched already holds a row for this investor id, whether or
        ' not its fund id matched.
        Dim lbFoundCAC As Boolean = False
        ' True only when the user answered Yes to the prompt; it gates the category rewrite across
        ' both grids.
        Dim lsask As Boolean = False

        ' Index of the appended row; on the paths that reuse an existing row it is never assigned
        ' and stays 0.
        Dim liRowCount As Integer = 0
        ' Base date parsed from a row's cohostexpiration text before the month shift.
        Dim lsOldDate As Date
        ' Shifted date; it is written back as dd/MM/yyyy text into rateeffectivedate.
        Dim lsnewTradeDate As Date
        ' Months added to cohostexpiration to get rateeffectivedate; on the rewrite paths it is
        ' reset to 0 first, so with no plan row rateeffectivedate simply equals cohostexpiration.
        Dim lsmth As Integer = 0

        lsCurrent = String.Empty
        ldstTemp = Nothing

        lsCurrent = String.Empty

        ' Reads category, pay-to and currency code for the client's current investment. The join
        ' ties c.pmclientid to cl.pmclientid and each side is filtered separately, so rows come
        ' back only when psFundId and the trimmed client code name the same pmclientid.
        lsCurrent = "SELECT NVL(CURID,'') AS CURID,NVL(CURCODE,'') AS CURCODE,c.accountcategory,c2.fundpayto "
        lsCurrent += "FROM LIVEDATA.CLIENTCURRENTINVESTMENT c left join livedata.clientlddetails cl on c.pmclientid = cl.pmclientid "
        lsCurrent += "left join livedata.clientsuitabilitydetails c2 on c.pmclientid = c2.pmclientid "
        ' Doubling each single quote keeps a quote in the id inside the SQL literal, for example
        ' AB'C is sent as AB''C.
        lsCurrent += "WHERE c.pmclientid = '" + Replace(psFundId, "'", "''") + "'"
        lsCurrent += " AND cl.pmclientid = '" + Replace(ctxtClientCode.Text.Trim, "'", "''") + "'"
        lsCurrent += " AND NVL(CURID,'') <> ''"
        lsCurrent += " AND NVL(CURCODE,'') <> ''"

        ' Only DbMode 1 appends RandomToken, writes the readable SQL to the debug log and then
        ' encrypts it; the log call has to come before EncryptSql to record plain text. In other
        ' modes the text is sent unchanged.
        If GlobalVariables.DbMode = 1 Then
            GlobalVariables.RandomToken = Rnd()
            lsCurrent += " AND '" + GlobalVariables.RandomToken
            Logger.WriteLog(LogCategory.Debug, "O/S SQL " + lsCurrent)

            lsCurrent = CommonCryptoEngine.EncryptSql(lsCurrent, "<SQL_ENCRYPTION_KEY_1>")
        End If

        ' Runs the query with the configured retry count and service name against the first entry
        ' of ServerUrls, passing DbMode along.
        ldstTemp = DataAccess.LoadDataTable(lsCurrent, GlobalVariables.NumberOfRetry, GlobalVariables.ServiceName, GlobalVariables.ServerUrls(0), lsErrMsg, GlobalVariables.DbMode)
        ' Only the first returned row is used.
        If ldstTemp.Rows.Count > 0 Then
            lsPayTo = ldstTemp.Rows(0).Item("fundpayto").ToString.Trim
            lsCurrentID = ldstTemp.Rows(0).Item("accountcategory").ToString.Trim
            curcurrent = ldstTemp.Rows(0).Item("curcode").ToString.Trim

            ' The prompt shows fund id, stored category, pay-to and currency code. Yes keeps the
            ' stored category in lsCurrentID and sets lsask; No swaps in the combo's value and no
            ' grid-wide rewrite follows.
            If DevExpress.XtraEditors.XtraMessageBox.Show("Existing Bank Account Category " + psFundId + " with account INR (" + lsCurrentID + ") " + lsPayTo + " is currently selected. Confirm to change it to " + curcurrent + "?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                lsask = True
            Else
                ' Precondition: ccboAccountCategory must hold a value here, because its EditValue
                ' is turned into text with ToString.
                lsCurrentID = loUsrSpecDetails.ccboAccountCategory.EditValue.ToString.Trim
            End If
        Else
            ' With no current investment row the combo's value is taken and lsask stays False, so
            ' at most a newly appended row receives this category.
            lsCurrentID = loUsrSpecDetails.ccboAccountCategory.EditValue.ToString.Trim
        End If
        ' Disposed here because ldstTemp is reassigned by the plan lookups further down.
        ldstTemp.Dispose()

        Dim lsRDoM As Integer
        Dim lsCurrentVAR As String
        Dim lsCurrentOC As String
        Dim lsCurrentGV As String
        Dim lsCurrentLC As String

        ' Chooses the grid: a fund id equal, ignoring case, to ctxtGenpan's AccessibleDescription
        ' goes to grvwcdd, any other to grvwcddother. Both branches run the same steps, with the
        ' differences noted below.
        If psFundId = loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription Then

            ' A blank or all-space fund id changes no rows; control falls straight through to the
            ' grid refreshes.
            If psFundId.Trim <> "" Then
                'check any selected pmfundid/investorid same id can be add one more

                For lsRDoM = 0 To loUsrSpecDetails.grvwcdd.RowCount - 1
                    ' Every row is scanned with no early exit. A row with the same fund and
                    ' investor only sets the flag; a row with the same investor but another fund
                    ' is relinked to psFundId. Example: rows (F1, I9) and (F2, I9) with psFundId
                    ' F1 and investor I9 end as two F1 rows with lbFoundCAC set. And evaluates
                    ' both sides, and investorid is compared as an Object.
                    If loUsrSpecDetails.grvwcdd.GetRowCellValue(lsRDoM, "pmfundid").ToString = psFundId And loUsrSpecDetails.grvwcdd.GetRowCellValue(lsRDoM, "investorid") = psInvestorId Then
                        lbFoundCAC = True
                    ElseIf loUsrSpecDetails.grvwcdd.GetRowCellValue(lsRDoM, "pmfundid").ToString <> psFundId And loUsrSpecDetails.grvwcdd.GetRowCellValue(lsRDoM, "investorid") = psInvestorId Then
                        loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "pmfundid", psFundId)
                        lbFoundCAC = True
                    End If
                Next lsRDoM
                ' No row had this investor, so one is appended: an empty grid's name goes to
                ' SetUnboundGridLookupEdit, while a non-empty grid is made editable and gets
                ' AddNewRow followed by UpdateCurrentRow to commit the new row.
                If lbFoundCAC = False Then

                    If loUsrSpecDetails.grvwcdd.RowCount = 0 Then
                        lsCurrentVAR = "grvwcdd"
                        Call SetUnboundGridLookupEdit(lsCurrentVAR)
                    Else
                        loUsrSpecDetails.grvwcdd.OptionsBehavior.Editable = True
                        loUsrSpecDetails.grvwcdd.AddNewRow()
                        loUsrSpecDetails.grvwcdd.UpdateCurrentRow()
                    End If


                    ' Records on the form that this call appended a row to grvwcdd.
                    mbCddRowAdded = True

                    ' The appended row is taken to be the last one: with three rows after the add,
                    ' the index used is 2.
                    liRowCount = loUsrSpecDetails.grvwcdd.RowCount - 1

                    ' Each SetRepoGridLookupEdit call gets one name and three empty strings; all
                    ' four variables are reassigned before every call, so no value from the
                    ' previous call is passed on.
                    lsCurrentVAR = "cbopmfundid"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)


                    lsCurrentVAR = "grvwcddatidcode"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    lsCurrentVAR = "grvwcddarddtrayid"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)


                    lsCurrentVAR = "grvwcddauntdcode"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    lsCurrentVAR = "leldurclicurrency"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    lsCurrentVAR = "grvwcddioicode"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    lsCurrentVAR = "grvwcddcmpctype"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    lsCurrentVAR = "grvwcddauidno"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    lsCurrentVAR = "grvwcddfidnamefund"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    lsCurrentVAR = "cbosubnav"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    ' Binds repository editors to the columns: every date column shares
                    ' repoCacDateEditEX and displays dd/MM/yyyy, tacneft and cbodistributorcode
                    ' are locked, apifundname is hidden, and cbosubnav and prevsubnav share
                    ' txtsbnav.
                    With loUsrSpecDetails.grvwcdd
                        .Columns("pmfundid").ColumnEdit = repotxtkrapan
                        .Columns("investorid").ColumnEdit = txtinvid
                        .Columns("applicantuidno").ColumnEdit = cboapplicantuid
                        .Columns("lddusadipbclientcategory").ColumnEdit = repoclientcategory
                        .Columns("cbosubnav").ColumnEdit = txtsbnav
                        .Columns("cbomodeofapplication").ColumnEdit = cbotypeofapplication
                        .Columns("apifundname").ColumnEdit = cbotypeofapplication
                        .Columns("prevsubnav").ColumnEdit = txtsbnav
                        .Columns("apiposttosrcg").ColumnEdit = cboyesno
                        .Columns("LDFFIXMP").ColumnEdit = repoLDFFIXMP
                        .Columns("tradestatus").ColumnEdit = RepositoryItemLookUpEdit19
                        .Columns("relationshipstartdate").ColumnEdit = repoCacDateEditEX
                        .Columns("relationshipstartdate").DisplayFormat.FormatString = "dd/MM/yyyy"
                        .Columns("amcirta").ColumnEdit = repoCacDateEditEX
                        .Columns("amcirta").DisplayFormat.FormatString = "dd/MM/yyyy"
                        .Columns("cohostexpiration").ColumnEdit = repoCacDateEditEX
                        .Columns("cohostexpiration").DisplayFormat.FormatString = "dd/MM/yyyy"
                        .Columns("rateeffectivedate").ColumnEdit = repoCacDateEditEX
                        .Columns("rateeffectivedate").DisplayFormat.FormatString = "dd/MM/yyyy"
                        .Columns("nextdueOn").ColumnEdit = repoCacDateEditEX
                        .Columns("nextdueOn").DisplayFormat.FormatString = "dd/MM/yyyy"
                        .Columns("AccountCutOffBySystem").ColumnEdit = repoCacDateEditEX
                        .Columns("AccountCutOffBySystem").DisplayFormat.FormatString = "dd/MM/yyyy"
                        .Columns("AutoChange").ColumnEdit = cboYesNoAC
                        .Columns("tacneft").OptionsColumn.AllowEdit = False
                        .Columns("cbodistributorcode").OptionsColumn.AllowEdit = False
                        .Columns("apifundname").Visible = False
                    End With

                    ' Fills the new row from the arguments and other detail controls; the client
                    ' code is stored as typed, without trimming.
                    loUsrSpecDetails.grvwcdd.SetRowCellValue(liRowCount, "pmfundid", psFundId)
                    loUsrSpecDetails.grvwcdd.SetRowCellValue(liRowCount, "investorid", psInvestorId)
                    loUsrSpecDetails.grvwcdd.SetRowCellValue(liRowCount, "pmclientid", ctxtClientCode.Text)
                    loUsrSpecDetails.grvwcdd.SetRowCellValue(liRowCount, "ldaccountid", psAccountId)
                    ' Both dates are stored as today's dd/MM/yyyy text, and amcirta copies the
                    ' caption of bsiSysDate.
                    loUsrSpecDetails.grvwcdd.SetRowCellValue(liRowCount, "relationshipstartdate", Now.ToString("dd/MM/yyyy"))
                    loUsrSpecDetails.grvwcdd.SetRowCellValue(liRowCount, "cohostexpiration", Now.ToString("dd/MM/yyyy"))
                    loUsrSpecDetails.grvwcdd.SetRowCellValue(liRowCount, "amcirta", bsiSysDate.Caption)
                    loUsrSpecDetails.grvwcdd.SetRowCellValue(liRowCount, "applicantuidno", loUsrKRADetails.ctxtfhkraentity.Text.Trim)
                    ' The client-status and category controls must hold values, since their
                    ' EditValue is converted with ToString.
                    loUsrSpecDetails.grvwcdd.SetRowCellValue(liRowCount, "tradestatus", loUsrLDDetails.leldatuthoclientstatus.EditValue.ToString.Trim)
                    loUsrSpecDetails.grvwcdd.SetRowCellValue(liRowCount, "lddusadipbclientcategory", loUsrLDDetails.lelduccclientcategory.EditValue.ToString.Trim)
                    loUsrSpecDetails.grvwcdd.SetRowCellValue(liRowCount, "ddfldfbranch", loUsrLDDetails.ctxtldbranchcode.Text)

                    ' Stamps the category chosen above; the plan lookup below reads it back from
                    ' this cell.
                    loUsrSpecDetails.grvwcdd.SetRowCellValue(liRowCount, "cbosubnav", lsCurrentID)

                    ' cohostexpiration was set to today just above, so this test normally passes
                    ' and the plan lookup runs.
                    If loUsrSpecDetails.grvwcdd.GetRowCellValue(liRowCount, "cohostexpiration") <> "" Then

                        lsCurrent = String.Empty
                        ldstTemp = Nothing

                        ' Like the other plan lookups in this method, this lookup filters on
                        ' lifcurrencyid.
                        lsCurrent = "select liffundid,lifinvestorid,lifstartdate,lifnextduedate,paymentmode "
                        ' The filter value is the category held in the new row's cbosubnav cell.
                        lsCurrent += "from livedata.clientsipparam "
                        lsCurrent += "where lifcurrencyid = '" + Replace(loUsrSpecDetails.grvwcdd.GetRowCellValue(liRowCount, "cbosubnav").ToString, "'", "''") + "';"

                        ' Same DbMode 1 token, log and encrypt step as the first query, using the
                        ' second key.
                        If GlobalVariables.DbMode = 1 Then
                            GlobalVariables.RandomToken = Rnd()
                            lsCurrent += " AND '" + GlobalVariables.RandomToken
                            Logger.WriteLog(LogCategory.Debug, "O/S SQL " + lsCurrent)

                            lsCurrent = CommonCryptoEngine.EncryptSql(lsCurrent, "<SQL_ENCRYPTION_KEY_2>")
                        End If

                        ldstTemp = DataAccess.LoadDataTable(lsCurrent, GlobalVariables.NumberOfRetry, GlobalVariables.ServiceName, GlobalVariables.ServerUrls(0), lsErrMsg, GlobalVariables.DbMode)

                        ' With no plan row, rateeffectivedate is left unset on the new row.
                        If ldstTemp.Rows.Count > 0 Then

                            ' applicantuidno picks the month source: 033 reads lifstartdate, 057
                            ' reads lifnextduedate, and that value must convert to Integer. Any
                            ' other code shows an error and leaves the function, so the appended
                            ' row stays without rateeffectivedate and the grid refreshes are
                            ' skipped.
                            If loUsrSpecDetails.grvwcdd.GetRowCellValue(liRowCount, "applicantuidno").ToString = "033" Then
                                lsmth = ldstTemp.Rows(0).Item("lifstartdate")
                            ElseIf loUsrSpecDetails.grvwcdd.GetRowCellValue(liRowCount, "applicantuidno").ToString = "057" Then
                                lsmth = ldstTemp.Rows(0).Item("lifnextduedate")
                            Else
                                GlobalVariables.ShowMessageBox("Data Error, please contact Administrator", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                                ldstTemp.Dispose()
                                Exit Function
                            End If

                            ' CDate parses the stored dd/MM/yyyy text using the current culture,
                            ' so this step relies on a culture that reads the day first.
                            lsOldDate = CDate(loUsrSpecDetails.grvwcdd.GetRowCellValue(liRowCount, "cohostexpiration").ToString)
                            ' AddMonths keeps the day where it can and clamps to the month's last
                            ' day. Example: lsmth 1 on the 31st of a month followed by a 30-day
                            ' month gives the 30th. The result goes through text and CDate again
                            ' before being written.
                            lsnewTradeDate = CDate(lsOldDate.AddMonths(lsmth).ToString)


                            loUsrSpecDetails.grvwcdd.SetRowCellValue(liRowCount, "rateeffectivedate", lsnewTradeDate.ToString("dd/MM/yyyy"))
                            ldstTemp.Dispose()

                        End If

                    End If
                Else
                    ' The investor already had a row and the user confirmed the stored category,
                    ' so every row in both grids is moved to it. lsmth is reset so that an empty
                    ' plan lookup gives each rateeffectivedate its own cohostexpiration.
                    If lsask = True Then
                        lsmth = 0
                        lsCurrent = String.Empty
                        lsCurrent = "select liffundid,lifinvestorid,lifstartdate,lifnextduedate,paymentmode "
                        lsCurrent += "from livedata.clientsipparam "
                        ' This lookup filters on the confirmed category itself rather than a grid
                        ' cell.
                        lsCurrent += "where lifcurrencyid = '" + Replace(lsCurrentID, "'", "''") + "';"

                        If GlobalVariables.DbMode = 1 Then
                            GlobalVariables.RandomToken = Rnd()
                            lsCurrent += " AND '" + GlobalVariables.RandomToken
                            Logger.WriteLog(LogCategory.Debug, "O/S SQL " + lsCurrent)

                            lsCurrent = CommonCryptoEngine.EncryptSql(lsCurrent, "<SQL_ENCRYPTION_KEY_2>")

                        End If

                        ldstTemp = DataAccess.LoadDataTable(lsCurrent, GlobalVariables.NumberOfRetry, GlobalVariables.ServiceName, GlobalVariables.ServerUrls(0), lsErrMsg, GlobalVariables.DbMode)

                        If ldstTemp.Rows.Count > 0 Then

                            ' liRowCount was never moved on this path, so applicantuidno is read
                            ' from the first grvwcdd row; an unknown code exits before any row is
                            ' rewritten.
                            If loUsrSpecDetails.grvwcdd.GetRowCellValue(liRowCount, "applicantuidno").ToString = "033" Then
                                lsmth = ldstTemp.Rows(0).Item("lifstartdate")
                            ElseIf loUsrSpecDetails.grvwcdd.GetRowCellValue(liRowCount, "applicantuidno").ToString = "057" Then
                                lsmth = ldstTemp.Rows(0).Item("lifnextduedate")
                            Else
                                GlobalVariables.ShowMessageBox("Data Error, please contact Administrator", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                                ldstTemp.Dispose()
                                Exit Function
                            End If
                            ldstTemp.Dispose()

                        End If
                        ' Keeps the combo showing the category now written to the rows.
                        loUsrSpecDetails.ccboAccountCategory.Text = lsCurrentID


                        ' In Edit mode each row keeps its old category in prevsubnav, clears
                        ' LDFFIXMP, stamps today in AccountCutOffBySystem and records psFundId in
                        ' changedpmfundid. The copy to prevsubnav must run before cbosubnav is
                        ' overwritten, or the old value is lost; formtype is compared ignoring
                        ' case.
                        For lsRDoM = 0 To loUsrSpecDetails.grvwcdd.RowCount - 1
                            If formtype = "Edit" Then
                                loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "prevsubnav", loUsrSpecDetails.grvwcdd.GetRowCellValue(lsRDoM, "cbosubnav"))
                                loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "LDFFIXMP", "")
                                loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "AccountCutOffBySystem", Now.ToString("dd/MM/yyyy"))
                                loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "changedpmfundid", psFundId)
                            End If
                            ' The category is written to every row whether or not the form is in
                            ' Edit mode.
                            loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "cbosubnav", lsCurrentID)

                            ' Every row needs a cohostexpiration that CDate can parse; each row's
                            ' own date is shifted by the single shared lsmth.
                            lsOldDate = CDate(loUsrSpecDetails.grvwcdd.GetRowCellValue(lsRDoM, "cohostexpiration").ToString)
                            lsnewTradeDate = CDate(lsOldDate.AddMonths(lsmth).ToString)

                            loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "rateeffectivedate", lsnewTradeDate.ToString("dd/MM/yyyy"))
                        Next lsRDoM

                        ' The same rewrite runs on grvwcddother, so a confirmed change reaches
                        ' both grids whichever grid holds the investor.
                        For lsRDoM = 0 To loUsrSpecDetails.grvwcddother.RowCount - 1
                            If formtype = "Edit" Then
                                loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "prevsubnav", loUsrSpecDetails.grvwcddother.GetRowCellValue(lsRDoM, "cbosubnav"))
                                loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "LDFFIXMP", "")
                                loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "AccountCutOffBySystem", Now.ToString("dd/MM/yyyy"))
                                loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "changedpmfundid", psFundId)
                            End If
                            loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "cbosubnav", lsCurrentID)

                            lsOldDate = CDate(loUsrSpecDetails.grvwcddother.GetRowCellValue(lsRDoM, "cohostexpiration").ToString)
                            lsnewTradeDate = CDate(lsOldDate.AddMonths(lsmth).ToString)

                            loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "rateeffectivedate", lsnewTradeDate.ToString("dd/MM/yyyy"))

                        Next lsRDoM
                    End If

                End If

            End If

        Else
            ' Mirror of the grvwcdd branch acting on grvwcddother; here the lookups that set lsmth
            ' read applicantuidno from this grid.
            If psFundId.Trim <> "" Then


                ' Same scan as for grvwcdd: exact matches only set the flag, and rows with the
                ' same investor under another fund are relinked to psFundId.
                For lsRDoM = 0 To loUsrSpecDetails.grvwcddother.RowCount - 1
                    If loUsrSpecDetails.grvwcddother.GetRowCellValue(lsRDoM, "pmfundid").ToString = psFundId And loUsrSpecDetails.grvwcddother.GetRowCellValue(lsRDoM, "investorid") = psInvestorId Then
                        lbFoundCAC = True
                    ElseIf loUsrSpecDetails.grvwcddother.GetRowCellValue(lsRDoM, "pmfundid").ToString <> psFundId And loUsrSpecDetails.grvwcddother.GetRowCellValue(lsRDoM, "investorid") = psInvestorId Then
                        loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "pmfundid", psFundId)
                        lbFoundCAC = True
                    End If
                Next lsRDoM
                If lbFoundCAC = False Then

                    ' Appends a row the same way as for grvwcdd.
                    If loUsrSpecDetails.grvwcddother.RowCount = 0 Then
                        lsCurrentVAR = "grvwcddother"
                        Call SetUnboundGridLookupEdit(lsCurrentVAR)
                    Else
                        loUsrSpecDetails.grvwcddother.OptionsBehavior.Editable = True
                        loUsrSpecDetails.grvwcddother.AddNewRow()
                        loUsrSpecDetails.grvwcddother.UpdateCurrentRow()
                    End If


                    ' Records on the form that this call appended a row to grvwcddother.
                    mbCddOtherRowAdded = True

                    liRowCount = loUsrSpecDetails.grvwcddother.RowCount - 1

                    lsCurrentVAR = "cbopmfundid"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)


                    lsCurrentVAR = "grvwcddatidcode"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    lsCurrentVAR = "grvwcddarddtrayid"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)


                    lsCurrentVAR = "grvwcddauntdcode"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    lsCurrentVAR = "leldurclicurrency"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    lsCurrentVAR = "grvwcddioicode"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    lsCurrentVAR = "grvwcddcmpctype"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    lsCurrentVAR = "grvwcddauidno"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    lsCurrentVAR = "grvwcddfidnamefund"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    ' Only this branch also passes grvwcddtrdestatus to SetRepoGridLookupEdit.
                    lsCurrentVAR = "grvwcddtrdestatus"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)


                    lsCurrentVAR = "cbosubnav"
                    lsCurrentOC = ""
                    lsCurrentGV = ""
                    lsCurrentLC = ""
                    Call SetRepoGridLookupEdit(lsCurrentVAR, lsCurrentOC, lsCurrentGV, lsCurrentLC)

                    With loUsrSpecDetails.grvwcddother
                        .Columns("pmfundid").ColumnEdit = repotxtkrapan
                        .Columns("investorid").ColumnEdit = txtinvid
                        .Columns("applicantuidno").ColumnEdit = cboapplicantuid
                        .Columns("lddusadipbclientcategory").ColumnEdit = repoclientcategory
                        .Columns("cbosubnav").ColumnEdit = txtsbnav
                        .Columns("cbomodeofapplication").ColumnEdit = cbotypeofapplication
                        .Columns("apifundname").ColumnEdit = cbotypeofapplication
                        .Columns("prevsubnav").ColumnEdit = txtsbnav
                        .Columns("apiposttosrcg").ColumnEdit = cboyesno
                        .Columns("LDFFIXMP").ColumnEdit = repoLDFFIXMP
                        .Columns("tradestatus").ColumnEdit = RepositoryItemLookUpEdit19
                        .Columns("relationshipstartdate").ColumnEdit = repoCacDateEditEX
                        .Columns("relationshipstartdate").DisplayFormat.FormatString = "dd/MM/yyyy"
                        .Columns("amcirta").ColumnEdit = repoCacDateEditEX
                        .Columns("amcirta").DisplayFormat.FormatString = "dd/MM/yyyy"
                        .Columns("cohostexpiration").ColumnEdit = repoCacDateEditEX
                        .Columns("cohostexpiration").DisplayFormat.FormatString = "dd/MM/yyyy"
                        .Columns("rateeffectivedate").ColumnEdit = repoCacDateEditEX
                        .Columns("rateeffectivedate").DisplayFormat.FormatString = "dd/MM/yyyy"
                        .Columns("nextdueOn").ColumnEdit = repoCacDateEditEX
                        .Columns("nextdueOn").DisplayFormat.FormatString = "dd/MM/yyyy"
                        .Columns("AccountCutOffBySystem").ColumnEdit = repoCacDateEditEX
                        .Columns("AccountCutOffBySystem").DisplayFormat.FormatString = "dd/MM/yyyy"
                        ' AutoChange uses cboYesNoACOther here, not the editor bound in grvwcdd.
                        .Columns("AutoChange").ColumnEdit = cboYesNoACOther
                        .Columns("tacneft").OptionsColumn.AllowEdit = False
                        .Columns("cbodistributorcode").OptionsColumn.AllowEdit = False
                        .Columns("apifundname").Visible = False
                    End With

                    ' Fills the new row exactly as in the grvwcdd branch, including the untrimmed
                    ' client code and the today-dated cells.
                    loUsrSpecDetails.grvwcddother.SetRowCellValue(liRowCount, "pmfundid", psFundId)
                    loUsrSpecDetails.grvwcddother.SetRowCellValue(liRowCount, "investorid", psInvestorId)
                    loUsrSpecDetails.grvwcddother.SetRowCellValue(liRowCount, "pmclientid", ctxtClientCode.Text)
                    loUsrSpecDetails.grvwcddother.SetRowCellValue(liRowCount, "ldaccountid", psAccountId)
                    loUsrSpecDetails.grvwcddother.SetRowCellValue(liRowCount, "relationshipstartdate", Now.ToString("dd/MM/yyyy"))
                    loUsrSpecDetails.grvwcddother.SetRowCellValue(liRowCount, "cohostexpiration", Now.ToString("dd/MM/yyyy"))
                    loUsrSpecDetails.grvwcddother.SetRowCellValue(liRowCount, "amcirta", bsiSysDate.Caption)
                    loUsrSpecDetails.grvwcddother.SetRowCellValue(liRowCount, "applicantuidno", loUsrKRADetails.ctxtfhkraentity.Text.Trim)
                    loUsrSpecDetails.grvwcddother.SetRowCellValue(liRowCount, "tradestatus", loUsrLDDetails.leldatuthoclientstatus.EditValue.ToString.Trim)
                    loUsrSpecDetails.grvwcddother.SetRowCellValue(liRowCount, "lddusadipbclientcategory", loUsrLDDetails.lelduccclientcategory.EditValue.ToString.Trim)
                    loUsrSpecDetails.grvwcddother.SetRowCellValue(liRowCount, "ddfldfbranch", loUsrLDDetails.ctxtldbranchcode.Text)

                    loUsrSpecDetails.grvwcddother.SetRowCellValue(liRowCount, "cbosubnav", lsCurrentID)

                    ' Plan lookup and month shift for the new row, following the grvwcdd branch.
                    If loUsrSpecDetails.grvwcddother.GetRowCellValue(liRowCount, "cohostexpiration") <> "" Then
                        lsCurrent = String.Empty

                        lsCurrent = "select liffundid,lifinvestorid,lifstartdate,lifnextduedate,paymentmode "
                        lsCurrent += "from livedata.clientsipparam "
                        lsCurrent += "where lifcurrencyid = '" + Replace(loUsrSpecDetails.grvwcddother.GetRowCellValue(liRowCount, "cbosubnav").ToString, "'", "''") + "';"

                        If GlobalVariables.DbMode = 1 Then
                            GlobalVariables.RandomToken = Rnd()
                            lsCurrent += " AND '" + GlobalVariables.RandomToken
                            Logger.WriteLog(LogCategory.Debug, "O/S SQL " + lsCurrent)

                            lsCurrent = CommonCryptoEngine.EncryptSql(lsCurrent, "<SQL_ENCRYPTION_KEY_2>")
                        End If

                        ldstTemp = DataAccess.LoadDataTable(lsCurrent, GlobalVariables.NumberOfRetry, GlobalVariables.ServiceName, GlobalVariables.ServerUrls(0), lsErrMsg, GlobalVariables.DbMode)

                        If ldstTemp.Rows.Count > 0 Then

                            ' Same 033/057 choice as before; any other code exits without
                            ' refreshing the grids.
                            If loUsrSpecDetails.grvwcddother.GetRowCellValue(liRowCount, "applicantuidno").ToString = "033" Then
                                lsmth = ldstTemp.Rows(0).Item("lifstartdate")
                            ElseIf loUsrSpecDetails.grvwcddother.GetRowCellValue(liRowCount, "applicantuidno").ToString = "057" Then
                                lsmth = ldstTemp.Rows(0).Item("lifnextduedate")
                            Else
                                GlobalVariables.ShowMessageBox("Data Error, please contact Administrator", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                                ldstTemp.Dispose()
                                Exit Function
                            End If

                            lsOldDate = CDate(loUsrSpecDetails.grvwcddother.GetRowCellValue(liRowCount, "cohostexpiration").ToString)
                            lsnewTradeDate = CDate(lsOldDate.AddMonths(lsmth).ToString)


                            loUsrSpecDetails.grvwcddother.SetRowCellValue(liRowCount, "rateeffectivedate", lsnewTradeDate.ToString("dd/MM/yyyy"))

                            ' Unlike the grvwcdd branch, a confirmed change is applied even when
                            ' the row was just appended, but only if the first plan lookup
                            ' returned a row.
                            If lsask = True Then
                                lsmth = 0
                                lsCurrent = String.Empty

                                lsCurrent = "select liffundid,lifinvestorid,lifstartdate,lifnextduedate,paymentmode "
                                lsCurrent += "from livedata.clientsipparam "
                                ' The confirmed category equals the new row's cbosubnav, and lsmth
                                ' was reset first, so an empty result leaves each
                                ' rateeffectivedate equal to its cohostexpiration.
                                lsCurrent += "where lifcurrencyid = '" + Replace(lsCurrentID, "'", "''") + "';"

                                If GlobalVariables.DbMode = 1 Then
                                    GlobalVariables.RandomToken = Rnd()
                                    lsCurrent += " AND '" + GlobalVariables.RandomToken
                                    Logger.WriteLog(LogCategory.Debug, "O/S SQL " + lsCurrent)

                                    lsCurrent = CommonCryptoEngine.EncryptSql(lsCurrent, "<SQL_ENCRYPTION_KEY_2>")
                                End If

                                ldstTemp = DataAccess.LoadDataTable(lsCurrent, GlobalVariables.NumberOfRetry, GlobalVariables.ServiceName, GlobalVariables.ServerUrls(0), lsErrMsg, GlobalVariables.DbMode)

                                If ldstTemp.Rows.Count > 0 Then

                                    ' Here applicantuidno comes from the appended grvwcddother
                                    ' row, since liRowCount points at it.
                                    If loUsrSpecDetails.grvwcddother.GetRowCellValue(liRowCount, "applicantuidno").ToString = "033" Then
                                        lsmth = ldstTemp.Rows(0).Item("lifstartdate")
                                    ElseIf loUsrSpecDetails.grvwcddother.GetRowCellValue(liRowCount, "applicantuidno").ToString = "057" Then
                                        lsmth = ldstTemp.Rows(0).Item("lifnextduedate")
                                    Else
                                        GlobalVariables.ShowMessageBox("Data Error, please contact Administrator", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                                        ldstTemp.Dispose()
                                        Exit Function
                                    End If
                                End If

                                ' Keeps the combo in step with the category written to the rows.
                                loUsrSpecDetails.ccboAccountCategory.Text = lsCurrentID


                                ' Same per-row rewrite of grvwcdd as on the reuse path; in Edit
                                ' mode the old category is saved before it is replaced.
                                For lsRDoM = 0 To loUsrSpecDetails.grvwcdd.RowCount - 1
                                    If formtype = "Edit" Then
                                        loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "prevsubnav", loUsrSpecDetails.grvwcdd.GetRowCellValue(lsRDoM, "cbosubnav"))
                                        loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "LDFFIXMP", "")
                                        loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "AccountCutOffBySystem", Now.ToString("dd/MM/yyyy"))
                                        loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "changedpmfundid", psFundId)
                                    End If


                                    loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "cbosubnav", lsCurrentID)

                                    lsOldDate = CDate(loUsrSpecDetails.grvwcdd.GetRowCellValue(lsRDoM, "cohostexpiration").ToString)
                                    lsnewTradeDate = CDate(lsOldDate.AddMonths(lsmth).ToString)

                                    loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "rateeffectivedate", lsnewTradeDate.ToString("dd/MM/yyyy"))


                                Next lsRDoM

                                ' Then grvwcddother, including the row appended above, whose
                                ' rateeffectivedate is recomputed with the new lsmth.
                                For lsRDoM = 0 To loUsrSpecDetails.grvwcddother.RowCount - 1
                                    If formtype = "Edit" Then
                                        loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "prevsubnav", loUsrSpecDetails.grvwcddother.GetRowCellValue(lsRDoM, "cbosubnav"))
                                        loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "LDFFIXMP", "")
                                        loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "AccountCutOffBySystem", Now.ToString("dd/MM/yyyy"))
                                        loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "changedpmfundid", psFundId)
                                    End If

                                    loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "cbosubnav", lsCurrentID)

                                    lsOldDate = CDate(loUsrSpecDetails.grvwcddother.GetRowCellValue(lsRDoM, "cohostexpiration").ToString)
                                    lsnewTradeDate = CDate(lsOldDate.AddMonths(lsmth).ToString)

                                    loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "rateeffectivedate", lsnewTradeDate.ToString("dd/MM/yyyy"))

                                Next lsRDoM
                            End If

                            ' Disposes the table from the most recent lookup.
                            ldstTemp.Dispose()
                        End If

                    End If


                Else
                    ' The investor already had a row in grvwcddother and the user confirmed, so
                    ' both grids are rewritten. lsmth starts at 0 so an empty lookup keeps each
                    ' rateeffectivedate equal to cohostexpiration.
                    If lsask = True Then
                        lsmth = 0

                        lsCurrent = String.Empty


                        lsCurrent = "select liffundid,lifinvestorid,lifstartdate,lifnextduedate,paymentmode "
                        lsCurrent += "from livedata.clientsipparam "
                        ' Filters on the confirmed category.
                        lsCurrent += "where lifcurrencyid = '" + Replace(lsCurrentID, "'", "''") + "'"

                        If GlobalVariables.DbMode = 1 Then
                            GlobalVariables.RandomToken = Rnd()
                            lsCurrent += " AND '" + GlobalVariables.RandomToken
                            Logger.WriteLog(LogCategory.Debug, "O/S SQL " + lsCurrent)

                            lsCurrent = CommonCryptoEngine.EncryptSql(lsCurrent, "<SQL_ENCRYPTION_KEY_2>")

                        End If

                        ldstTemp = DataAccess.LoadDataTable(lsCurrent, GlobalVariables.NumberOfRetry, GlobalVariables.ServiceName, GlobalVariables.ServerUrls(0), lsErrMsg, GlobalVariables.DbMode)

                        If ldstTemp.Rows.Count > 0 Then

                            ' liRowCount is still 0 on this path, so the code is read from the
                            ' first grvwcddother row; an unknown code exits before any row
                            ' changes.
                            If loUsrSpecDetails.grvwcddother.GetRowCellValue(liRowCount, "applicantuidno").ToString = "033" Then
                                lsmth = ldstTemp.Rows(0).Item("lifstartdate")
                            ElseIf loUsrSpecDetails.grvwcddother.GetRowCellValue(liRowCount, "applicantuidno").ToString = "057" Then
                                lsmth = ldstTemp.Rows(0).Item("lifnextduedate")
                            Else
                                GlobalVariables.ShowMessageBox("Data Error, please contact Administrator", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                                ldstTemp.Dispose()
                                Exit Function
                            End If
                            ldstTemp.Dispose()

                        End If

                        ' Keeps the combo in step with the category written to the rows.
                        loUsrSpecDetails.ccboAccountCategory.Text = lsCurrentID


                        ' Edit-mode bookkeeping, category stamp and month shift for every grvwcdd
                        ' row, with prevsubnav saved before cbosubnav changes.
                        For lsRDoM = 0 To loUsrSpecDetails.grvwcdd.RowCount - 1
                            If formtype = "Edit" Then
                                loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "prevsubnav", loUsrSpecDetails.grvwcdd.GetRowCellValue(lsRDoM, "cbosubnav"))
                                loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "LDFFIXMP", "")
                                loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "AccountCutOffBySystem", Now.ToString("dd/MM/yyyy"))
                                loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "changedpmfundid", psFundId)

                            End If

                            loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "cbosubnav", lsCurrentID)

                            lsOldDate = CDate(loUsrSpecDetails.grvwcdd.GetRowCellValue(lsRDoM, "cohostexpiration").ToString)
                            lsnewTradeDate = CDate(lsOldDate.AddMonths(lsmth).ToString)

                            loUsrSpecDetails.grvwcdd.SetRowCellValue(lsRDoM, "rateeffectivedate", lsnewTradeDate.ToString("dd/MM/yyyy"))

                        Next lsRDoM
                        ' The same steps for every grvwcddother row.
                        For lsRDoM = 0 To loUsrSpecDetails.grvwcddother.RowCount - 1
                            If formtype = "Edit" Then
                                loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "prevsubnav", loUsrSpecDetails.grvwcddother.GetRowCellValue(lsRDoM, "cbosubnav"))
                                loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "LDFFIXMP", "")
                                loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "AccountCutOffBySystem", Now.ToString("dd/MM/yyyy"))
                                loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "changedpmfundid", psFundId)
                            End If
                            loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "cbosubnav", lsCurrentID)

                            lsOldDate = CDate(loUsrSpecDetails.grvwcddother.GetRowCellValue(lsRDoM, "cohostexpiration").ToString)
                            lsnewTradeDate = CDate(lsOldDate.AddMonths(lsmth).ToString)

                            loUsrSpecDetails.grvwcddother.SetRowCellValue(lsRDoM, "rateeffectivedate", lsnewTradeDate.ToString("dd/MM/yyyy"))

                        Next lsRDoM
                    End If

                End If

            End If

        End If
        ' Refreshes both grids so the cell changes show; the early exits on an unknown
        ' applicantuidno never reach these calls.
        loUsrSpecDetails.grvwcdd.RefreshData()

        loUsrSpecDetails.grvwcddother.RefreshData()

    End Function

End Class
