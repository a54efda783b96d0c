' Resets and pre-fills the detail controls embedded in the client master form. ClearGrids detaches
' the data source from the grids on the LD, KRA, CDSL, NSDL and multi-firm user controls and
' blanks thirty LD label identifier boxes. The general-info dummy grid stays bound while
' gstrclientmodifycopy holds text. focusfromaccno reads the menu code in garrMenuDetails(16) and
' the module name to choose which special-detail defaults to apply. In the JV module it runs two
' LDFIRMMASTER queries through executeQueryDataTable to fill the JV series list and the
' firm/exchange grid, and Option Compare Text makes every string test here case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports System.Data.Common
Imports Oracle.ManagedDataAccess.Client
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Read by ClearGrids. Nothing and the empty string compare equal in VB, so either lets
    ''' grConDummy be cleared; any other text keeps its binding.
    ''' </summary>
    Friend gstrclientmodifycopy As String
    ''' <summary>
    ''' Declared as Object and assigned by focusfromaccno as the editor of column 0 of the JV
    ''' firm/exchange grid, so whatever it holds at that moment becomes that column's editor.
    ''' </summary>
    Friend RepositoryItemLookUpEdit1 As Object

#Region "Common; error"


    ''' <summary>
    ''' Sets DataSource to Nothing grid by grid, then clears the label identifier text boxes. Grids
    ''' on other user controls and other editors are not touched, so callers that need a full reset
    ''' must clear those separately.
    ''' </summary>
    Public Sub ClearGrids()
        Try
            loUsrKRADetails.grConkradirector.DataSource = Nothing
            ' The same guard appears again further down. With gstrclientmodifycopy empty or
            ' Nothing, grConDummy is unbound; otherwise it is left as is on both checks.
            If gstrclientmodifycopy = "" Then
                loUsrGenInfo.grConDummy.DataSource = Nothing
            End If
            loUsrLDDetails.grConDpDetails.DataSource = Nothing
            loUsrLDDetails.grConldbankdetails.DataSource = Nothing
            loUsrLDDetails.grconldjobbingbrokerage.DataSource = Nothing
            loUsrLDDetails.grconlddeliverybrokerage.DataSource = Nothing
            loUsrLDDetails.grconldcarryforwardbrokerage.DataSource = Nothing
            loUsrLDDetails.grConldbankdetails.DataSource = Nothing
            If gstrclientmodifycopy = "" Then
                loUsrGenInfo.grConDummy.DataSource = Nothing
            End If
            loUsrLDDetails.grConldnristatus.DataSource = Nothing
            loUsrCDSLDetails.grConcdslmultiplereffornri.DataSource = Nothing
            loUsrCDSLDetails.grConcdsldividendbankdetails.DataSource = Nothing
            loUsrLDDetails.grconldturnoverbrokerage.DataSource = Nothing
            loUsrLDDetails.grconexchangerelatedsettings.DataSource = Nothing
            loUsrLDDetails.grconldextrabrokerage.DataSource = Nothing
            loUsrLDDetails.grconldproductinformation.DataSource = Nothing
            loUsrLDDetails.grconldsegmentinformation.DataSource = Nothing
            loUsrLDDetails.grConldincome.DataSource = Nothing
            loUsrLDDetails.grconldreportdetails.DataSource = Nothing
            loUsrLDDetails.grconldsubbrk1and2.DataSource = Nothing
            loUsrLDDetails.grConldsubbrk3and4.DataSource = Nothing
            loUsrLDDetails.grconldreference.DataSource = Nothing
            loUsrLDDetails.grconldcommoditydet.DataSource = Nothing
            loUsrLDDetails.grConFirmname.DataSource = Nothing
            loUsrCDSLDetails.grConcdslfeesdetails.DataSource = Nothing
            loUsrCDSLDetails.grconUCCDetails.DataSource = Nothing
            loUsrCDSLDetails.grconcdslsmsoptions.DataSource = Nothing
            loUsrCDSLDetails.grConcdslboasnames.DataSource = Nothing
            loUsrCDSLDetails.grConcdslmasterpoa.DataSource = Nothing
            loUsrCDSLDetails.grConcdslholder.DataSource = Nothing
            loUsrCDSLDetails.grconcdslholderdt.DataSource = Nothing
            loUsrCDSLDetails.grconcdslnominee.DataSource = Nothing
            loUsrCDSLDetails.grconcdslnmguardian.DataSource = Nothing
            loUsrCDSLDetails.grConCDSLHUFCoparceners.DataSource = Nothing
            loUsrNSDLDetails.grconnsdlfeesdetails.DataSource = Nothing
            loUsrNSDLDetails.grconnsdlcoparcener.DataSource = Nothing
            loUsrNSDLDetails.grConnsdlpoadet.DataSource = Nothing
            loUsrNSDLDetails.grconnsdlsmsdetails.DataSource = Nothing
            loUsrNSDLDetails.grconnsdlholderdt.DataSource = Nothing
            loUsrNSDLDetails.grconnsdlclnomineedt.DataSource = Nothing
            loUsrNSDLDetails.grconnsdlnmguardian.DataSource = Nothing
            loUsrMultiFirm.grConMFBankDetails.DataSource = Nothing
            loUsrMultiFirm.grConMFCarry.DataSource = Nothing
            loUsrMultiFirm.grConMFDelivery.DataSource = Nothing
            loUsrMultiFirm.grConMFDpDetails.DataSource = Nothing
            loUsrMultiFirm.grconmfSubbrk1and2.DataSource = Nothing
            loUsrMultiFirm.grconMFSubbrk3and4.DataSource = Nothing
            loUsrMultiFirm.grConMFExchRelatedsett.DataSource = Nothing
            loUsrMultiFirm.grConMFExtra.DataSource = Nothing
            loUsrMultiFirm.grConMFProduct.DataSource = Nothing
            loUsrMultiFirm.grConMFJobbing.DataSource = Nothing
            loUsrMultiFirm.grConMFSegment.DataSource = Nothing
            loUsrMultiFirm.grConMFTurn.DataSource = Nothing
            loUsrMultiFirm.grConMFExchbase.DataSource = Nothing
            loUsrMultiFirm.grconmfotherdet.DataSource = Nothing
            loUsrMultiFirm.grconMFUserDefine.DataSource = Nothing
            loUsrMultiFirm.grConMultifirmDetails.DataSource = Nothing
            ' Clears the thirty LD label identifier boxes, numbered 1 through 30, so a later load
            ' starts without text left from the previous client.
            loUsrLDDetails.ctxtldlabelidentifier1.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier2.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier3.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier4.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier5.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier6.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier7.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier8.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier9.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier10.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier11.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier12.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier13.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier14.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier15.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier16.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier17.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier18.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier19.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier20.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier21.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier22.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier23.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier24.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier25.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier26.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier27.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier28.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier29.Text = ""
            loUsrLDDetails.ctxtldlabelidentifier30.Text = ""

        Catch ex As Exception
            ' Because the handler swallows the exception, a failure part way through leaves every
            ' grid and box after the failing line still holding its old data.
            Call gsubErrorHandler(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Applies defaults to the special-details and JV user controls. The menu code in
    ''' garrMenuDetails(16) picks the special-details branch: "16" gets the full set, "85" gets one
    ''' isVisibleTrue call, and any other code gets nothing. The JV setup runs independently
    ''' whenever gstrModuleName matches the JV client master module.
    ''' </summary>
    Private Sub focusfromaccno()
        Dim dtaccno As DataTable
        Dim lstrwhere As String = ""
        Dim strSql As String = ""
        Try
            ' Option Compare Text makes this test case-insensitive; for purely numeric strings
            ' like "16" that changes nothing.
            If garrMenuDetails(16) = "16" Then
                ' Each combo and lookup gets both Text and EditValue set to the same literal, so
                ' the shown text and the bound value agree from the start.
                loUsrSpecDetails.ccboAccountCategory.Text = "LDATTRIBUTE5"
                loUsrSpecDetails.ccboAccountCategory.EditValue = "LDATTRIBUTE5"
                loUsrSpecDetails.ccboProfile.Text = "LDATTRIBUTE5"
                loUsrSpecDetails.ccboProfile.EditValue = "LDATTRIBUTE5"
                loUsrSpecDetails.lestatelookup.Text = "STATENAME"
                loUsrSpecDetails.lestatelookup.EditValue = "STATENAME"
                loUsrSpecDetails.ccboStatus.Text = "ACTIVE"
                loUsrSpecDetails.ccboStatus.EditValue = "ACTIVE"
                loUsrSpecDetails.ccboLineofBusiness.Text = "LINEOFBUSINESS"
                loUsrSpecDetails.ccboLineofBusiness.EditValue = "LINEOFBUSINESS"
                loUsrSpecDetails.ccboBillCategory.Text = "BILLCATEGORY"
                loUsrSpecDetails.ccboBillCategory.EditValue = "BILLCATEGORY"
                loUsrSpecDetails.leOccupation.EditValue = "OCCUPATION"
                loUsrSpecDetails.leOccupation.Text = "OCCUPATION"
                loUsrSpecDetails.ccBoScheme.Text = "AMCSCHEMECODE"
                loUsrSpecDetails.ccBoScheme.EditValue = "AMCSCHEMECODE"
                loUsrSpecDetails.ccboSchemeType.Text = "SCHEMETYPE"
                loUsrSpecDetails.ccboSchemeType.EditValue = "SCHEMETYPE"
                loUsrSpecDetails.ccboCDSILBilling.Text = "CDSLBILLCATEGORY"
                loUsrSpecDetails.ccboCDSILBilling.EditValue = "CDSLBILLCATEGORY"
                loUsrSpecDetails.ccboutiactype.Text = "UTIACTYPE"
                loUsrSpecDetails.ccboutiactype.EditValue = "UTIACTYPE"
                loUsrSpecDetails.ccbouticlienttype.Text = "ACTIVE"
                loUsrSpecDetails.ccbouticlienttype.EditValue = "ACTIVE"

                loUsrSpecDetails.ctxtRemarks.Text = ""
                loUsrSpecDetails.grvwUTIBankdetails.OptionsBehavior.Editable = True
                isVisibleTrue("LDATTRIBUTE3")
                isVisibleTrue("LDATTRIBUTE4")
                ' Labels the LDATTRIBUTE1 cell of row handles 0, 1 and 2 as PRIMARY, SECONDARY and
                ' THIRD, fixing the order of the three UTI bank rows.
                loUsrSpecDetails.grvwUTIBankdetails.SetRowCellValue(0, "LDATTRIBUTE1", "PRIMARY")
                loUsrSpecDetails.grvwUTIBankdetails.SetRowCellValue(1, "LDATTRIBUTE1", "SECONDARY")
                loUsrSpecDetails.grvwUTIBankdetails.SetRowCellValue(2, "LDATTRIBUTE1", "THIRD")

                ' Status date and the name fields stay disabled, while ctxtSCBName is the only
                ' name box left editable, and the transaction-number grid is hidden.
                loUsrSpecDetails.ddputistatusdate.Enabled = False
                loUsrSpecDetails.grConTranNo.Visible = False
                loUsrSpecDetails.ctxtAgentName.Enabled = False
                loUsrSpecDetails.ctxtProductname.Enabled = False
                loUsrSpecDetails.ctxtEmployeeName.Enabled = False
                loUsrSpecDetails.ctxtSCBName.Enabled = True
                loUsrSpecDetails.ctxtBankCityName.Enabled = False
                loUsrSpecDetails.ctxtSubProductName.Enabled = False

                isVisibleTrue("LDATTRIBUTE14")
                isVisibleTrue("LDATTRIBUTE15")
                isVisibleTrue("LDATTRIBUTE16")

                loUsrSpecDetails.grVwUTISAdetails.OptionsBehavior.Editable = True

            ElseIf garrMenuDetails(16) = "85" Then
                ' Menu code "85" only runs this one isVisibleTrue call and none of the UTI
                ' defaults above.
                isVisibleTrue("LDATTRIBUTE8")
            End If

            ' Evaluated after the menu-code branch, so both kinds of defaults can apply in the
            ' same call.
            If (gstrModuleName = "VELNEDEX_CLIENTMASTER_JV_NEW") Then

                loUsrJVDetails.chkclearjvdetails.Enabled = True
                loUsrJVDetails.chkclearjvdetails.CheckState = CheckState.Unchecked
                loUsrJVDetails.grVwVelnedexBankDetails.OptionsBehavior.Editable = True
                isVisibleTrue("LDATTRIBUTE3")

                ' The same PRIMARY/SECONDARY/THIRD labelling as the UTI bank grid, applied to the
                ' first three rows of the JV bank grid.
                loUsrJVDetails.grVwVelnedexBankDetails.SetRowCellValue(0, "LDATTRIBUTE1", "PRIMARY")
                loUsrJVDetails.grVwVelnedexBankDetails.SetRowCellValue(1, "LDATTRIBUTE1", "SECONDARY")
                loUsrJVDetails.grVwVelnedexBankDetails.SetRowCellValue(2, "LDATTRIBUTE1", "THIRD")

                ''''''populate cboVelnedexJVSeries

                dtaccno = Nothing
                ' The list is emptied before the query and again after it, so a failed query
                ' cannot leave stale series entries from an earlier call.
                loUsrJVDetails.cboVelnedexJVSeries.Properties.Items.Clear()
                strSql = String.Empty
                strSql = strSql & "SELECT FL.JVSERIES "
                strSql = strSql & " FROM LDFIRMMASTER FL"
                strSql = strSql & " WHERE FL.DFRMBUSINESSUNIT IS NOT NULL"
                ' When the encrypt flag parses to 1, a Rnd() value is appended and also stored in
                ' the shared gstrclientcode, overwriting whatever it held. The query is then
                ' logged and passed through CommonCryptoEngine.EncryptSql. CDbl throws if
                ' gstrEncryptFlag is not numeric, which lands in the Catch below.
                If CDbl(gstrEncryptFlag) = 1 Then
                    gstrclientcode = CStr(Rnd())
                    strSql = strSql + " AND " & gstrclientcode
                    Logger.WriteLog(LogCategory.DebugInfo, "Query:" + strSql)
                    strSql = CommonCryptoEngine.EncryptSql(strSql, "SQL_ENCRYPTION_KEY")
                End If
                dtaccno = executeQueryDataTable(strSql, gstrOraconn, gGetSelectQuery, gstrDbParams(0), lstrwhere, gstrEncryptFlag)
                loUsrJVDetails.cboVelnedexJVSeries.Properties.Items.Clear()
                ' With zero rows the combo stays empty and has no selected item.
                If dtaccno.Rows.Count > 0 Then
                    For intcount As Long = 0 To dtaccno.Rows.Count - 1
                        loUsrJVDetails.cboVelnedexJVSeries.Properties.Items.Add(dtaccno.Rows(CInt(intcount))("JVSERIES"))
                    Next
                    ' Selects the first JVSERIES returned, in whatever order the query produced,
                    ' since no ORDER BY is given.
                    loUsrJVDetails.cboVelnedexJVSeries.SelectedIndex = 0
                    dtaccno.Dispose()
                End If

                strSql = ""
                ' DISTINCT collapses duplicate name/code pairs, so each matching firm appears once
                ' in the firm/exchange grid.
                strSql = strSql & "SELECT DISTINCT FL.LDFIRMNAME,FL.LDFIRMCODE FROM LDFIRMMASTER FL "
                strSql = strSql & " WHERE FL.DFRMBUSINESSUNIT IS NOT NULL"
                ' Quotes are doubled to keep the firm name inside the SQL literal; for example, a
                ' name of " A'B " is trimmed and becomes 'A''B'. Only firms that are ACTIVE and
                ' have no CLOSINGDATE1 match.
                strSql = strSql & " AND FL.CLOSINGDATE1 IS NULL AND FL.LDFIRMSTATUS='ACTIVE' and  FL.LDFIRMNAME='" & Convert.ToString(loUsrLDDetails.leldfirmname.EditValue).Trim().Replace("'", "''") & "'"

                If CDbl(gstrEncryptFlag) = 1 Then
                    gstrclientcode = CStr(Rnd())
                    strSql = strSql + " AND " & gstrclientcode
                    Logger.WriteLog(LogCategory.DebugInfo, "Query:" + strSql)
                    strSql = CommonCryptoEngine.EncryptSql(strSql, "SQL_ENCRYPTION_KEY")
                End If
                ' The same encrypt-and-log handling as the series query applies, and
                ' gstrclientcode is overwritten again with a new Rnd() value.
                dtaccno = executeQueryDataTable(strSql, gstrOraconn, gGetSelectQuery, gstrDbParams(0), lstrwhere, gstrEncryptFlag)
                ''''To fill the masterfirms in the grid through multifirmentry
                If dtaccno IsNot Nothing Then
                    ' The grid is rebound only when rows come back. With no match, grConJVfirmexch
                    ' keeps whatever data source it already had.
                    If dtaccno.Rows.Count > 0 Then
                        loUsrJVDetails.grConJVfirmexch.DataSource = dtaccno.DefaultView
                        ' Replaces the editor of the first grid column, LDFIRMNAME by the SELECT
                        ' order, with RepositoryItemLookUpEdit1 each time the grid is rebound.
                        CType(loUsrJVDetails.grVwJVfirmexch, ColumnView).Columns(0).ColumnEdit = RepositoryItemLookUpEdit1
                    End If
                    dtaccno.Dispose()
                End If
                dtaccno = Nothing
            End If

        Catch ex As Exception
            ' Any failure, including a non-numeric encrypt flag or a query error, stops the
            ' remaining JV setup and is reported through gsubErrorHandler instead of propagating
            ' to the caller.
            Call gsubErrorHandler(ex, Nothing)
        End Try
    End Sub

#End Region

End Class
