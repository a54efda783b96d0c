' Loads one company's details into the form's editors and sets up the form's base controls.
' DisplayRecord takes a row index into moDataTable and builds a full or partial detail query from
' that row's search code. It runs the query, picks the detail row for a requested firm number (or
' the first row), and copies each column into its control. It then refreshes the firm, exchange
' and segment details and syncs the grids and the navigator position. ValidateAndAssignBase_old
' creates the validator and sets the parent menu, then calls AssignBase and fills the navigator
' display. AssignBase wires the base-class control aliases, the code-existence settings, the
' grids, the firm lookups and help.
Option Compare Text

Imports CCMService.Authentication
Imports TORVEDOR

Partial Public Class FrmLDCompanyMaster
    Inherits FrmLdBase
    Implements IOperationRole
    Implements IZensatroOperation
    ''' <summary>
    ''' Lnstr is a row index into moDataTable, the record list. pFirmNo, when given, picks which of
    ''' the company's per-firm detail rows is shown.
    ''' </summary>
    Public Sub DisplayRecord(Optional Lnstr As Integer = 0, Optional pFirmNo As String = Nothing)
        ' With no listed records there is no row to index, so the form is left untouched.
        If moDataTable.Rows.Count = 0 Then
            Return
        End If

        Dim strQuery As String = GetDisplayQuery(DisplayMode.DLMode)

        If (moDataTable.Rows.Count > 0) Then
            ' The search code of the chosen list row keys the detail query.
            Dim CompanyCode = moDataTable.Rows(Lnstr)(rqSearchCode)
            ' The index is compared with the DisplayMode.CurMode value. When they match, the full
            ' detail is fetched; any other index gets the partial detail.
            If Lnstr.Equals(DisplayMode.CurMode) Then
                strQuery = getCompanyMaster(User, DisplayWise.cdFull, CompanyCode, "", OraConnection)
            Else
                strQuery = getCompanyMaster(User, DisplayWise.cdPartial, CompanyCode, "", OraConnection)
            End If

        End If

        Dim dtTable As DataTable = ExecuteDataTable(strQuery, OraConnection)
        ' If the detail query returns nothing, the method exits before clearing, so the controls
        ' keep whatever they showed before.
        If dtTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            ' Clearing first resets every editor, including any this method does not assign below.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            Dim index As Integer = 0
            If pFirmNo IsNot Nothing Then
                ' Finds the detail rows whose firm-number column equals pFirmNo, using
                ' Object.Equals on the raw value. Example: if the rows hold firms A, B, C and
                ' pFirmNo is "B", index becomes 1. If nothing matches, index stays 0.
                Dim FirmDtl = dtTable.Rows.Cast(Of Object)().Where(Function(fltrdetail) fltrdetail(rqccmfirmno).Equals(pFirmNo)).Select(Function(fltrdetail) fltrdetail).ToList()

                If FirmDtl.Count > 0 Then
                    index = dtTable.Rows.IndexOf(FirmDtl(0))
                End If

            End If

            ctxtCompanyName.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqCompanyName))
            ' The search code is read from the list row, not the detail row, and is trimmed.
            ctxtSearchCode.Text = ShowAllCharachters(Of String)(moDataTable.Rows(Lnstr)(rqSearchCode)).ToString.Trim
            ntxtMarketLot.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqMarketLot))
            ntxtIssueSize.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqIssueSize))
            ntxtFaceValue.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqFaceValue))
            ctxtBloombergCode.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqBloombergCode))
            ctxtCusip.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqCusipCode))
            ctxtSeedol.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqSeedolCode))
            ctxtReuters.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqReutersCode))
            ctxtcashbloomberg.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqCashbloombergcode))
            dteBookClosure.EditValue = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqBookClosure))
            dteRecordDate.EditValue = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqRecordDate))
            ctxtDividend.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqDividend))
            dteCutOffDate.EditValue = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqCutOffDate))
            ctxtRate.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqRate))
            ctxtPremium.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqPremium))
            ntxtRightRatio1.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqRightRatio1))
            ntxtRightRatio2.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqRightRatio2))
            ntxtBonusRatio1.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqBonusRatio1))
            ntxtBonusRatio2.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqBonusRatio2))
            leScripSector.EditValue = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqScripSectorType))
            cboCompulsaryDemat.EditValue = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqCompulsaryDemat))
            ctxtNBFCRatio.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqNBFCRatio))
            ctxtHairCut.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqHairCut))
            cboNBFCEligible.EditValue = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqIsNBFCEligible))
            ntxtMaxPositionLimit.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqMaxPositionLimit))
            chkIsEquityOriented.Checked = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqIsEquityOriented))
            ' CDec throws on a non-numeric value. The Catch below handles it, leaving the fields
            ' above already filled.
            spnValuationFactor.Value = CDec((ShowAllCharachters(Of String)(dtTable.Rows(index)(rqValuationFactor))))
            chkExcludeSTT.EditValue = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqExcludeSTT))
            chkIsNiftyEligibleScrip.EditValue = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqIsNiftyEligibleScrip))
            ctxtScripValFactor.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqScripValuationFactor))
            ChkInactive.Checked = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqValInactive))
            ChkDpInactive.Checked = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqDpInactive))
            ChkBondStamp.Checked = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqBondStamp))
            chkexchangescrip.Checked = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqExchangeScrip))
            chkPhysical.Checked = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqPhysical))
            leSecurityType.EditValue = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqSecurityType).ToString.Trim)
            ctxtShortScripName.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqScripShortName))
            ctxtclearingcode.Text = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqClearingCode))
            chkGILTScript.Checked = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqGILTScrip))
            chkRightscript.Checked = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqRightScrip))
            chkExcludeStamp.Checked = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqExcludeStamp))
            ' Under Option Compare Text this equality test ignores case. Any value other than the
            ' yes constant, including an empty one, leaves the box unchecked.
            chkt1script.Checked = IIf(dtTable.Rows(index)(rqT1Script).ToString = SetBoolVal.BooleanYes, CheckState.Checked, CheckState.Unchecked)
            chkWarrantScrip.Checked = IIf(dtTable.Rows(index)(rqWarrantScrip).ToString = SetBoolVal.BooleanYes, CheckState.Checked, CheckState.Unchecked)
            chkGovtTbills.Checked = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqGovtTbills))
            ChkETFScript.Checked = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqETFScrip))
            SpMTFValFact.Value = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqMTFValuationFactor))
            ChkLiquidETFScript.Checked = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqLiquidETFScrip))
            ' The chosen row's firm number drives the firm selection, the firm name and the
            ' exchange/segment fill below.
            Dim firmno As String = dtTable.Rows(index)(rqFirmNumber).ToString.Trim
            FillAndSetFirmDetails(firmno)
            SetFirmName(firmno)
            leAnalyst.EditValue = ShowAllCharachters(Of String)(dtTable.Rows(index)(rqAnalyStId))
            ' Kept in form state and passed, with the firm number, to load the exchange and
            ' segment details.
            FirmCodeFromSegment = dtTable.Rows(index)(rqFirmCode).ToString.Trim
            fillExchangeandSegment(FirmCodeFromSegment, firmno)
            SetSelect(dtTable, grVwFirmDetails)
            ' Only when a firm was requested does the firm grid move to that firm's row. The
            ' main-data grid is then always positioned on this search code.
            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            FocusProperRow_GrvAlldata(rqSearchCode, ctxtSearchCode.Text, pFirmNo, Nothing, Nothing)

            ' Keeps the navigator in step with the displayed record, so next/previous moves start
            ' from Lnstr.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            ' Any failure while filling goes to the shared exception handler, and the form may be
            ' left partly populated.
            cls_ExpDairyManagement.FunExceptionManagement(ex, Me)
        Finally
            ' Runs whether or not filling succeeded, releasing the detail table.
            dtTable.Dispose()
            dtTable = Nothing
        End Try
    End Sub
    Private Sub ValidateAndAssignBase_old()
        Try
            ' A fresh validator is created on each call.
            moCcmValidation = New clsValidate

            mnuBarAutomate.mnuParentFrm = FrmMain.mnuldcompany

            ' Controls and grids are set up before the navigator display is filled.
            AssignBase()
            FillDNFillDisplay()
        Catch ex As Exception
            cls_ExpDairyManagement.FunExceptionManagement(ex, Me)
        End Try
    End Sub
    Private Sub AssignBase()
        ' The aliases must be set first so base-class logic acting on code and name reaches this
        ' form's editors.
        AssignBaseControls()
        AssignCodeExistDetails()
        LayCtrlCourier.StyleController = Me.StyleController

        InitGrid(grVwFirmDetails)
        InitGrid(grVwSegmentDetail)
        ' Only the segment grid hides its auto-filter row and find panel. The firm grid keeps the
        ' InitGrid defaults.
        grVwSegmentDetail.OptionsView.ShowAutoFilterRow = False
        grVwSegmentDetail.OptionsFind.AllowFindPanel = False
        Dim sample As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
        ' Called with no checked-combo editor to load the firm details during setup.
        FillFirmDetails(sample, Nothing)
        InitializeBlankBillGrid()
        ' Initialises the firm name with no firm selected.
        SetFirmName(Nothing)
        InitHelp(Of LDCompanyMaster, FrmLDCompanyMaster_Help)(Me)
    End Sub
    Private Sub AssignBaseControls()
        ' The base class works through these fields, so they alias this form's search-code, name
        ' and grid check editors.
        TxtCode = ctxtSearchCode
        TxtName = ctxtCompanyName
        RepChkEdit = RepChkSelect
    End Sub
    Private Sub AssignCodeExistDetails()
        ' These settings tell the shared code-existence check which table and column to search and
        ' what name to use in its messages.
        With moCodeExistStruct

            .CodeColumnName = rqSearchCode   ' set code primary field of relative table
            .TableName = FirmQry.LDCOMPANY ' Set table name 
            '' set name of record to be shown in message (ex:If name suggested as parameter of message texts)
            .NameShown = "Company Master"
        End With
    End Sub

End Class
