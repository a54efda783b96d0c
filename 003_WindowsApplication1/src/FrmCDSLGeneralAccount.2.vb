' Lets the menu bar add, edit, save, delete, browse and find general account records, routing each
' action through the IZensatroOperation methods to the matching On* handler. Queries and the
' save/delete procedure come from moHelper, which OnInitialise builds before anything else reads
' it. Browse, find and both grids end by building an AccountCode filter, with single quotes
' doubled, and passing it and a firm number to FindIndex. DisplayRecord loads every firm row for
' one account code and fills the header fields from one chosen row. Option Compare Text makes the
' plain string comparisons below case-insensitive, such as the firm match in DisplayRecord and the
' mCucat checks.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports CCMService.Entity.ZENSATRO.ModifiedEntities
Imports CCMService.Common.ZENSATRO.Entity
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity.ZENSATRO
Imports System.ComponentModel

''' <summary>
''' Account entry screen for either depository: CurrentDp picks the table, the menu parent, the code
''' length and the role names. Menu-bar actions reach it through IZensatroOperation.
''' </summary>
Public Class FrmCDSLGeneralAccount
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IChangeDepository, IOperationRole

    ''' <summary>
    ''' Created in OnInitialise and replaced on every depository change, so it always matches the
    ''' current depository; FillGroupCode, CallProcedure and GetDisplayQuery fail if called before
    ''' OnInitialise.
    ''' </summary>
    Private moHelper As FrmCDSLGeneralAccount_Helper = Nothing
    Public mcBranchCode As String = "H.O."

    ''' <summary>
    ''' Lnstr indexes the navigation rows in moDataTable and pFirmNo picks which firm's detail row
    ''' fills the header; with detail rows for firms 1, 2 and 3 and pFirmNo "2", lnIndex becomes 1.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional pFirmNo As String = Nothing)
        ' With an empty navigation list the method returns before clearing anything, so the
        ' controls keep their current contents.
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim lcDispQueryString As String = GetDisplayQuery()
        If moDataTable.Rows.Count > 0 Then
            ' ToUpper finds any "WHERE" in the helper query, so an existing filter is extended
            ' with "and" instead of starting a second Where.
            lcDispQueryString += IIf(lcDispQueryString.ToUpper.Contains("WHERE"), " and ", " Where ")
            lcDispQueryString += "  CACCOUNTCODE = '" & moDataTable.Rows(Lnstr)("AccountCode").ToString().Replace("'", "''") & "'"
        End If

        ' Controls are cleared before the detail query runs, so an account with no detail rows
        ' leaves the form blank.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        ClearCheckedListBox(chkCboEditFirmNo)

        Dim lodtRecDetail As DataTable = generalmodule.GetDataTable(lcDispQueryString)
        If lodtRecDetail.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            Dim lnIndex As Integer = 0
            If pFirmNo IsNot Nothing Then
                Dim SelectedBranch = (From dtrow In lodtRecDetail.Rows Where dtrow.item("FirmNumber") = pFirmNo Select dtrow).ToList()
                ' If no row has that firm number, lnIndex stays 0 and the first detail row is
                ' shown.
                If SelectedBranch.Count > 0 Then
                    lnIndex = lodtRecDetail.Rows.IndexOf(SelectedBranch.Item(0))
                End If
            End If
            ctxtAccountCode.Text = CheckForNull(Of String)(lodtRecDetail.Rows(lnIndex).Item("AccountCode"))
            ctxtAccountName.Text = CheckForNull(Of String)(lodtRecDetail.Rows(lnIndex).Item("AccountName"))
            leGroupCode.EditValue = CheckForNull(Of String)(lodtRecDetail.Rows(lnIndex).Item("GroupCode"))
            FillAndSetDpDetails(lodtRecDetail.Rows(lnIndex).Item("FirmNumber"))
            ' The grid receives the whole detail table, not just the chosen row.
            SetSelect(lodtRecDetail, grVwFirmDetails)
            grVwFirmDetails.RefreshData()
            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            FocusProperRow_GrvAlldata("AccountCode", ctxtAccountCode.Text, pFirmNo, Nothing, Nothing)
            ' Keeps the navigator in step with the record just shown.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' Runs on success and on a caught error alike, so the detail table is released either
            ' way.
            lodtRecDetail.Dispose()
            lodtRecDetail = Nothing
        End Try

    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        OnInitialise()
    End Sub

    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        AssignCurrentDp(pCurrentDp)
        ' The depository is assigned first because the GetProperValue choices made during
        ' OnInitialise depend on it.
        OnInitialise()
    End Sub

    Private Sub OnInitialise()
        ' GetProperValue takes a fallback, then the CDSL value, then the NSDL value, matching the
        ' CDSL 16 and NSDL 8 code lengths in SetMaxLength.
        mnuBarAutomate.mnuParentFrm = GetProperValue(Nothing, frmMenu.mnuCDSLGeneralAccount, frmMenu.mnuNSDLGeneralAccount)
        moHelper = New FrmCDSLGeneralAccount_Helper(Me)
        ' Must follow the helper's creation, because FillGroupCode reads moHelper.
        OnInitialiseChild()
        FillDNFillDisplay()
        generalmodule.SetGridFeatures(grVwFirmDetails)
    End Sub

    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        AssignForCodeExists()
        LayCtrlGenAcct.StyleController = StyleController
        FillGroupCode()
        ControlInfo.AssignControlInfo(Of CDSLGeneralAccount)(Me)
        SetMaxLength()
    End Sub
    Private Sub SetMaxLength()
        ' The CDSL code may be 16 characters and the NSDL code 8; CheckAccCodeLength enforces the
        ' NSDL limit again on save.
        ctxtAccountCode.Properties.MaxLength = CInt(GetProperValue(0, 16, 8))
    End Sub
    Private Sub AssignForEventHandler()
        ' Gives the base form references to the code, name and select-checkbox editors.
        TxtCode = ctxtAccountCode
        TxtName = ctxtAccountName
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub AssignForCodeExists()
        ' CheckCodeExist looks up this column in the depository's own table and names the record
        ' "General Account" in its messages.
        moCodeExistStruct.CodeColumnName = "CACCOUNTCODE"
        moCodeExistStruct.TableName = GetProperValue("", "tblgeneralacct@cmcdsllink", "tblgeneralacct@cmnsdllink")
        moCodeExistStruct.NameShown = "General Account"
    End Sub

    Private Sub OnLoad_CDSLGeneralAccount()
        ' The firm grid stays read-only until OnEdit enables it.
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    Private Sub FillGroupCode()
        Dim lcQuery As String = moHelper.FillGroupCode_Helper
        ' Clears the selection before rebinding so a value from the previous depository's list is
        ' not kept.
        leGroupCode.EditValue = Nothing
        leGroupCode.Properties.DataSource = generalmodule.GetDataTable(lcQuery).AsDataView
    End Sub

    ''' <summary>
    ''' The helper fills lcReturnMsg by reference; the caller decides whether to show it.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Return moHelper.CallProcedure_Helper(lcReturnMsg)
    End Function

    Private Function ValidateOnSave_Common(ByVal pControl As Object, ByVal pcMsg As String) As Boolean
        ' The control is late-bound, so any control with a Text property works; text that is only
        ' spaces counts as blank.
        If pControl.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pControl, pcMsg, SystemIcons.Exclamation.ToBitmap)
            Return False
        Else
            Return True
        End If
    End Function

    Private Function ValidateOnSave() As Boolean
        ' Checks stop at the first failure, which shows its own tooltip; the duplicate-code check
        ' runs only once the code is known to be non-blank.
        If Not ValidateOnSave_Common(chkCboEditFirmNo, "Select Dp Id To Save. ") Then Return False
        If Not ValidateOnSave_Common(ctxtAccountCode, "Account Code cannot be blank. ") Then Return False
        If Not CheckCodeExist(Nothing) Then Return False
        If Not ValidateOnSave_Common(ctxtAccountName, "Account Name cannot be blank. ") Then Return False
        If Not ValidateOnSave_Common(leGroupCode, "Group Code cannot be blank. ") Then Return False
        If Not CheckAccCodeLength() Then Return False
        Return True
    End Function
    Private Function CheckAccCodeLength() As Boolean
        ' Only NSDL is limited; for NSDL "ABCDEFGHI" trims to 9 characters and fails, while
        ' "ABCDEFGH" passes.
        If Not CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then Return True
        If Trim(ctxtAccountCode.Text).Length <= 8 Then Return True
        moCcmTooltip.ShowToolTip(ctxtAccountCode, "Account Code length greater than 8.", SystemIcons.Exclamation.ToBitmap)
        Return False
    End Function

    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        ' Always asks the helper for sequence 2, whatever lnQuerySeq is passed, so OnFind's
        ' request for 3 gets the same query.
        Return moHelper.GetDisplayQuery_Helper(2)
    End Function

    Public Overrides Function GetOrderBy() As String
        ' Shared by the navigator fill, browse and find so all list accounts in code order.
        GetOrderBy = " order by CACCOUNTCODE "
    End Function

    Public Overrides Sub FocusRowChanged(ByVal e As FocusedRowChangedEventArgs)

        Dim dr As DataRow
        Dim lcAccCode As String
        Dim lcFirmNo As String
        dr = grVWAllData.GetFocusedDataRow()
        lcAccCode = dr("AccountCode").ToString
        lcFirmNo = dr("FirmNumber").ToString
        ' The all-data grid's focused row supplies both the account code and the firm number, so
        ' the matching firm row is reselected.
        FindIndex(String.Format("AccountCode ='{0}'", lcAccCode.Replace("'", "''")), lcFirmNo, True, True)

    End Sub

    Public Overrides Sub FillDNFillDisplay()

        ' The navigator is keyed on AccountCode alone, so an account held by several firms appears
        ' through one key.
        Dim lcFillQuery As String = moHelper.FillDNFillDisplay_Helper() + GetOrderBy()
        Dim pcBRNFIELDS As String() = New String() {"AccountCode"}
        FillDNFillDisplay(lcFillQuery, pcBRNFIELDS, chkCboEditFirmNo)
    End Sub


    Private Sub FrmCDSLGeneralAccount_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub FrmCDSLGeneralAccount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            OnLoad_CDSLGeneralAccount()
        Finally

        End Try
    End Sub

    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles are not data rows, such as group or filter rows.
        If e.RowHandle < 0 Then Exit Sub
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then Exit Sub
        ' While a record is being inserted or updated, clicking a firm row does not navigate away.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub

        Dim lcFirmNo As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim AccCode As String = ctxtAccountCode.Text
        ' The account code comes from the text box, so only the firm changes.
        FindIndex(String.Format("AccountCode ='{0}'", AccCode.Replace("'", "''")), lcFirmNo, False, True)

    End Sub

    Private Sub OnSave()

        ' Yes validates and saves, No abandons the pending change through CommonAfterOperation,
        ' and Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If Not ValidateOnSave() Then
                Exit Sub
            End If
            Dim lcReturnMsg As String = String.Empty
            ' On failure the method returns without showing lcReturnMsg.
            If Not CallProcedure(lcReturnMsg) Then
                Exit Sub
            Else
                generalmodule.ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                CommonAfterOperation(grVwFirmDetails)
            End If

        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
            'No Need to Write Code
        End If

    End Sub

    Private Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtAccountCode.Enabled = True
        leGroupCode.EditValue = Nothing
        leGroupCode.Enabled = True
        ' Unbinding the firm grid and clearing the firm list makes a new account start with no
        ' firms.
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()

    End Sub

    Private Sub OnBrowse()

        Dim lcSql As String = GetDisplayQuery() + GetOrderBy()
        Dim lcFirmNo As Object
        Dim lcAccCode As Object
        Dim lcFilter As Object
        Dim pcbrowsplit As String()

        Dim fmCommonBrowse As FrmCommonBrowse = New FrmCommonBrowse
        With fmCommonBrowse
            .pcBrowFormCap = "Browse : " + Me.Text
            ' One width for each of the five result columns.
            .pcColWidth = "80,80,80,150,80"
            .pcBrowQuery = lcSql
            .pcBrowseInputString = GetProperValue("", "ndpid", "Cdpid") & ",CACCOUNTCODE,CACCOUNTNAME,"
            .mbmultivalue = True
            ' The browse grid reuses this form's DataSourceChanged handler; it is removed on both
            ' the cancel and the selection path.
            AddHandler fmCommonBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)
            ' Nothing means the dialog closed without a choice.
            If .pcBrowRetString Is Nothing Then
                RemoveHandler fmCommonBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
                .Dispose()
                Exit Sub
            End If
        End With
        pcbrowsplit = Split(fmCommonBrowse.pcBrowRetString, ",")
        ' Split always returns at least one element, and firm and account are read from the browse
        ' grid's focused row, not from the returned string.
        If pcbrowsplit.Count > 0 Then
            lcFirmNo = fmCommonBrowse.grvwBrowse.GetRowCellValue(fmCommonBrowse.grvwBrowse.FocusedRowHandle, "FirmNumber")
            lcAccCode = fmCommonBrowse.grvwBrowse.GetRowCellValue(fmCommonBrowse.grvwBrowse.FocusedRowHandle, "AccountCode")
            lcFilter = " AccountCode = '" & Convert.ToString(lcAccCode).Replace("'", "''") & "'"

            FindIndex(lcFilter, lcFirmNo, True, False)
        End If
        RemoveHandler fmCommonBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        fmCommonBrowse.Dispose()
        fmCommonBrowse = Nothing
    End Sub

    Private Sub OnFind()

        Dim lcSql As String = GetDisplayQuery(3)
        Dim fmCommonSearch As frmCommonSearch = New frmCommonSearch
        Dim pcsplit As String()
        Dim lcInput As String
        fmCommonSearch.pcSearchFormCap = "Find :" + Me.Text
        With fmCommonSearch
            .pcColWidth = "80,80,80,150,80"
            .Height = 348
            .Width = 850
            .SearchSQL = lcSql
            .OrderBy = GetOrderBy()
            ' Each search field is a label and a column joined by §, with fields separated by ¥;
            ' the DP id column is chosen per depository.
            .SearchFiledsList = "LD-DPID§" & "tblcompany." & GetProperValue("", "ndpid", "Cdpid") & "¥" & "LD-Group Code§CGROUPCODE¥" & "LD-Account Code§CACCOUNTCODE¥" & "LD-Account Name§CACCOUNTNAME "
            AddHandler fmCommonSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)
        End With

        pcsplit = Split(fmCommonSearch.pcSearchRetString, "¥")
        If pcsplit.Count > 1 Then
            ' Element 2 of the returned string is used as the account code and element 4 as the
            ' firm number.
            lcInput = " AccountCode = '" & pcsplit(2).Replace("'", "''") & "'"
            FindIndex(lcInput, pcsplit(4), True, False)
        End If
        RemoveHandler fmCommonSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        fmCommonSearch.Dispose()
        fmCommonSearch = Nothing
    End Sub

    Private Sub OnDelete()
        Dim lcReturnMsg As String = String.Empty
        ' The form is reset only when the procedure succeeds, but any message it returns is shown
        ' on both outcomes.
        If CallProcedure(lcReturnMsg) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lcReturnMsg.Equals(String.Empty) Then
            generalmodule.ZensatroShowMessage(lcReturnMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If
    End Sub

    Private Sub OnEdit()

        ' Editing keeps the code, group and firm selection fixed, leaving the name and the firm
        ' grid editable.
        ctxtAccountCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        leGroupCode.Enabled = False
        chkCboEditFirmNo.Enabled = False
        ctxtAccountName.Focus()

    End Sub

#Region "IZensatroOperation Interface Implementation"
    ''' <summary>
    ''' The menu bar calls these members; each forwards to the matching On* handler.
    ''' </summary>
    Private Sub frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub

    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub

    Private Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Private Sub IZensatroOperation_frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Private Sub IZensatroOperation_frmExit() Implements IZensatroOperation.frmExit

    End Sub
#End Region

#Region "IChangeDepository Interface Implementation"
    Private Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me, "CDSL General Account")
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me, "NSDL General Account")
    End Sub

    Private Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        ' Rerunning OnInitialise rebuilds the helper, menu parent, code table, code length, group
        ' list and navigator for the new depository.
        OnInitialise()
    End Sub

#End Region

#Region "IOperationRole Interface Implementation"
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Role names differ per depository; for any other value the function returns Nothing.
        If CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
            Return New CCMRole("cdslGeneralAcountAdd", "cdslGeneralAcountEdit", "cdslGeneralAcountDel", Me)
        ElseIf CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then
            Return New CCMRole("nsdlGeneralAccountAdd", "nsdlGeneralAccountEdit", "nsdlGeneralAccountDel", Me)
        End If
    End Function
#End Region

End Class
