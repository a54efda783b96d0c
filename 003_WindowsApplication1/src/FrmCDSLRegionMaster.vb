' Maintains CDSL region records: a region code and name, three address lines, a zonal group code
' and the firm numbers the region belongs to. Both constructors run
' FrmCDSLRegionMaster_Initialise, which links the menu bar, sets up the code-existence check,
' loads firm details and fills the navigation source. Toolbar actions arrive through
' IZensatroOperation: Browse, Find, grid focus changes and firm-row clicks all pass a
' "RegionCode='x'" filter plus a firm number to FindIndex. Save and Delete both send the fields
' through AssignValuetoFields, and Save validates first with CheckAllCompulsory. Option Compare
' Text makes every string "=" in this file case-insensitive.
Option Compare Text
Imports CCMService.Common.LoadSetting
Imports CCMService.Common
Public Class FrmCDSLRegionMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IHasRequireAssignedDP, IOperationRole

#Region "Form Level Variables"
    ''' <summary>
    ''' Builds every query string this form runs. The integer second argument selects the query as
    ''' used here: 1 for Find, 2 for the record list or a single region, 3 for the navigation field
    ''' list, and 4 for the zonal codes of a firm list.
    ''' </summary>
    Dim moCDSLRegion As New TORVEDOR.clsCDSLMasterdetails

#End Region

    Public Sub New()
        InitializeComponent()
        FrmCDSLRegionMaster_Initialise()
    End Sub

    ''' <summary>
    ''' AssignCurrentDp runs before initialisation, so the setup queries run with the supplied DP
    ''' already assigned.
    ''' </summary>
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        InitializeComponent()
        AssignCurrentDp(pCurrentDp)
        FrmCDSLRegionMaster_Initialise()
    End Sub

    ''' <summary>
    ''' Lnstr is a row index into moDataTable; an omitted Integer Nothing means row 0. pFirmNo
    ''' chooses which firm's row to show when one region code exists for several firms.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = Nothing, Optional pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim lcQuery As String = ""
        lcQuery = GetDisplayQuery(2)
        Dim ldtTemp As DataTable
        '
        If moDataTable.Rows.Count > 0 Then
            ' The region code of row Lnstr replaces the list query with a single-region query,
            ' which can return one row per firm (actualdpid).
            Dim loSelectedCode = moDataTable.Rows(Lnstr).Item("RegionCode")
            lcQuery = moCDSLRegion.getCDSLRegionMaster(pDpStActualDpId, 2, loSelectedCode, GPS_EMPT, pnCDSL_LNCREN_FLAG)
        End If
        ' Controls are cleared before the read, so an empty result leaves the form blank instead
        ' of showing the previous record.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        ldtTemp = ldbaMainDB.ReadData(lcQuery, pnCDSL_LNCREN_FLAG)
        If ldtTemp.Rows.Count = 0 Then Exit Sub
        Try
            ' Defaults to the first returned row. When pFirmNo is given, the first row whose
            ' actualdpid matches it is used instead. For example, rows for firms A and B with
            ' pFirmNo "b" give ln = 1, because comparison ignores case. With no match, ln stays 0.
            Dim ln As Integer = 0
            If Not pFirmNo Is Nothing Then
                Dim obj As List(Of Object) = (From r In ldtTemp.Rows Where r.Item("actualdpid") = pFirmNo Select r).ToList
                If obj.Count > 0 Then ln = ldtTemp.Rows.IndexOf(obj(0))
            End If

            ctxtRegionCode.Text = CStr(GetDBValue(Of String)(ldtTemp.Rows(ln).Item("RegionCode")))
            ctxtRegionName.Text = CStr(GetDBValue(Of String)(ldtTemp.Rows(ln).Item("RegionName")))
            ctxtAdd1.Text = CStr(GetDBValue(Of String)(ldtTemp.Rows(ln).Item("Add1")))
            ctxtAdd2.Text = CStr(GetDBValue(Of String)(ldtTemp.Rows(ln).Item("Add2")))
            ctxtAdd3.Text = CStr(GetDBValue(Of String)(ldtTemp.Rows(ln).Item("Add3")))
            FillAndSetDpDetails(ldtTemp.Rows(ln).Item("actualdpid"))
            ' The zonal list is reloaded for the firms now selected before its value is set,
            ' because FillleZonalCode resets EditValue to Nothing.
            FillleZonalCode(CStr(chkCboEditFirmNo.EditValue))
            leZonalCode.EditValue = GetDBValue(Of String)(ldtTemp.Rows(ln).Item("LdGroupCode"))
            ' The whole result table is passed, so every firm sharing this region code is marked
            ' in the firm grid, not only row ln.
            SetSelect(ldtTemp, grVwFirmDetails)
            'changes for focus on particular row
            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            FocusProperRow_GrvAlldata("RegionCode", ctxtRegionCode.Text, pFirmNo, Nothing, Nothing)
            ' Keeps the navigator position in step with the row index that was displayed.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            HandleException(ex, Me)
        Finally
            ' Runs on success and on a caught error, so the temporary table is always released.
            ldtTemp.Dispose()
            ldtTemp = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The order is fixed: the menu parent is set first, then the code and firm setup, then the
    ''' navigation data, then the grid options.
    ''' </summary>
    Private Sub FrmCDSLRegionMaster_Initialise() Implements IHasRequireAssignedDP.ChangeCurrentDp

        mnuBarAutomate.mnuParentFrm = CCMMainMDIMenu.mnuCDSLRegion
        ChangeCurrentDp()
        FillDNFillDisplay()
        AssignGridOption(grVwFirmDetails)
    End Sub

