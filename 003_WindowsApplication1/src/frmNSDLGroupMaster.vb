' Maintains group master records: it loads a list of groups, shows one group's code, name, remarks
' and firm rows, and passes the toolbar commands (save, add, browse, find, delete, edit) through
' its interface implementations to private handlers. When the current family's depository type
' equals CDSL_DPTYPE, the display query is decrypted, cut back to the text before its first APPEND
' separator, given a group filter and a fresh random suffix, and then encrypted again before it
' runs. Save and delete both call GetInsertQuery, which sends the form's values as parameters to
' one request and splits the reply on SQL_Colon. Browse, Find, focus changes in the all-data grid
' and clicks on firm rows each end in FindIndex, with a group filter built from SQL_GRP_FROM and
' SQL_Pre_Post. FormSetting runs after InitializeComponent in both constructors, so the controls
' exist, and it runs again whenever the depository changes. Option Compare Text makes string
' comparisons that use = in this file ignore case.
Option Compare Text
Imports DevExpress.XtraTreeList.Columns
Imports CCMService
Imports CCMService.Common
Imports CCMService.[Interface]
Imports TORVEDOR.clsCommonProc
Imports System.Data.Common
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing.SystemIcons
Imports TORVEDOR.clsMenudetails
Imports TORVEDOR.Fam
Imports TORVEDOR.Extensions
Partial Public Class FrmNSDLGroupMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IDpOperation, IOperationRole, IMenuDetails
    ''' <summary>
    ''' Builds the display and fill queries through getNSDLGroupMaster, with sequence 1 for display
    ''' and sequence 2 for the navigator fill.
    ''' </summary>
    Dim nsdlgroupdmaster As New TORVEDOR.clsNSDLmasterdetails

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Call FormSetting()
    End Sub
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs before FormSetting, so whatever it assigns is already in place when FormSetting
        ' builds its queries.
        AssignCurrentDp(pCurrentDp)
        ' Add any initialization after the InitializeComponent() call.
        Call FormSetting()
    End Sub

    ''' <summary>
    ''' Lnstr is a row index into moDataTable and must be below its row count, because that lookup
    ''' happens outside the Try. pFirmNo chooses among the result rows that share the group code.
    ''' For example, if the rows come back as firms F1 and F2 and pFirmNo is F2, RowIndex becomes 1;
    ''' with no match it stays 0.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then Exit Sub

        Dim pcDisplayQuery As String = GetDisplayQuery()
        If CurrentFamily.DepositoryType = CDSL_DPTYPE Then
            ' Drops the earlier random suffix by keeping only the text before the first APPEND
            ' separator, so the group filter is added to the bare query.
            pcDisplayQuery = CommonCryptoEngine.DecryptSql(pcDisplayQuery, FAM_CDSL_DP_NO)
            Dim cSplit() As String = Split(pcDisplayQuery, SQL_Operator.APPEND, -1, CompareMethod.Text)
            pcDisplayQuery = String.Concat(cSplit(0))
        End If
        If moDataTable.Rows.Count > 0 Then pcDisplayQuery = pcDisplayQuery + SQL_Main_SubFam_Code_Pre_Pre & moDataTable.Rows(Lnstr).Item(SQL_Grp_Code_Field) & SQL_Pre_Post
        If CurrentFamily.DepositoryType = CDSL_DPTYPE Then
            ' Rnd returns a Single in [0,1). It is stored on CurrentFamily and appended after an
            ' APPEND separator, so each encrypted query differs even when the filter is the same.
            CurrentFamily.RandonValueForEncript = CStr(Rnd())
            pcDisplayQuery = pcDisplayQuery + SQL_Operator.APPEND + CurrentFamily.RandonValueForEncript
            Logger.WriteLog(LogCategory.TraceAll, "[DisplayRecord] [] Before entering CDS LIVE Record Query :" + pcDisplayQuery)
            pcDisplayQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(pcDisplayQuery, CDSL_DP_NO)
            Logger.WriteLog(LogCategory.TraceAll, "[DisplayRecord] [] Before entering CDS LIVE Record Query Encrpted :" + pcDisplayQuery)
        End If
        ' The controls are cleared before the fetch, so an empty result leaves the form blank.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        Dim pcDisplayDataTable As DataTable = GetDataTable(pcDisplayQuery, CurrentFamily.DepositoryType)
        If pcDisplayDataTable.Rows.Count = 0 Then
        Else
            Try
                Dim RowIndex As Integer = 0
                If Not pFirmNo Is Nothing Then
                    ' The result rows are untyped, so the firm comparison is late-bound, and only
                    ' the first matching row is used.
                    Dim selrow = (From d In pcDisplayDataTable.Rows Where d.Item(SQL_FIRMNO_FIELD) = pFirmNo Select d).ToList()
                    If selrow.Count > 0 Then RowIndex = pcDisplayDataTable.Rows.IndexOf(selrow(0))
                End If
                ctxtGroupCode.Text = CtypeEncOrNot(Of String)(pcDisplayDataTable.Rows(RowIndex).Item(SQL_Grp_Code_Field))
                ctxtGroupName.Text = CtypeEncOrNot(Of String)(pcDisplayDataTable.Rows(RowIndex).Item(SQL_grp_nm_trimmed))
                ctxtRemarks.Text = CtypeEncOrNot(Of String)(pcDisplayDataTable.Rows(RowIndex).Item(SQL_Remarks_Field))
                FillAndSetDpDetails(CStr(pcDisplayDataTable.Rows(RowIndex).Item(SQL_FIRMNO_FIELD)))
                SetSelect(pcDisplayDataTable, grVwFirmDetails)
                If Not pFirmNo Is Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)
                FocusProperRow_GrvAlldata(SQL_Grp_Code_Field, ctxtGroupCode.Text, pFirmNo)
                ' Keeps the navigator position in step with the row just shown.
                mnuBarAutomate.DNFillDisplay.Position = Lnstr
            Catch ex As Exception
                CCMException(ex, Me)
            Finally
                ' Runs even after CCMException has handled a failure, so the fetched table is
                ' always released.
                pcDisplayDataTable.Dispose()
                pcDisplayDataTable = Nothing
            End Try
        End If
    End Sub

    Private Sub FormSetting()
        ' Sets the parent menu first, then wires up the controls, then fills the navigator,
        ' because the fill relies on the wired-up firm picker.
        mnuBarAutomate.mnuParentFrm = CCMBars.mnuRepBarButtons.mnuMainFamily.mnuNSDLGroupMaster
        Initialization()
        FillDNFillDisplay()
        FindAvailabilityOfCheckEditColumn(grVwFirmDetails)

    End Sub
    Private Sub Initialization()
        AssignControlInCodeLess()
        AssignDisControlInCodelessInCDS()
        LayCtrlSubFamily.StyleController = StyleController
        Dim chkCmbEditDpID As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
        FillFirmDetails(chkCmbEditDpID)
        ' Runs after AssignControlInCodeLess, so the shared code-less list sees this form's code,
        ' name and checkbox controls.
        CodeLessCtrl.UpdateCodeLessList(Of CDSLGroup)(Me)
    End Sub

    ''' <summary>
    ''' Points the base-class slots at this form's own controls so that shared logic works on them.
    ''' </summary>
    Private Sub AssignControlInCodeLess()
        TxtCode = ctxtGroupCode
        TxtName = ctxtGroupName
        RepChkEdit = RepChkSelect
    End Sub

    ''' <summary>
    ''' Tells CheckCodeExist which table, code column and display name to use when it checks a group
    ''' code during validation.
    ''' </summary>
    Private Sub AssignDisControlInCodelessInCDS()
        With moCodeExistStruct
            .CodeColumnName = SQL_Grp_Code_Field
            .TableName = FAM_CDSL_GROUP_MASTER
            .NameShown = SQL_GRP_NAME
        End With
    End Sub
    ''' <summary>
    ''' The firm grid stays read-only until CmdEdit_Click makes it editable.
    ''' </summary>
    Private Sub DisableEditingForFirmGrid()
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub
    ''' <summary>
    ''' The first list entry names the request and each later entry joins a parameter prefix to its
    ''' value. A reply that starts with STR_ADD_MODE succeeds, and the second SQL_Colon-separated
    ''' piece, trimmed, comes back through poInserQuery. Any other reply is shown whole in a message
    ''' box and the function returns False. Both the save and delete handlers use this function.
    ''' </summary>
    Private Function GetInsertQuery(ByRef poInserQuery As String) As Boolean
        Dim paramList As New ArrayList
        Dim Result As Object
        Dim strres() As String
        With paramList
            .Add(STR_INSERT_NSDL_GRPMST)
            .Add(SQL_Param_Firm_No & Firms)
            .Add(SQL_Param_Group_Code & ctxtGroupCode.Text)
            .Add(SQL_Param_GRP_NAME & ctxtGroupName.Text)
            .Add(SQL_Param_Remarks & ctxtRemarks.Text.Trim())
            .Add(SQL_Param_Cucat & mCucat)
        End With
        Result = moporvider.ExecuteScaler(STR_REQ_DETAILS, paramList, SpCommandType, ProviderType, ConnectionStrings(0), 1)
        strres = Split(Result, SQL_Colon, -1, CompareMethod.Text)
        ' Result is an Object, so Substring is late-bound, and a reply shorter than two characters
        ' throws here.
        If Result.Substring(0, 2) = STR_ADD_MODE Then
            strres = Split(Result, SQL_Colon, -1, CompareMethod.Text)
            poInserQuery = strres(1).Trim()
        Else
            poInserQuery = Result
            Dim o = ShowMessageBox(poInserQuery, , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        poInserQuery = strres(1).Trim()
        Return True
    End Function
    ''' <summary>
    ''' Only tests for blank text, reading Text through late binding. On a blank value it shows a
    ''' tooltip on that control with the field name and an exclamation icon.
    ''' </summary>
    Private Function PerformSave(pcControltoFocusOn As Object, ByVal pcFeildName As String) As Boolean
        If pcControltoFocusOn.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pcControltoFocusOn, pcFeildName, Exclamation.ToBitmap(), , True)
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' The checks run in the order firm, code, code uniqueness, then name, and the first failure
    ''' stops the rest, so only one tooltip appears at a time.
    ''' </summary>
    Private Function CheckSpecificTextBoxBlank() As Boolean
        If Not PerformSave(chkCboEditFirmNo, SQL_FirmNo) Then Return False
        If Not PerformSave(ctxtGroupCode, SQL_GrCode) Then Return False
        If Not CheckCodeExist() Then Return False
        If Not PerformSave(ctxtGroupName, SQL_GRP_NAME) Then Return False
        Return True
    End Function
    Private Function GetFirms() As String
        Dim lcFirmNos As String = GetFirmNumber(SQL_Operator.APPEND, mCucat)
        If lcFirmNos.Equals(mBlank) Then Return mBlank
        ' Removes the last APPEND separator and anything after it, so "F1|F2|" becomes "F1|F2"
        ' when the separator is "|". If the list has no separator, LastIndexOf returns -1 and
        ' Substring throws.
        lcFirmNos = lcFirmNos.Substring(0, lcFirmNos.LastIndexOf(SQL_Operator.APPEND))
        Return lcFirmNos
    End Function

    Private Function CheckForgroupCdNameSelect() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(mBlank) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Please Check One Of The Firm To Be Added.",,, True)
            Return False
        End If
        Return True
    End Function

    Public Overrides Function GetDisplayQuery(Optional lnQuerySeq As Integer = 2) As String
        ' Always asks for sequence 1 whatever lnQuerySeq holds, so Find's call with 3 gets the
        ' same query as Browse.
        Return nsdlgroupdmaster.getNSDLGroupMaster(NSDL_GROUP_MASTER, 1, CurrentFamily.DepositoryType)
    End Function

    Public Overrides Function GetOrderBy() As String
        Return STR_ORDER_BY_2_CLM
    End Function

    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' Passes the firm number with both flags True, while a firm-row click passes False, True
        ' and Browse and Find pass True, False.
        Dim focusRow As DataRow = grVWAllData.GetFocusedDataRow()
        Dim lcGrpCode As String = focusRow(SQL_Grp_Code_Field).ToString
        Dim lcFirmNo As String = focusRow(SQL_FIRMNO_FIELD).ToString
        ' The group code goes into the same row filter that Browse and Find build for FindIndex.
        FindIndex(SQL_GRP_FROM & lcGrpCode & SQL_Pre_Post, lcFirmNo, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim lcDNFillQuery As String = nsdlgroupdmaster.getNSDLGroupMaster(NSDL_GROUP_MASTER, 2, CurrentFamily.DepositoryType)
        ' Uses the group code as the key column for the navigator and fills the firm picker from
        ' the same query.
        FillDNFillDisplay(lcDNFillQuery, New String() {SQL_Grp_Code_Field}, chkCboEditFirmNo, CurrentFamily.DepositoryType)
    End Sub

    Private Sub frmNSDLGroupMaster_Closed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This Finalize is For Clearing The Object
        Finalize()
    End Sub

    Private Sub frmNSDLGroupMaster_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Makes the firm grid read-only from the start, until Edit changes it.
            DisableEditingForFirmGrid()
        Finally

        End Try
    End Sub

    Private Sub grVwFirmDetails_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles are group or header rows, which have no firm value.
        If e.RowHandle < 0 Then Exit Sub
        ' Skip rows whose checkbox is not selected
        Dim selCheckbox = grVwFirmDetails.GetRowCellValue(e.RowHandle, TORVEDOR.Fam.SQL_CheckBox_Atch_Field)
        If selCheckbox.Equals("N") Then Exit Sub
        ' Dont put flag for invhid selection on Edit and Add mode
        If IsInAddOrEditMode Then Exit Sub

        ' The group code comes from the textbox rather than the grid, so the filter matches the
        ' record already on screen.
        Dim lcdpid As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, SQL_FIRMNO_FIELD)
        Dim lcGrpCode As String = ctxtGroupCode.Text
        FindIndex(SQL_GRP_FROM & lcGrpCode & SQL_Pre_Post, lcdpid, False, True)
    End Sub

#Region "Command Bar Button Events On Visible & Invisible "
    ''Save Record Details..
    Private Sub CmdSave_Click()
        ' Acts on the answer stored by the menu automation. Yes validates and saves, No drops the
        ' changes through CommonAfterOperation, and Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If Not CheckSpecificTextBoxBlank() Then Exit Sub
            Dim lcInserQuery As String = String.Empty
            If Not GetInsertQuery(lcInserQuery) Then Exit Sub
            ' On success the server's message is shown before the form resets.
            Dim displayMessage = ShowMessageBox(lcInserQuery, , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Empties the firm grid and checked list and focuses the firm picker first, which matches the
    ''' firm-first order of validation.
    ''' </summary>
    Private Sub CmdAdd_Click()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtGroupCode.Enabled = True
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    Private Sub CmdBrowse_Click()
        Dim BrowseSQL As String = GetDisplayQuery()
        Dim frmBrowse As New FrmCommonBrowse
        Dim cSplit() As String
        With frmBrowse
            .pcBrowFormCap = STR_BROWSE_CAP & Me.Text
            .pcColWidth = SEARCH_CAP_WIDTH
            .pcBrowQuery = BrowseSQL
            .pcBrowseInputString = STR_INVERT_COMMA & "NSDL Group Master" & STR_INVERT_COMMA
            .mbmultivalue = True
            ' The handler is attached before the dialog opens and removed after it closes, so the
            ' browse grid's data changes reach this form only while it is open.
            AddHandler frmBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim pcContinue As DialogResult = .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then .Dispose() : Exit Sub
        End With
        ' The second APPEND piece of the returned string is used as the group code. The firm
        ' number is read from the browse grid's focused row instead.
        cSplit = Split(frmBrowse.pcBrowRetString, SQL_Operator.APPEND, -1, CompareMethod.Text)
        If cSplit.Count > 0 Then
            Dim foundRowValue = frmBrowse.grvwBrowse.GetRowCellValue(frmBrowse.grvwBrowse.FocusedRowHandle, SQL_FIRMNO_FIELD)
            Dim lcDPDTL As String = SQL_GRP_FROM & cSplit(1) & SQL_Pre_Post
            FindIndex(lcDPDTL, foundRowValue, True, False)
        End If
        RemoveHandler frmBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        frmBrowse.Dispose()
        frmBrowse = Nothing
    End Sub

    Private Sub CmdFind_Click()
        Dim BrowseSQL As String = GetDisplayQuery(3)
        Dim cSplit() As String
        If CurrentFamily.DepositoryType = CDSL_DPTYPE Then
            ' Undoes the encryption in the same way as DisplayRecord, so the search form receives
            ' plain SQL without the random suffix.
            BrowseSQL = CCMService.Common.CommonCryptoEngine.DecryptSql(BrowseSQL, FAM_CDSL_DP_NO)
            cSplit = Split(BrowseSQL, SQL_Operator.APPEND, -1, CompareMethod.Text)
            BrowseSQL = String.Concat(cSplit(0))
        End If

        Dim frmSearch As New frmCommonSearch
        frmSearch.pcSearchFormCap = SEARCH_CAP & Me.Text
        With frmSearch
            .pcColWidth = SEARCH_CAP_WIDTH
            .Height = 348
            .Width = 850
            .SearchSQL = BrowseSQL
            .OrderBy = GetOrderBy()
            .SearchFiledsList = STR_SEARCHLIST
            AddHandler frmSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim pcContinue As DialogResult = .ShowDialog(Me)
        End With
        ' Piece 1 of the returned string is the group code and piece 4 is the firm number.
        cSplit = Split(frmSearch.pcSearchRetString, SQL_Split_Factor, -1, CompareMethod.Text)
        If cSplit.Count > 1 Then
            Dim lcDPDTL As String = SQL_GRP_FROM & cSplit(1) & SQL_Pre_Post
            FindIndex(lcDPDTL, cSplit(4), True, False)
        End If
        RemoveHandler frmSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        frmSearch.Dispose()
        frmSearch = Nothing
    End Sub

    ''Delete Record Details..
    Private Sub CmdDelete_Click()
        ' When GetInsertQuery fails it has already shown its own message, so this handler just
        ' exits.
        Dim daleteReturnString As String = String.Empty
        If GetInsertQuery(daleteReturnString) Then CommonAfterOperation(grVwFirmDetails) Else Exit Sub
        If Not daleteReturnString.Equals(mBlank) Then ShowMessageBox(daleteReturnString, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
    End Sub
    Private Sub CmdEdit_Click()
        ' The code and the firm picker are locked because they identify the record; only the name,
        ' remarks and firm grid stay editable.
        ctxtGroupCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtGroupName.Focus()
    End Sub
#End Region
#Region "Menu Implementation"
    ''' <summary>
    ''' Menu to be shown to the Name and Depositoray type 
    ''' </summary>
    ''' <returns>
    ''' Returns BarButtonItem of this form
    ''' </returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Returns the same bar button that FormSetting sets as mnuParentFrm.
            Return CCMBars.mnuRepBarButtons.mnuMainFamily.mnuNSDLGroupMaster
        End Get
    End Property
#End Region

#Region "IFormOperations Implementation"
    ''' <summary>
    ''' Each command is forwarded to its Cmd handler. Excel, Refresh and Exit are left empty, so
    ''' those commands do nothing on this form.
    ''' </summary>
    Private Sub frmSave() Implements IZensatroOperation.frmSave
        CmdSave_Click()
    End Sub
    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        CmdAdd_Click()
    End Sub
    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        CmdBrowse_Click()
    End Sub
    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        CmdDelete_Click()
    End Sub
    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        CmdEdit_Click()
    End Sub
    Private Sub frmFind() Implements IZensatroOperation.frmFind
        CmdFind_Click()
    End Sub
    Private Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub
    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub
    Private Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub
#End Region
#Region "Depository Implementation"
    Public Sub AssignRequiredDp() Implements IDpOperation.AssignRequiredDp
        ' Assigns DpShown first a CDSL detail that names the FrmCDSLGroupMaster type, and then an
        ' NSDL detail for this instance.
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, GetType(FrmCDSLGroupMaster), "CDSL Master..")
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me, "NSDL Master..")
    End Sub
    Public Sub ChangeCurrentDp() Implements IDpOperation.ChangeCurrentDp
        ' Re-runs the whole setup, so the menu, code-less wiring and navigator queries are rebuilt
        ' for the new depository type.
        FormSetting()
    End Sub
#End Region
#Region "IOperationRole Implementation"
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Returns a role for NSDL_GROUP_MASTER at LEVEL_D under STR_MAINTENANCE, linked to this
        ' form.
        Return New CCMRole(NSDL_GROUP_MASTER, LEVEL_D, STR_MAINTENANCE, Me)
    End Function
#End Region

End Class
