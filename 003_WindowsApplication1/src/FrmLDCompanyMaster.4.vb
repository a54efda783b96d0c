' Fills two lookup editors and the consolidated segment grid from queries built by
' oCommon.getCompanyMaster and run through GetDBTable, resets the form's inputs, and toggles the
' second box of a right or bonus ratio. ValidateCompany reads every company field into a list of
' statement fragments for tblCompanyMaster and hands the list to ExecuteNonQuery, then reports any
' error count. Option Compare Text makes the string comparisons with = and <> case-insensitive,
' including the error-count check.
Option Compare Text
Imports Ent = CCMService.Entity
Imports CCMService.Common
Imports System.Data.SqlClient
Imports TORVEDOR
Imports DevExpress.XtraSpreadsheet.Formats.OpenXml
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports Ent1 = CCMService.Entity
Partial Public Class FrmLDCompanyMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

#Region "Events"
    Private Sub FillAnalyst()
        ' Selector 3 with two empty strings builds the query that feeds leScripSector.
        Dim msSqlString As String = oCommon.getCompanyMaster(nDBType, 3, "", "", nDBServerId)
        ' Setting DataSource to Nothing first makes the editor drop the old table before the new
        ' one is bound.
        leScripSector.Properties.DataSource = Nothing
        leScripSector.Properties.DataSource = GetDBTable(msSqlString, nDBServerId)
    End Sub
    Private Sub FillScripSector(Optional ByVal Search As String = Nothing)
        ' The current leAnalyst selection is cleared because its list is about to be replaced.
        leAnalyst.EditValue = Nothing
        Dim AnalystStr As String = String.Empty

        ' A given Search is escaped and wrapped in quotes on both sides, so O'Neil becomes
        ' 'O''Neil'.
        If Not IsNothing(Search) Then
            AnalystStr = "'" & SqlText(Search) & "'"
        Else
            ' Without Search, the text from fetchwhr gets only a leading quote, and only when it
            ' is not blank.
            AnalystStr = fetchwhr()
            If Not AnalystStr.Trim.Equals(String.Empty) Then
                AnalystStr = "'" & AnalystStr
            End If
        End If
        ' Selector 4 takes the quoted filter as its fourth argument and feeds leAnalyst.
        Dim massql As String = oCommon.getCompanyMaster(nDBType, 4, String.Empty, AnalystStr, nDBServerId)
        leAnalyst.Properties.DataSource = Nothing
        leAnalyst.Properties.DataSource = GetDBTable(massql, nDBServerId)
    End Sub
    Private Sub fetchConSegmentDetails(Optional ByVal companyid As String = Nothing, Optional ByVal ISIN As String = Nothing)
        Dim AnalystStr As String = String.Empty
        ' The grid is cleared first, so an early exit below leaves it empty.
        grConSegmentDetail.DataSource = Nothing

        If mCucat = ChecklistClsType.EquityCorporateAction Then
            ' ISIN must not be Nothing in this branch, because Trim is called on it; a blank ISIN
            ' ends the load with no query.
            If ISIN.Trim.Equals(String.Empty) Then Exit Sub

            ' An ISIN with no quote gets a trailing one, so INE001A becomes INE001A'; an ISIN that
            ' already holds any quote is passed unchanged.
            If Not ISIN.Contains("'") Then ISIN &= "'"

            AnalystStr = oCommon.getCompanyMaster(nDBType, 5, companyid, ISIN, nDBServerId)
        Else
            ' All other categories use selector 6 and pass ISIN as given.
            AnalystStr = oCommon.getCompanyMaster(nDBType, 6, companyid, ISIN, nDBServerId)
        End If
        grConSegmentDetail.DataSource = GetDBTable(AnalystStr, nDBServerId).AsDataView
    End Sub
    Private Sub focusgrid()
        ' The grid gets focus first, so that ShowEditor opens the ISINCode cell of the first row
        ' for typing.
        grVwSegmentDetail.Focus()
        grVwSegmentDetail.FocusedRowHandle = 0
        grVwSegmentDetail.FocusedColumn = grVwSegmentDetail.Columns("ISINCode")
        grVwSegmentDetail.ShowEditor()
    End Sub
    Private Sub ClearAllControls()
        ' Turning off grid editing locks the segment rows, while the two combos fall back to "N"
        ' rather than to no value.
        grVwSegmentDetail.OptionsBehavior.Editable = False
        dteBookClosure.EditValue = Nothing
        dteCutOffDate.EditValue = Nothing
        dteRecordDate.EditValue = Nothing
        leScripSector.EditValue = Nothing
        leAnalyst.EditValue = Nothing
        chkExcludeSTT.Checked = False
        chkIsEquityOriented.Checked = False
        chkIsNiftyEligibleScrip.Checked = False
        cboCompulsaryDemat.EditValue = "N"
        cboNBFCEligible.EditValue = "N"
    End Sub
    Private Sub setRightBonusRatio(ByVal sender As Object)
        ' Only the EquityCorporateAction and Com_BonusRights categories use the ratio boxes; for
        ' any other category the call does nothing.
        If Not mCucat.Equals(ChecklistClsType.EquityCorporateAction) AndAlso Not mCucat.Equals(ChecklistClsType.Com_BonusRights) Then Exit Sub

        Dim objRatioTxtBoxForSetEnabled As TextEdit

        ' The sender ntxtRightRatio1 selects ntxtRightRatio2, and any other sender selects
        ' ntxtBonusRatio2.
        objRatioTxtBoxForSetEnabled = CType(IIf(sender.Equals(ntxtRightRatio1), ntxtRightRatio2, ntxtBonusRatio2), TextEdit)

        ' The sender must be a TextEdit. A blank first box empties and disables its partner so a
        ' lone second ratio cannot stay.
        If (TryCast(sender, TextEdit)).Text.Trim.Equals(String.Empty) Then
            objRatioTxtBoxForSetEnabled.Text = String.Empty
            objRatioTxtBoxForSetEnabled.Enabled = False
        Else
            objRatioTxtBoxForSetEnabled.Enabled = True
        End If

    End Sub
    Private Function getDXDate(ByVal ctxtdate As DevExpress.XtraEditors.DateEdit) As String
        ' A blank editor gives an empty string; otherwise the date is written as yyyy-MM-dd, a
        ' literal T, then HH:mm:ss.
        Return CType(IIf(ctxtdate.Text.Trim.Equals(String.Empty), String.Empty, ctxtdate.DateTime.ToString("yyyy-MM-dd'T'HH:mm:ss")), String)
    End Function
    Private Function SqlText(ByVal value As String) As String
        ' Nothing becomes an empty string and each single quote is doubled, so it's becomes it''s.
        Return If(value, String.Empty).Replace("'", "''")
    End Function
    Private Function ValidateCompany(ByRef msg As String) As Boolean

        ' The list starts with "begin" and the update header, followed by one name=value fragment
        ' per column.
        Dim quatransaction As New ArrayList
        quatransaction.Add("begin")
        quatransaction.Add("Update tblCompanyMaster set " & Firms.Replace("F", "'"))
        ' Text values carry only an opening quote here, and the list goes to ExecuteNonQuery in
        ' this order.
        quatransaction.Add("ModifiedBy='" & sLoginUser)
        quatransaction.Add("CompanyCode='" & msCompanyCode)
        quatransaction.Add("CompanyName='" & SqlText(ctxtCompanyName.Text))
        quatransaction.Add("SearchCode='" & SqlText(ctxtSearchCode.Text))
        ' Val reads leading digits and gives 0 for text that does not start with a number, so
        ' "12abc" gives 12 and "" gives 0.
        quatransaction.Add("FaceValue=" & Val(ntxtFaceValue.Text))
        quatransaction.Add("MarketLot=" & Val(ntxtMarketLot.Text))
        quatransaction.Add("BookClosure='" & getDXDate(dteBookClosure))
        quatransaction.Add("RecordDate='" & getDXDate(dteRecordDate))
        quatransaction.Add("CutOffDate='" & getDXDate(dteCutOffDate))
        quatransaction.Add("Dividend='" & Val(ctxtDividend.Text))
        quatransaction.Add("Right1='" & Val(ntxtRightRatio1.Text))
        quatransaction.Add("Right2='" & Val(ntxtRightRatio2.Text))
        quatransaction.Add("Bonus1='" & Val(ntxtBonusRatio1.Text))
        quatransaction.Add("Bonus2='" & Val(ntxtBonusRatio2.Text))
        quatransaction.Add("Rate=" & Val(ctxtRate.Text))
        quatransaction.Add("Premium=" & Val(ctxtPremium.Text))
        quatransaction.Add("CompulsaryDemat='" & cboCompulsaryDemat.EditValue)
        ' These columns are written as fixed constants regardless of what the form shows.
        quatransaction.Add("Excludestt=0")
        quatransaction.Add("ExcludeStamp=0")
        quatransaction.Add("ExcludeTurnover=0")
        quatransaction.Add("HairCut=" & Val(ctxtHairCut.Text))
        quatransaction.Add("ValuationFactor=" & Val(spnValuationFactor.Value))
        quatransaction.Add("IsExcludeStt='" & chkExcludeSTT.EditValue)
        quatransaction.Add("EmailId=''")
        quatransaction.Add("Address=''")
        quatransaction.Add("ContactNo=''")
        quatransaction.Add("NoOfUnits=0")
        quatransaction.Add("ScripSegment=''")
        quatransaction.Add("NBFCEligible='" & cboNBFCEligible.EditValue)
        quatransaction.Add("NBFCRatio=" & Val(ctxtNBFCRatio.Text))
        quatransaction.Add("BloomBergCode='" & SqlText(ctxtBloombergCode.Text))
        quatransaction.Add("CusipNumber='" & SqlText(ctxtCusip.Text))
        quatransaction.Add("SEEDOL='" & SqlText(ctxtSeedol.Text))
        quatransaction.Add("ReutersCode='" & SqlText(ctxtReuters.Text))
        quatransaction.Add("SectorId='" & Val(leScripSector.EditValue))
        quatransaction.Add("AnalystId='" & SqlText(Convert.ToString(leAnalyst.EditValue)))
        quatransaction.Add("AnalystName='" & SqlText(leAnalyst.Text))
        quatransaction.Add("Notes='" & SqlText(Convert.ToString(coCCMTextBox1())))
        quatransaction.Add("clientType='" & mCucat)
        quatransaction.Add("MaxPositionLimit=" & Val(ntxtMaxPositionLimit.Text))
        quatransaction.Add("IsEquityOriented='" & chkIsEquityOriented.EditValue)
        quatransaction.Add("IsNiftyEligibleScrip='" & chkIsNiftyEligibleScrip.EditValue)
        quatransaction.Add("ScripValuationFactor=" & Val(ctxtScripValFactor.Text))
        ' Only a Checked state writes 1; Unchecked and Indeterminate both write 0.
        quatransaction.Add("Inactive=" & IIf(ChkInactive.CheckState = CheckState.Checked, 1, 0))
        quatransaction.Add("DpInactive=" & IIf(ChkDpInactive.CheckState = CheckState.Checked, 1, 0))
        quatransaction.Add("STTInactive=0")
        quatransaction.Add("BondStamp=" & IIf(ChkBondStamp.CheckState = CheckState.Checked, 1, 0))
        quatransaction.Add("ExchangeScrip=" & IIf(chkexchangescrip.CheckState = CheckState.Checked, 1, 0))
        quatransaction.Add("Physical=" & IIf(chkPhysical.CheckState = CheckState.Checked, 1, 0))
        ' leSecurityType.EditValue must hold a value, because ToString is called on it.
        quatransaction.Add("SecurityType='" & leSecurityType.EditValue.ToString.Trim)
        quatransaction.Add("Shortscripname='" & SqlText(ctxtShortScripName.Text))
        quatransaction.Add("ClearingCode='" & SqlText(ctxtclearingcode.Text))
        quatransaction.Add("GILTScrip=" & IIf(chkGILTScript.CheckState = CheckState.Checked, 1, 0))
        quatransaction.Add("RightScrip=" & IIf(chkRightscript.CheckState = CheckState.Checked, 1, 0))
        quatransaction.Add("ExcludeStamp=" & IIf(chkExcludeStamp.CheckState = CheckState.Checked, 1, 0))
        quatransaction.Add("T1Script=" & IIf(chkt1script.CheckState = CheckState.Checked, 1, 0))
        quatransaction.Add("WarrantScrip=" & IIf(chkWarrantScrip.CheckState = CheckState.Checked, 1, 0))
        quatransaction.Add("cashBloombergcode='" & SqlText(ctxtcashbloomberg.Text))
        quatransaction.Add("GovtTbills=" & IIf(chkGovtTbills.CheckState = CheckState.Checked, 1, 0))
        quatransaction.Add("MTFValueFactor=" & Val(SpMTFValFact.EditValue))
        quatransaction.Add("ETFScrip=" & IIf(ChkETFScript.CheckState = CheckState.Checked, 1, 0))
        quatransaction.Add("LiquidETF=" & IIf(ChkLiquidETFScript.CheckState = CheckState.Checked, 1, 0))

        ' The result is read as a two-dimensional array. Index (0, 2) holds the error count and is
        ' compared as text with "0".
        Dim nErrCount As Object = ExecuteNonQuery("CompanyMaster", quatransaction, sModuleName, sMachineName, sConnectionStrings(0), 1)
        If nErrCount.GetValue(0, 2) <> "0" Then
            ' On error, the element at (0, Length - 1) is shown as the message and the method
            ' returns False.
            XtraMessageBox.Show(nErrCount.GetValue(0, nErrCount.Length - 1), "Company Master")
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' The control is late-bound, so any object with a Text property works.
    ''' </summary>
    Private Function validatetooltip(ByVal control As Object, ByVal str As String) As Boolean

        If control.Text.Trim.Equals(String.Empty) Then
            ' A blank control gets an exclamation tooltip at its left centre, and False tells the
            ' caller the field is missing.
            moCcmTooltip.ShowToolTip(control, str, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function
#End Region
End Class