#Region "COMMON"

    ''' <summary>
    ''' This private routine shares its name with the interface member, but it is a separate method
    ''' called from the handler above.
    ''' </summary>
    Private Sub ChangeCurrentDp()

        SetTxtCodeTxtName()
        IniTCodeExistStruct()
        LayCtrlSubFamily.StyleController = StyleController
        FillFirmDetails(Nothing, Nothing)
        LinkFocusFirstEntryFields(Of CDSLRegion)(Me) 'assign focus to first entry fields

    End Sub

    ''' <summary>
    ''' Registers the code and name boxes with the base form as TxtCode and TxtName.
    ''' </summary>
    Private Sub SetTxtCodeTxtName()
        TxtCode = ctxtRegionCode
        TxtName = ctxtRegionName
    End Sub

    ''' <summary>
    ''' CheckCodeExist, called from CheckAllCompulsory, uses this structure to look up RegionCode in
    ''' CDSLRegionTab and labels messages "Region Name".
    ''' </summary>
    Private Sub IniTCodeExistStruct()
        'Set codexist structure
        'Own Table
        moCodeExistStruct.CodeColumnName = "RegionCode"
        moCodeExistStruct.TableName = "CDSLRegionTab"
        moCodeExistStruct.NameShown = "Region Name"
    End Sub

    Private Sub GECheckEditable()
        'prevent the change of data in Grvall data
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Uses the given firm number, or the firms checked in the combo when none is passed. It clears
    ''' the current zonal value and then rebinds the lookup to the query 4 result.
    ''' </summary>
    Private Sub FillleZonalCode(Optional ByVal pcFirmNumber As String = Nothing)
        Dim lcFirmnumber As String = String.Empty
        Dim lcQuery As String
        'Get firm details
        If Not pcFirmNumber Is Nothing Then
            lcFirmnumber = pcFirmNumber
        Else
            lcFirmnumber = GetFirmDetails()
        End If
        lcQuery = moCDSLRegion.getCDSLRegionMaster(pDpStActualDpId, 4, GPS_EMPT, lcFirmnumber, pnCDSL_LNCREN_FLAG)
        leZonalCode.EditValue = Nothing
        leZonalCode.Properties.DataSource = ldbaMainDB.ReadData(lcQuery, pnCDSL_LNCREN_FLAG)
    End Sub

    ''' <summary>
    ''' Sends each field as a "Column=value" string to CreateRecords and returns True only for a
    ''' response beginning "0_". GetRetval carries the text to show: the part after the first
    ''' underscore on success, otherwise the error text, which is already displayed here.
    ''' </summary>
    Private Function AssignValuetoFields(ByRef GetRetval As String) As Boolean
        Dim lcFields As ArrayList = New ArrayList()
        With lcFields
            .Add("DpStatus= " & DPSTATUS_INSERT)
            .Add("actualdpid=" & Firms)
            .Add("LdGroupCode=" & leZonalCode.EditValue)
            .Add("RegionCode=" & ctxtRegionCode.Text)
            .Add("RegionName=" & ctxtRegionName.Text)
            .Add("Add1=" & ctxtAdd1.Text)
            .Add("Add2=" & ctxtAdd2.Text)
            .Add("Add3=" & ctxtAdd3.Text)
            .Add("LastEditedBy=" & mCucat)
        End With
        Dim lCResponseValue = moZensatroBIZ.moMasterModule.CreateRecords("CDSLRegionTab", lcFields, gcUserName, gcMachineId, gaDpIdList(0), 1)
        Dim cStatusCodeVariId() = Split(lCResponseValue, "_") 'Issue No 10877
        ' Success case: a response of "0_Saved " yields GetRetval "Saved".
        If lCResponseValue.Substring(0, 2) = "0_" Then 'Issue No 10877
            cStatusCodeVariId = Split(lCResponseValue, "_")
            GetRetval = cStatusCodeVariId(1).Trim
        ElseIf lCResponseValue.Contains(CTRL_VALIDATION_ERR_PREFIX) Then
            cStatusCodeVariId = lCResponseValue.Split(vbLf)
            ' For validation errors, only the first line is used, starting six characters after
            ' the position where the prefix begins.
            GetRetval = cStatusCodeVariId(0).Substring(cStatusCodeVariId(0).IndexOf(CTRL_VALIDATION_ERR_PREFIX) + 6)
            ShowMessage(GetRetval, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            GetRetval = lCResponseValue
            ShowMessage(GetRetval, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        GetRetval = cStatusCodeVariId(1).Trim
        Return True
    End Function

    ''' <summary>
    ''' The control is typed as Object, so .Text is late-bound. Blank or whitespace-only text shows
    ''' the message as a tooltip beside the control and fails.
    ''' </summary>
    Private Function CompulsoryCheck(ByVal cntrlContainer As Object, ByVal cntrlDispName As String) As Boolean
        If cntrlContainer.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(cntrlContainer, cntrlDispName, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function

    'Check All the Compulsory Control that user should input
    Private Function CheckAllCompulsory() As Boolean

        ' Checks stop at the first failure, so only one tooltip appears. The duplicate-code check
        ' runs only after a region code is present and before the name is checked.
        If Not CompulsoryCheck(chkCboEditFirmNo, "Firm No should be entered.") Then Return False
        If Not CompulsoryCheck(leZonalCode, "Zonal Code should be entered.") Then Return False
        If Not CompulsoryCheck(ctxtRegionCode, "Region Code should be entered.") Then Return False

        If Not CheckCodeExist(Nothing) Then Return False
        If Not CompulsoryCheck(ctxtRegionName, "Region Name should be entered.") Then Return False
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Takes the separator-joined firm list and drops the final separator along with anything after
    ''' it. An empty list returns an empty string.
    ''' </summary>
    Private Function GetFirmDetails() As String
        Dim lcTemp = GetFirmNumber(GPS_COMMA, mCucat)
        If lcTemp.Equals(String.Empty) Then
            Return String.Empty
        End If
        lcTemp = lcTemp.Substring(0, lcTemp.LastIndexOf(GPS_COMMA))
        Return lcTemp
    End Function

    ''' <summary>
    ''' Used by the zonal code handlers to block choosing a zonal code until a firm is entered.
    ''' </summary>
    Private Function CheckToolTipBlank() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Firm Name should be entered.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If

    End Function

#End Region
#Region "IZensatroOperation_Implementation"
    ''' <summary>
    ''' Sequence 3 maps to the Find query (1); any other value, including the default 2, maps to the
    ''' display query (2).
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcQuery As String
        If lnQuerySeq.Equals(3) Then
            lcQuery = moCDSLRegion.getCDSLRegionMaster(pDpStActualDpId, 1, GPS_EMPT, GPS_EMPT, pnCDSL_LNCREN_FLAG)
        Else
            lcQuery = moCDSLRegion.getCDSLRegionMaster(pDpStActualDpId, 2, GPS_EMPT, GPS_EMPT, pnCDSL_LNCREN_FLAG)
        End If
        GetDisplayQuery = lcQuery
    End Function
    ''' <summary>
    ''' No value is assigned, so this returns Nothing, and the search form receives no order-by
    ''' text.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String
    End Function
    ''' <summary>
    ''' Reads the region code and firm of the focused row in the all-data grid and locates that
    ''' record through FindIndex.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim foundRows As System.Data.DataRow

        foundRows = grVWAllData.GetFocusedDataRow()

        Dim lcRegionCode = foundRows("RegionCode").ToString
        Dim lcfirmNo = foundRows("actualdpid").ToString

        FindIndex(String.Format("RegionCode='{0}'", lcRegionCode), lcfirmNo, True, True)
    End Sub
    ''' <summary>
    ''' Binds navigation to query 3, keyed on RegionCode and tied to the firm combo.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim strFieldName As String

        strFieldName = moCDSLRegion.getCDSLRegionMaster(pDpStActualDpId, 3, GPS_EMPT, GPS_EMPT, pnCDSL_LNCREN_FLAG)
        FillDNFillDisplay(strFieldName, New String() {"RegionCode"}, chkCboEditFirmNo, pnCDSL_LNCREN_FLAG)
    End Sub

#End Region
#Region "Form Level Events"

    Private Sub FrmCDSLRegionMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub
    ''' <summary>
    ''' The firm grid starts read-only; Frmedit switches editing back on.
    ''' </summary>
    Private Sub FrmCDSLRegionMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            GECheckEditable()
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Ignores negative row handles, rows whose AllowView is DBNull, and the case where mCucat is
    ''' GD_SelectAll or "17". Otherwise it reloads the current region code for the clicked firm.
    ''' </summary>
    Private Sub GRVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then Exit Sub
        If IsDBNull(grVwFirmDetails.GetRowCellValue(e.RowHandle, "AllowView")) Then Exit Sub 'Issue Numbr(3842, 3820)
        If mCucat = GD_SelectAll Or mCucat = "17" Then Exit Sub  'Issue Numbr(3842, 3820)
        Dim LNREGCD As String
        Dim StrNewId As Object

        StrNewId = grVwFirmDetails.GetRowCellValue(e.RowHandle, "actualdpid")

        LNREGCD = ctxtRegionCode.Text
        FindIndex(String.Format("RegionCode='{0}'", LNREGCD), StrNewId, False, True)

    End Sub

    ''' <summary>
    ''' Closing the firm popup reloads the zonal codes for the newly checked firms.
    ''' </summary>
    Private Sub CheckCBoEditFirmNos_ClosedPopup(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        FillleZonalCode(Nothing)
    End Sub

    ''' <summary>
    ''' Only shows the firm tooltip when the zonal popup opens; the result is not used to cancel the
    ''' popup.
    ''' </summary>
    Private Sub ctxtRegioncode_Enabled_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles leZonalCode.Popup
        Dim lnSubFamilyValid As Boolean
        lnSubFamilyValid = CheckToolTipBlank()
    End Sub

    Private Sub leZonalCode_KeyDown(sender As Object, e As KeyEventArgs) Handles leZonalCode.KeyDown
        ' Arrow keys would change the zonal value without opening the popup, so they are swallowed
        ' while no firm is entered.
        If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
            Dim lnSubFamilyValid As Boolean = CheckToolTipBlank()
            If Not lnSubFamilyValid Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub leZonalCode_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles leZonalCode.Properties.MouseWheel
        ' The wheel is left alone while the popup is open, where it scrolls the list; otherwise it
        ' is blocked while no firm is entered.
        If leZonalCode.IsPopupOpen Then Exit Sub
        Dim lnSubFamilyValid As Boolean = CheckToolTipBlank()
        If Not lnSubFamilyValid Then
            DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
        End If
    End Sub

#End Region

#Region "IZensatroOperation implementation"
    'Save Display Query Method
    Private Sub FrmSave() Implements IZensatroOperation.frmSave
        ' msgBoxResult comes from the menu bar's confirmation. Yes validates and saves, No
        ' discards through CommonAfterOperation, and Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Yes Then
            If CheckAllCompulsory() = False Then Exit Sub
            Dim lcReturnValue = String.Empty
            If AssignValuetoFields(lcReturnValue) = False Then
                Exit Sub
            Else
                ' Failure messages are already shown inside AssignValuetoFields, so only the
                ' success text is shown here.
                ShowMessage(lcReturnValue, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            End If
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub

    'Add Method    
    Private Sub Frmadd() Implements IZensatroOperation.frmAdd
        ' Unlocks the form for a new record, clears the firm grid and the checked firms, and then
        ' reloads the zonal list for the now-empty firm selection.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtRegionCode.Enabled = True
        grConFirmDetails.DataSource = Nothing
        Me.chkCboEditFirmNo.Enabled = True : ClearCheckedListBox(chkCboEditFirmNo)

        chkCboEditFirmNo.Focus()
        FillleZonalCode(Nothing)
    End Sub

    'Browse Method
    Private Sub FrmBrowse() Implements IZensatroOperation.frmBrowse
        Dim lcQuery As String = GetDisplayQuery(2)
        Dim lcBrowForm As New FrmCommonBrowse
        With lcBrowForm
            .pcBrowFormCap = "Browse for " & Me.Text
            .pcColWidth = "0;10" 'RMS Issue No 12175
            .Width = 1000
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "RegionCode"
            ' The handler is attached only for the dialog's lifetime and removed below.
            .mbmultivalue = True : AddHandler lcBrowForm.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim lcRetVal As DialogResult = .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then
                Exit Sub
            End If
        End With
        Dim lnResultCode() As String
        lnResultCode = Split(lcBrowForm.pcBrowRetString, GPS_COMMA)
        If lnResultCode.Count > 0 Then
            ' The firm and region code come from the browse grid's focused row, not from the
            ' returned string; that string only has to be present.
            Dim lnm1 As Object = lcBrowForm.grvwBrowse.GetRowCellValue(lcBrowForm.grvwBrowse.FocusedRowHandle, "actualdpid")
            Dim lnm2 As Object = lcBrowForm.grvwBrowse.GetRowCellValue(lcBrowForm.grvwBrowse.FocusedRowHandle, "RegionCode")
            Dim lcstr1 = "RegionCode='" & lnm2 & GPS_BLANK & "'"
            FindIndex(lcstr1, lnm1, True, False)
        End If
        RemoveHandler lcBrowForm.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged : lcBrowForm = Nothing

    End Sub

    'Delete Method
    Private Sub FrmDelete() Implements IZensatroOperation.frmDelete
        ' Uses the same field submission as Save. On success the form is reset and any returned
        ' text is shown.
        Dim lcReturnValue As String = String.Empty
        'Delete Records

        If AssignValuetoFields(lcReturnValue) = True Then
            CommonAfterOperation(grVwFirmDetails)
            If Not lcReturnValue.Equals(String.Empty) Then
                Dim lnTmp As DialogResult = ShowMessage(lcReturnValue, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            End If
        End If

    End Sub

    'Edit Method
    Private Sub Frmedit() Implements IZensatroOperation.frmEdit
        ' Locks the key fields (region code, firm and zonal code) so that only the name, addresses
        ' and firm grid can change.
        ctxtRegionCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        Me.chkCboEditFirmNo.Enabled = False
        leZonalCode.Enabled = False
        ctxtRegionName.Focus()

    End Sub

    'Find Method
    Private Sub FrmFind() Implements IZensatroOperation.frmFind
        Dim lcQuery As String = GetDisplayQuery(3)
        ' In this mode the Find query is decrypted, and only the text before the first GPS_UNDE
        ' separator is kept as SQL.
        If pnCDSL_LNCREN_FLAG = Runcreen Then
            lcQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(lcQuery, DB_ENC_IV)
            Dim myarray() As String = Split(lcQuery, GPS_UNDE)
            lcQuery = myarray(0)
        End If
        Dim lcSearchForm As New frmCommonSearch
        With lcSearchForm
            .pcSearchFormCap = "Find for " & Me.Text
            .pcColWidth = "0;25;35"
            .Height = 348
            .Width = 850
            .SearchSQL = lcQuery
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "Region Code;Firm No.;Region Name"
            AddHandler lcSearchForm.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim lcRetVal As DialogResult = .ShowDialog(Me)
        End With
        Dim lnResultCode() As String
        lnResultCode = Split(lcSearchForm.pcSearchRetString, GPS_EOGD)
        ' At least two parts mean a row was chosen. Parts 3 and 5 hold the region code and firm
        ' number in the search form's return layout.
        If lnResultCode.Count > 1 Then
            Dim lcstr1 = "RegionCode='" & lnResultCode(3) & GPS_BLANK & "'"
            FindIndex(lcstr1, lnResultCode(5), True, False)
        End If
        RemoveHandler lcSearchForm.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged : lcSearchForm = Nothing
    End Sub

    ''' <summary>
    ''' Export, refresh and exit are part of the interface but do nothing on this form.
    ''' </summary>
    Private Sub FrmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Private Sub FrmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Private Sub FrmExit() Implements IZensatroOperation.frmExit
    End Sub

#End Region

    ''' <summary>
    ''' DpShown is set three times in a row: for LD and NSDL with the matching region master form
    ''' types, and for CDSL with this instance. What each assignment keeps depends on DpShown's
    ''' setter.
    ''' </summary>
    Private Sub AssignRequiredDp() Implements IHasRequireAssignedDP.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.LD, GetType(frmLDRegionmaster))
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me)
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, GetType(FrmNSDLRegionMaster))
    End Sub

    ''' <summary>
    ''' Returns a role with empty strings tied to this form.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("", "", "", Me)
    End Function

End Class
