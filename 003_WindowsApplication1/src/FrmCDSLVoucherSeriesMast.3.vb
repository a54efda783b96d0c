' Loads one voucher series into the form's editors and checks them before saving. DisplayRecord
' takes the series code and tag from row Lnstr of moDataTable and fetches that series with query
' mode 2 of getCDSLVoucherSeriesMast. It picks the row for the requested firm and fills the
' editors in a set order: the firm, then the branch list, then the bank list. Setup runs
' SetNewFormDetails, then ClearCache, then the layout, code-check and firm-list steps.
' CheckEmpty_Saveprocess runs the save checks in turn and stops at the first failure, which shows
' a tooltip. Under Option Compare Text, "=" string comparisons here ignore case; .Equals calls do
' not.
Option Compare Text

Imports WindowsApplication1.clientlevel
Imports ListId = CCMService.Common.[Enum]
Imports BusinessLayer = CCMService.DataBase
Imports WindowsApplication1.CommonFunction
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils

Partial Public Class FrmCDSLVoucherSeriesMast
    Inherits FrmCDSLBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' Lnstr is the row index in moDataTable and also the navigator position set at the end;
    ''' pFirmNo picks which fetched row to show, and when it is Nothing the first row is shown.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Int32 = 0, Optional ByVal pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim strSeriesCode As String
        Dim strSeriesTag As String
        ' This query is replaced below by one built from the selected row's tag and code.
        Dim strSeriesQueryCode As String = GetDisplayQuery(2)
        Dim loSeriesTable As DataTable
        Dim lnPos As Int32


        If moDataTable.Rows.Count > 0 Then
            strSeriesCode = (moDataTable.Rows(Lnstr)(ColumnHeaders.Series_Code))
            strSeriesTag = moDataTable.Rows(Lnstr)(ColumnHeaders.Series_Tag)

            strSeriesQueryCode = getCDSLVoucherSeriesMast(miDatabaseType, 2, msFinYear, strSeriesTag, "", "", "", strSeriesCode, miCompanyId)

        End If

        ' Controls are cleared before the fetch, so an empty result leaves the form blank rather
        ' than showing the previous record.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)

        loSeriesTable = CommonFunction.GetTable(strSeriesQueryCode, miCompanyId)

        If loSeriesTable.Rows.Count = 0 Then
            Exit Sub
        End If

        Try
            lnPos = 0
            ' The first row whose firm number equals pFirmNo (ignoring case under Option Compare
            ' Text) is chosen; if none matches, lnPos stays 0.
            If pFirmNo IsNot Nothing Then
                Dim loQuery = From lrRows In loSeriesTable.Rows.Cast(Of Object)() Where lrRows.Item(ColumnHeaders.Firm_No_C8) = pFirmNo
                Dim llstGroup As List(Of Object) = loQuery.Select(Function(a) a).ToList()
                If llstGroup.Count > 0 Then lnPos = loSeriesTable.Rows.IndexOf(llstGroup(0))
            End If

            ctxtSeriesCode.Text = CommonFunction.GetValue(Of String)(loSeriesTable.Rows(lnPos)(ColumnHeaders.Series_Code))
            ctxtSeriesDesc.Text = CommonFunction.GetValue(Of String)(loSeriesTable.Rows(lnPos)(ColumnHeaders.Series_Desc))

            cboSeriesTag.Text = CommonFunction.GetValue(Of String)(loSeriesTable.Rows(lnPos)(ColumnHeaders.Series_Tag))
            cboSeriesType.Text = CommonFunction.GetValue(Of String)(loSeriesTable.Rows(lnPos)(ColumnHeaders.Series_Type))

            cboSeriesMonth.EditValue = CommonFunction.GetValue(Of String)(loSeriesTable.Rows(lnPos)(ColumnHeaders.Series_Month))
            dteSeriesDate.Text = CommonFunction.GetValue(Of String)(loSeriesTable.Rows(lnPos)(ColumnHeaders.Series_Start_Date))

            ntxtLastSeriesNo.Text = CommonFunction.GetValue(Of String)(loSeriesTable.Rows(lnPos)(ColumnHeaders.Last_Series_No))
            chkCorrelateVoucher.EditValue = CommonFunction.GetValue(Of String)(loSeriesTable.Rows(lnPos)(ColumnHeaders.Correlate_Vouc))

            ' Order matters here: FillLeBranch_EditValueChanged sets leBranch.EditValue to Nothing
            ' and reloads its list, so the branch can only be assigned after it runs.
            Dim lsFirmNo As String = loSeriesTable.Rows(lnPos)(ColumnHeaders.Firm_No_C8)
            FillAndSetDpDetails(lsFirmNo)
            FillLeBranch_EditValueChanged(lsFirmNo)

            Dim lsBranch As String = CommonFunction.GetValue(Of String)(loSeriesTable.Rows(lnPos)(ColumnHeaders.Series_Branch_Name))
            leBranch.EditValue = lsBranch

            ' FillAndSetLeBank gets no branch argument, so it reads the leBranch value set just
            ' above; it also resets leBank.EditValue, which is why the bank is assigned
            ' afterwards.
            Dim lsBankName As Object = CommonFunction.GetValue(Of String)(loSeriesTable.Rows(lnPos)(ColumnHeaders.Series_Bank))
            FillAndSetLeBank(lsFirmNo, Nothing, lsBankName)
            leBank.EditValue = lsBankName

            SetSelect(loSeriesTable, grVwFirmDetails)
            ' The firm grid row is focused only when a firm was requested; the main-data grid is
            ' focused by series code, firm and tag.
            If pFirmNo IsNot Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)

            FocusProperRow_GrvAlldata(ColumnHeaders.Series_Code, ctxtSeriesCode.Text, pFirmNo, ColumnHeaders.Series_Tag, cboSeriesTag.Text)

            ' Keeps the navigator in step with the shown record, so next and previous move from
            ' Lnstr.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr

        Catch loEx As Exception
            CommonFunction.LogError(loEx, Me)

        Finally
            ' Runs on success and after a logged error alike, so the fetched table is always
            ' disposed.
            loSeriesTable.Dispose()
            loSeriesTable = Nothing
        End Try

    End Sub

#Region "Form Related"
    ''' <summary>
    ''' The helper is created before the rest of setup, and CallProcedure_Ccmservice depends on it.
    ''' </summary>
    Private Sub SetNewFormDetails()

        mnuBarAutomate.mnuParentFrm = GetProperValue(Nothing, ClientLevelMenu.mnuCDSLVoucherSeries, ClientLevelMenu.mnuNSDLVoucherSeries)
        moFrmCDSLVoucherSeries_Helper = New FrmCDSLVoucherSeries_Helper(Me)

        ClearCache()

        FillDNFillDisplay()


        SetUpdatedView(grVwFirmDetails)

    End Sub

    ''' <summary>
    ''' Links the inherited code and name fields, configures the code-existence check, loads the
    ''' firm list and sets up autocomplete.
    ''' </summary>
    Private Sub ClearCache()
        FormLoad_LayoutControlSetup()
        SetBasicDetails()
        LayCtrlBranch.StyleController = StyleController

        FillFirmDetails(Nothing, Nothing)

        SetAutoCompleteSource(Of CDSLVoucherSeries)(Me)
    End Sub

    Private Sub FormLoad_LayoutControlSetup()
        ' Points inherited members at this form's code box, description box and select-checkbox
        ' repository.
        TxtCode = ctxtSeriesCode
        TxtName = ctxtSeriesDesc
        RepChkEdit = RepChkSelect

    End Sub

    Private Sub SetBasicDetails()

        ' These settings feed CheckCodeExist: the firm number column is looked up in a table whose
        ' name takes one of two prefixes, chosen by whether GetDBLinkName() equals
        ' ColumnHeaders.Firm, followed by the link name and the Mst_With_NoLock suffix.
        With moCodeExistStruct
            .CodeColumnName = ColumnHeaders.Firm_No_C8
            .TableName = CStr(IIf(GetDBLinkName() = ColumnHeaders.Firm, ColumnHeaders.Client_Detl_Creditor & GetDBLinkName() & ColumnHeaders.Mst_With_NoLock, ColumnHeaders.BulkNSDL_C3 & GetDBLinkName() & ColumnHeaders.Mst_With_NoLock))
            .NameShown = ColumnHeaders.Firm_No_C4
        End With


    End Sub

    Private Sub SetGridProperty()
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub
    Private Sub FillLeBranch_EditValueChanged(Optional ByVal pFirmNo As String = Nothing)

        ' With no firm given, the firm number comes from the current firm selection via
        ' GetFirmNumberForNegativeLedger; query mode 7 lists that firm's branches.
        Dim lsFirmNo As String = If(pFirmNo Is Nothing, GetFirmNumberForNegativeLedger(), pFirmNo)
        Dim lsquery As String = getCDSLVoucherSeriesMast(miDatabaseType, 7, "", "", lsFirmNo, "", "", "", miCompanyId)


        ' The selected value is cleared before the list is replaced, so a branch from another firm
        ' is not left selected.
        leBranch.EditValue = Nothing
        leBranch.Properties.DataSource = CommonFunction.GetTable(lsQuery, miCompanyId)


    End Sub
    ''' <summary>
    ''' The branch comes from pBranchName if given, otherwise from leBranch's current value, or an
    ''' empty string when none is selected; query mode 6 lists banks for that firm and branch.
    ''' </summary>
    Private Sub FillAndSetLeBank(Optional ByVal pFirmNo As String = Nothing, Optional ByVal pBranchName As String = Nothing, Optional ByVal bankName As String = Nothing)
        Dim lsFirmNo As String = If(pFirmNo Is Nothing, GetFirmNumberForNegativeLedger(), pFirmNo)
        Dim lsBranchName As String

        If pBranchName IsNot Nothing Then
            lsBranchName = pBranchName
        Else
            lsBranchName = If(leBranch.EditValue Is Nothing, String.Empty, leBranch.EditValue)
        End If

        Dim lsQuery As String = getCDSLVoucherSeriesMast(miDatabaseType, 6, "", "", lsFirmNo, lsBranchName, "", "", miCompanyId)

        leBank.EditValue = Nothing
        leBank.Properties.DataSource = CommonFunction.GetTable(lsQuery, miCompanyId)


    End Sub
    ''' <summary>
    ''' For example, "Series Monthly" shows the month combo, hides the start date and the spacer,
    ''' and labels the number "Series No."; any other type text leaves the layout unchanged.
    ''' </summary>
    Private Sub SetVisibility_SeriesMonthDay()

        If cboSeriesType.Text.Trim.Equals("Serial Continuous") Then
            setVisibility_SeriesMonth_Visibilty(False, True, False, "Serial No.")
        ElseIf cboSeriesType.Text.Trim.Equals("Series Monthly") Then
            setVisibility_SeriesMonth_Visibilty(True, False, False, "Series No.")
        ElseIf cboSeriesType.Text.Trim.Equals("Voucher wise Entry") Then
            setVisibility_SeriesMonth_Visibilty(False, False, True, "")
        End If

    End Sub
    ''' <summary>
    ''' The first three flags show or hide, in order, the month combo, the start-date editor and the
    ''' spacer item; the string becomes the series label.
    ''' </summary>
    Private Sub setVisibility_SeriesMonth_Visibilty(ByVal c1_iff_true As Boolean, ByVal c2_iff_true As Boolean, ByVal c3_iff_true As Boolean, ByVal c4_lblSerialData As String)
        LayitemcboSeriesMonth.Visibility = CInt(IIf(c1_iff_true, Global.DevExpress.XtraLayout.Utils.LayoutVisibility.Always, Global.DevExpress.XtraLayout.Utils.LayoutVisibility.Never))
        layItemdteSeriesDate.Visibility = CInt(IIf(c2_iff_true, Global.DevExpress.XtraLayout.Utils.LayoutVisibility.Always, Global.DevExpress.XtraLayout.Utils.LayoutVisibility.Never))
        EmptySpaceItem2.Visibility = CInt(IIf(c3_iff_true, Global.DevExpress.XtraLayout.Utils.LayoutVisibility.Always, Global.DevExpress.XtraLayout.Utils.LayoutVisibility.Never))

        lblSeriesData.Text = c4_lblSerialData
    End Sub

    ''' <summary>
    ''' Runs only in edit mode and only on a focused data row; rows whose Allow_Coniguration is
    ''' already "True" need no check.
    ''' </summary>
    Private Sub grVwFirmDetails_ShowingEditor(ByVal e As ChangingEventArgs)
        If Not IsInEditMode Then Exit Sub

        Dim lnFocusedRowHandle As Int32

        lnFocusedRowHandle = grVwFirmDetails.FocusedRowHandle

        If lnFocusedRowHandle < 0 Then Exit Sub

        If grVwFirmDetails.GetRowCellValue(lnFocusedRowHandle, ColumnHeaders.Allow_Coniguration).Equals("True") Then Exit Sub

        Dim loFirmGridColVal As Object
        Dim lsquery As String

        loFirmGridColVal = grVwFirmDetails.GetRowCellValue(lnFocusedRowHandle, ColumnHeaders.Firm_No_C8)

        ' Query mode 5 is run for the row's firm and the selected branch; when its first cell is
        ' 0, a tooltip appears on that row's Allow_Coniguration cell and editing is cancelled.
        lsquery = getCDSLVoucherSeriesMast(miDatabaseType, 5, "", "", loFirmGridColVal, leBranch.EditValue, "", "", miCompanyId)

        Dim ldt As DataTable = CommonFunction.GetTable(lsquery, miCompanyId)
        If ldt IsNot Nothing Then
            If ldt.Rows(0)(0) = 0 Then

                moCcmTooltip.ShowToolTip(GetCaption(ClientRights.Nozeroseries), Me.grVwFirmDetails, Me.grVwFirmDetails.FocusedRowHandle, Me.grVwFirmDetails.Columns(ColumnHeaders.Allow_Coniguration), Nothing)
                e.Cancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Outside edit mode, fills the last series number for the entered tag from the first cell of
    ''' query mode 4; with a blank tag it does nothing.
    ''' </summary>
    Private Sub cboSeriesTag_LostFocus()
        If IsInEditMode Then Exit Sub

        If String.IsNullOrEmpty(cboSeriesTag.Text.Trim) Then Exit Sub

        Dim lsQuery As String
        Dim ldt As DataTable

        lsQuery = getCDSLVoucherSeriesMast(miDatabaseType, 4, "", cboSeriesTag.Text, "", "", "", "", miCompanyId)
        ldt = CommonFunction.GetTable(lsQuery, miCompanyId)
        If ldt IsNot Nothing Then ntxtLastSeriesNo.Text = ldt.Rows(0)(0).ToString
        ldt.Dispose()

    End Sub
    ''' <summary>
    ''' Because pSeriesCode is passed ByRef, a value the helper sets reaches the caller.
    ''' </summary>
    Private Function CallProcedure_Ccmservice(ByRef pSeriesCode As String) As Boolean
        Return moFrmCDSLVoucherSeries_Helper.CallProcedure_Helper(pSeriesCode)
    End Function


    ''' <summary>
    ''' The control is late-bound through Object, so it must have a Text property; a
    ''' blank-after-trim value shows a warning tooltip with the given caption and returns False.
    ''' </summary>
    Private Function CheckEmpty_LigitControls(ByVal lcGotFocusObj As Object, ByVal lsCtrlValue As String) As Boolean

        If lcGotFocusObj.Text.Trim.Equals(String.Empty) Then

            moCcmTooltip.ShowToolTip(lcGotFocusObj, lsCtrlValue, SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftBottom, True)
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' The checks run in screen order and stop at the first failure, so only one tooltip appears;
    ''' the code's existence is checked only after the code is known to be non-blank.
    ''' </summary>
    Private Function CheckEmpty_Saveprocess() As Boolean

        If CheckEmpty_LigitControls(chkCboEditFirmNo, ColumnHeaders.Company_Firm_Number) = False Then Return False
        If CheckEmpty_LigitControls(leBranch, ColumnHeaders.Series_Branch_Name) = False Then Return False
        If CheckEmpty_LigitControls(ctxtSeriesCode, ColumnHeaders.Series_Code) = False Then Return False
        If CheckCodeExist(Nothing) = False Then Return False
        If CheckEmpty_LigitControls(ctxtSeriesDesc, ColumnHeaders.Series_Desc) = False Then Return False
        If CheckEmpty_LigitControls(cboSeriesTag, ColumnHeaders.Series_Tag) = False Then Return False
        If CheckEmpty_LigitControls(cboSeriesType, ColumnHeaders.Series_Type) = False Then Return False

        ' Fills a blank last series number from the tag before the type-dependent checks.
        If String.IsNullOrEmpty(ntxtLastSeriesNo.Text.Trim) Then cboSeriesTag_LostFocus()

        ' The start date is required only for "Serial Continuous", the month only for "Series
        ' Monthly", and the bank only when vouchers are correlated.
        If cboSeriesType.Text.Trim.Equals("Serial Continuous") Then
            If CheckEmpty_LigitControls(dteSeriesDate, ColumnHeaders.Series_Start_Date) = False Then Return False
        ElseIf cboSeriesType.Text.Trim.Equals("Series Monthly") Then
            If CheckEmpty_LigitControls(cboSeriesMonth, ColumnHeaders.Series_Month) = False Then Return False
        End If

        If chkCorrelateVoucher.Checked = True Then
            If CheckEmpty_LigitControls(leBank, ColumnHeaders.Series_Bank) = False Then Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Keeps the part of the firm number text before the last occurrence of ColumnHeaders.FalseC8;
    ''' an empty firm number returns an empty string.
    ''' </summary>
    Private Function GetFirmNumberForNegativeLedger() As String
        Dim lsFirmNo As String = GetFirmNumber(ColumnHeaders.FalseC8, mCucat)

        If lsFirmNo.Equals(String.Empty) Then Return String.Empty

        lsFirmNo = lsFirmNo.Substring(0, lsFirmNo.LastIndexOf(ColumnHeaders.FalseC8))

        Return lsFirmNo

    End Function

    ''' <summary>
    ''' Only checks that some firm is selected; when none is, a tooltip asks for pColname to be
    ''' loaded first.
    ''' </summary>
    Private Function CheckLoadedBranch(Optional ByVal pColname As String = "Branch") As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, GetCaption(ClientRights.Load) & pColname & GetCaption(ClientRights.First), Nothing, ToolTipLocation.LeftBottom, True)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Fails when the bank list is empty; the tooltip is shown only while leBank is enabled, and
    ''' pTooTipShow is passed through to it.
    ''' </summary>
    Private Function CheckLoadedBank(ByVal pTooTipShow As Boolean, Optional ByVal pColname As String = "Firm(s)") As Boolean
        Dim ldt As DataTable = TryCast(leBank.Properties.DataSource, DataTable)
        If ldt.Rows.Count = 0 Then
            If leBank.Enabled Then moCcmTooltip.ShowToolTip(leBank, CCMSharedLib.Resources.CCMSharedResource.GetValue("Msg_No_Data_Avaliable_Load_First1", pColname, ColumnHeaders.Series_Bank), Nothing, ToolTipLocation.LeftBottom, pTooTipShow)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Fails when the branch list is empty, with a tooltip asking for bank details to be loaded
    ''' first.
    ''' </summary>
    Private Function CheckLoadedBankBranch(ByVal pTooTipShow As Boolean) As Boolean
        Dim ldt As DataTable = TryCast(leBranch.Properties.DataSource, DataTable)
        If ldt.Rows.Count = 0 Then
            moCcmTooltip.ShowToolTip(leBranch, CCMSharedLib.Resources.CCMSharedResource.GetValue("Msg_No_Data_Avaliable_Load_First", ColumnHeaders.Bank_Details), Nothing, ToolTipLocation.LeftBottom, pTooTipShow)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Fails when no branch text is shown, prompting the user to pick a branch.
    ''' </summary>
    Private Function CheckEmptyBankBranch() As Boolean
        If leBranch.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(leBranch, CCMSharedLib.Resources.CCMSharedResource.GetValue("Msg_Select_Branch"), Nothing, ToolTipLocation.LeftBottom, True)

            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' On a form clear, the series start date is also blanked.
    ''' </summary>
    Public Sub OnFormCleared() Handles Me.FormCleared

        dteSeriesDate.Text = String.Empty

    End Sub
#End Region

End Class
