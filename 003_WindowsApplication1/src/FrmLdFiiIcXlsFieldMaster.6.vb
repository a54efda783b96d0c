' Drives a client code master form whose menu operations arrive through IZensatroOperation and are
' passed on to private add, edit, save, delete, browse and find routines. Every query comes from
' moLDSDMasterDetails.getLdFiiIcXlsFieldMaster, and the sequence argument picks which one: 1 for
' find, 2 for display and browse, 8 for the firm dropdown. Record lookups all end in FindIndex
' with a filter on Client_code or fii_code. The three detail grids are locked and unlocked
' together, and lbFromCode is False only while FindIndex runs from the code boxes. Option Compare
' Text makes the = string comparisons here case-insensitive.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR.clsLdmasterdetails

Imports System.Text
Partial Public Class FrmLdFiiIcXlsFieldMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Builds every query this form runs, selected by the sequence number passed in.
    ''' </summary>
    Dim moLDSDMasterDetails As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Cleared just before and set again just after the FindIndex calls in the two code-box Tab
    ''' handlers.
    ''' </summary>
    Dim lbFromCode As Boolean

    ''' <summary>
    ''' Returns an empty string when the grid has no data source, and also when an exception is
    ''' handled. Otherwise it returns two strings joined by nine dashes. Rows (A,1,x) and (B,2,y)
    ''' give "A1B2---------AxBy".
    ''' </summary>
    Private Function GetFirmDetailsData() As String
        If grConDefaultValue_Exch.DataSource Is Nothing Then
            Return String.Empty
        End If
        Dim lcSbField As New StringBuilder
        Dim lcSbValue As New StringBuilder
        Dim lcReturnStr As String = String.Empty
        Try


            ' The DataView's Table is read, so every row is included, whatever filter the grid
            ' view applies.
            Dim ldtFirmData As DataTable = TryCast(grVwDefaultValue_Exch.DataSource, DataView).Table
            For Each lDr In ldtFirmData.Rows
                ' The & "" parts add nothing, so values follow each other with no delimiter.
                lcSbField.Append(lDr("Tag_Value") & "" & lDr("Tag_ExpValue") & "")
                lcSbValue.Append(lDr("Tag_Value") & "" & lDr("Tag_Options") & "")

            Next
            lcReturnStr = lcSbField.ToString + "---------" + lcSbValue.ToString
        Catch ex As Exception
            HandelException(ex, Nothing)
        Finally
            lcSbField = Nothing
            lcSbValue = Nothing
        End Try

        Return lcReturnStr
    End Function

    ''' <summary>
    ''' Empty table with the same three string columns that GetFirmDetailsData reads.
    ''' </summary>
    Private Function GetFirmDetailsSchema() As DataTable
        Dim lcTable As New DataTable
        lcTable.Columns.AddRange(New DataColumn() {New DataColumn("Tag_Value", GetType(String)),
                                                   New DataColumn("Tag_ExpValue", GetType(String)),
                                                   New DataColumn("Tag_Options", GetType(String))})
        Return lcTable
    End Function

    ''' <summary>
    ''' Reads Client_code and fii_code from the focused row of the all-data grid. Single quotes are
    ''' doubled so the value fits the filter literal: O'Neil becomes 'O''Neil'. Unlike the Tab
    ''' handlers, this handler does not upper-case the value before comparing it to
    ''' upper(trim(Client_code)).
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim ldrCurrentRow As DataRow = grVWAllData.GetFocusedDataRow()
        Dim lcClientName As String = ldrCurrentRow("Client_code").ToString()
        Dim lcFiiCode As String = ldrCurrentRow("fii_code").ToString()
        FindIndex(String.Format("upper(trim(Client_code)) = '{0}'", lcClientName.Replace("'", "''")), lcFiiCode, True, True)
    End Sub


    ''' <summary>
    ''' Sequence 8 query fills the firm checked combo, keyed on Client_code.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim lcQuery As String = moLDSDMasterDetails.getLdFiiIcXlsFieldMaster(CommonFunctionality, 8, "", "", "", 0, ReportingOracle)
        FillDNFillDisplay(lcQuery, {"Client_code"}, chkCboEditFirmNo, ReportingOracle)

    End Sub

    ''' <summary>
    ''' Columns are fitted only after the base class has loaded the rows.
    ''' </summary>
    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        grVWAllData.BestFitColumns()
    End Sub
    ''' <summary>
    ''' The base clear always runs. Returning to the selection tab and locking the grids happen only
    ''' when the key event reports the save key.
    ''' </summary>
    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        If Not CType(e, CcmKeyEventArgs).IsSaveKeyPressed Then Exit Sub
        TabCtrlSelection.SelectedTabPage = tabpgselection
        MakeEnableEditableOfAllControls(False)

    End Sub
    ''' <summary>
    ''' After any finished operation, the form goes back to the selection tab with read-only grids,
    ''' the same state Add and Edit start from.
    ''' </summary>
    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.CommonAfterOperation(grVwFirmDetails)
        TabCtrlSelection.SelectedTabPage = tabpgselection
        MakeEnableEditableOfAllControls(False)
    End Sub
    ''' <summary>
    ''' lnQuerySeq is ignored, so the same sequence 2 query as browse is always returned.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcQuery As String
        lcQuery = moLDSDMasterDetails.getLdFiiIcXlsFieldMaster(CommonFunctionality, 2, "", "", "", 0, ReportingOracle)
        Return lcQuery
    End Function
    Public Overrides Function GetOrderBy() As String
        Dim lcOrderBy As String
        Return lcOrderBy
    End Function


    Private Sub FrmLdFiiIcXlsFieldMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub FrmLdFiiIcXlsFieldMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Frm_ZENSATROOpeInit()
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Rows with negative handles (group or header rows) are ignored. Rows whose ACTION is "None"
    ''' are ignored too; Object.Equals is used here, so that check is case-sensitive. Lookups are
    ''' also skipped for the two user categories tested below.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(sender As Object, e As RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then Exit Sub
        If (grVwFirmDetails.GetRowCellValue(e.RowHandle, "ACTION")).Equals("None") Then
            Exit Sub
        End If
        If mCucat = CcmConstants.AUTH_USER Or mCucat = CcmConstants.HO_USER Then
            Exit Sub
        End If
        ' Despite its name, this holds the row's fii_code, which is passed as FindIndex's second
        ' argument. The filter takes the client code textbox instead.
        Dim lcClientName = grVwFirmDetails.GetRowCellValue(e.RowHandle, "fii_code")
        Dim lcFilter As String = ctxtClientCode.Text

        FindIndex(String.Format("upper(trim(Client_code)) = '{0}'", lcFilter.Replace("'", "''")), lcClientName, False, True)
    End Sub

    ''' <summary>
    ''' Only Tab is acted on; it moves the user to the selection tab's lookup.
    ''' </summary>
    Private Sub seProfileFormatNo_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles seProfileFormatNo.PreviewKeyDown
        If Not e.KeyCode.Equals(Keys.Tab) Then Exit Sub
        TabCtrlSelection.SelectedTabPage = tabpgselection
        leSelection.Focus()
    End Sub

    ''' <summary>
    ''' Captions are compared with =, so under Option Compare Text a difference in letter case still
    ''' matches.
    ''' </summary>
    Private Sub beAddRemRow_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles beAddRemRow.ButtonClick
        If e.Button.Caption = CcmConstants.SELECT_ALL Then
            SelectAllCheckedItems(True)
        ElseIf e.Button.Caption = CcmConstants.UNSELECT_ALL Then
            UnselectAll()
        End If
    End Sub

    ''' <summary>
    ''' Changing the segment re-runs the same selection refresh as closing the firm dropdown.
    ''' </summary>
    Private Sub cboEditSegment_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEditSegment.SelectedIndexChanged
        LeSelectionSelectedIndexChanged()
    End Sub

    ''' <summary>
    ''' The refresh runs on close rather than on each check, so it happens once per firm selection.
    ''' </summary>
    Private Sub chkCboEditFirmNo_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        LeSelectionSelectedIndexChanged()
    End Sub

    Private Sub grVwSelectionCriteria_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwSelectionCriteria.FocusedRowChanged
        ' Handles below zero are not data rows, so they have no DataRow to pass on.
        If e.FocusedRowHandle < 0 Then Exit Sub
        SelectionCriteriaBehaviorChange(CType(grVwSelectionCriteria, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedDataRow)
    End Sub

    Private Sub leSelection_TextChanged(sender As Object, e As EventArgs) Handles leSelection.TextChanged

        ' A blank lookup text leaves the current header caption untouched.
        If leSelection.Text.Trim.Equals(String.Empty) Then Exit Sub
        ctxtCaptionHeader.Text = CType(leSelection.GetColumnValue("CAPTION"), String)
    End Sub

    Private Sub FrmLdFiiIcXlsFieldMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Focus moves first and validation runs after, on every key press.
        seNextFocus(e)
        ValidateOnBlur(e)

    End Sub

    Private Sub repleSelection_EditValueChanged(sender As Object, e As EventArgs) Handles repleSelection.EditValueChanged
        CheckBoxEnterEvent(sender)
    End Sub

    Private Sub ctxtClientCode_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ctxtClientCode.PreviewKeyDown
        If Not e.KeyCode.Equals(Keys.Tab) Then Exit Sub
        ' ctxtClientName is passed to the validator. An invalid code is wiped on Tab.
        If Not ValidateJustAlphaNumerics(sender, ctxtClientName) Then sender.Text = String.Empty
    End Sub

    Private Sub ctxtProfileClientCode_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ctxtProfileClientCode.PreviewKeyDown
        If Not e.KeyCode.Equals(Keys.Tab) Then Exit Sub
        ' On Tab with a valid code, the lookup uses only the first firm of the comma-separated
        ' selection. With firms "101,102" and code "ab'c", the filter is upper(trim(Client_code))
        ' = 'AB''C' and 101 is passed. The box is emptied afterwards.
        If ValidateJustAlphaNumerics(sender, Nothing) Then
            Dim firmNoarray As String() = chkCboEditFirmNo.EditValue.ToString().Split(",")
            lbFromCode = False
            FindIndex(String.Format("upper(trim(Client_code)) = '{0}'", sender.Text.ToString().ToUpper().Replace("'", "''")), firmNoarray(0), False, True)
            lbFromCode = True
            sender.EditValue = String.Empty
        Else
            sender.Text = String.Empty


        End If

    End Sub

    Private Sub meMailBody_KeyDown(sender As Object, e As KeyEventArgs) Handles meMailBody.KeyDown
        ' Space opens the memo editor's popup; every other key is ignored here.
        If Not e.KeyCode.Equals(Keys.Space) Then Exit Sub
        meMailBody.ShowPopup()

    End Sub

#Region "Sub and Functions"  ' LD00000016
    ''' <summary>
    ''' Acts on the answer the menu bar dialog already holds. Yes runs Common, then grid and
    ''' category validation, then the save. Any failed step exits without resetting, so the user can
    ''' still correct the data. No discards the edits by resetting, and Cancel leaves the form as it
    ''' is.
    ''' </summary>
    Private Sub FrmSave()
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            Common()
            If Not IsDataGridValidate() Then Exit Sub
            Dim lcMsg As String = String.Empty

            If Not ValidateCategoryDetails() Then Exit Sub
            If Not ExeSaveAuthUnAuth(lcMsg) Then Exit Sub
            ShowMessageBox(lcMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
        End If
    End Sub

    Private Sub FrmAdd()
        'Set Enable of Common Controls
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)

        ctxtClientName.Enabled = False
        grconFirmDetails.DataSource = Nothing
        ' Only the selection criteria rows are removed; the DataView stays bound, so the grid
        ' keeps its columns.
        TryCast(grConSelectionCriteria.DataSource, DataView).Table.Rows.Clear()
        grConDefaultValue_Exch.DataSource = Nothing
        ClearGridSource(Nothing)

        MakeEnableEditableOfAllControls(True)

        TabCtrlSelection.SelectedTabPage = tabpgselection
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    ''' <summary>
    ''' Client code, segment and firm selection are locked, so the record's identity cannot change
    ''' while its details are edited.
    ''' </summary>
    Private Sub FrmEdit()
        ctxtClientCode.Enabled = False
        ctxtClientName.Enabled = False
        cboEditSegment.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        MakeEnableEditableOfAllControls(True)
    End Sub

    Private Sub frmBrowse()
        ' Multi-value browse over the sequence 2 query.
        Dim lcQuery As String = moLDSDMasterDetails.getLdFiiIcXlsFieldMaster(CommonFunctionality, 2, "", "", "", 0, ReportingOracle)

        Dim loBrowse As New FrmCommonBrowse
        With loBrowse
            .pcBrowFormCap = "Browse - " & Me.Text
            .pcColWidth = "50,30,30,40"
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "Select FII_Code,Fii_Name,Status"
            .mbmultivalue = True
            .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then Exit Sub
        End With

        Dim brwReturnValue() As String

        ' The return string is split on CcmConstants.PIPE_WITH_SPACE. The second piece goes into
        ' the fii_code filter without quotes, and the first piece is FindIndex's second argument.
        brwReturnValue = Split(loBrowse.pcBrowRetString, CcmConstants.PIPE_WITH_SPACE, , CompareMethod.Text)
        If brwReturnValue.Count > 0 Then
            Dim lcFindStr As String = "fii_code = " & brwReturnValue(1) & ""
            FindIndex(lcFindStr, brwReturnValue(0), True, False)
        End If


    End Sub
    ''' <summary>
    '''  Functionality to call search form for selected control
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmFind()
        ' Sequence 1 query. For Oracle it is decrypted first, and only the text before the first
        ' CcmConstants.PIPE_SPLIT is used as the search SQL.
        Dim lcQuery As String = moLDSDMasterDetails.getLdFiiIcXlsFieldMaster(CommonFunctionality, 1, "", "", "", 0, ReportingOracle)
        Dim frmSearch As New frmCommonSearch
        If ReportingOracle = CcmConstants.ORACLE_DB Then
            lcQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(lcQuery, "COMPANY_KEY_PLACEHOLDER")
            Dim lcQueryArray As String() = Split(lcQuery, CcmConstants.PIPE_SPLIT, , CompareMethod.Text)
            lcQuery = lcQueryArray(0)
        End If
        frmSearch.pcSearchFormCap = "Search - " & Me.Text
        With frmSearch
            .pcColWidth = "30,70"
            .Height = 348
            .SearchSQL = lcQuery
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "Code,Fii_Code,Fii_Name"

            .ShowDialog(Me)


        End With

        ' A search result needs at least two pipe-separated parts before a lookup runs; the second
        ' part forms the filter.
        Dim lcSplitArray() As String = Split(frmSearch.pcSearchRetString, "|", , CompareMethod.Text)
        If lcSplitArray.Count > 1 Then
            Dim lcFindStr As String = "fii_code = " & lcSplitArray(1) & ""
            FindIndex(lcFindStr, lcSplitArray(0), True, False)
        End If

    End Sub

    ''' <summary>
    ''' Delete goes through the same ExeSaveAuthUnAuth call as save. The form resets only on
    ''' success, but any message it returns is shown either way.
    ''' </summary>
    Private Sub FrmDelete()
        Dim lcMsg As String = String.Empty
        If ExeSaveAuthUnAuth(lcMsg) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lcMsg.Equals(String.Empty) Then
            ShowMessageBox(lcMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Keeps the three detail grids in one editable state: False after clear or completion, True on
    ''' Add and Edit.
    ''' </summary>
    Private Sub MakeEnableEditableOfAllControls(ByVal ArgBoolean As Boolean)
        grVwSelectionCriteria.OptionsBehavior.Editable = ArgBoolean
        grVwDefaultValue_Exch.OptionsBehavior.Editable = ArgBoolean
        grVwHeaderFooter.OptionsBehavior.Editable = ArgBoolean
    End Sub
    Private Sub IZensatroOperation_frmSave() Implements IZensatroOperation.frmSave
        FrmSave()
    End Sub

    Private Sub IZensatroOperation_frmAdd() Implements IZensatroOperation.frmAdd
        FrmAdd()
    End Sub

    Private Sub IZensatroOperation_frmBrowse() Implements IZensatroOperation.frmBrowse
        frmBrowse()
    End Sub

    Private Sub IZensatroOperation_frmDelete() Implements IZensatroOperation.frmDelete
        FrmDelete()
    End Sub

    Private Sub IZensatroOperation_frmEdit() Implements IZensatroOperation.frmEdit
        FrmEdit()
    End Sub

    Private Sub IZensatroOperation_frmFind() Implements IZensatroOperation.frmFind
        frmFind()
    End Sub

    ''' <summary>
    ''' Excel, Refresh and Exit menu operations have no effect on this form.
    ''' </summary>
    Private Sub IZensatroOperation_frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Private Sub IZensatroOperation_frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Private Sub IZensatroOperation_frmExit() Implements IZensatroOperation.frmExit

    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Identifies this form to the role system by module codes and caption.
        Return New CCMRole("LD", "LDCOM", "Client Code Master", Me)
    End Function

    Private Sub txtFamilyProfileCode_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles txtFamilyProfileCode.PreviewKeyDown
        If Not e.KeyCode.Equals(Keys.Tab) Then Exit Sub
        ' Same lookup as the profile client code Tab handler: first selected firm, upper-cased
        ' code, doubled quotes, and the box cleared afterwards.
        If ValidateJustAlphaNumerics(sender, Nothing) Then
            Dim firmNoarray As String() = chkCboEditFirmNo.EditValue.ToString().Split(",")
            lbFromCode = False
            FindIndex(String.Format("upper(trim(Client_code)) = '{0}'", sender.Text.ToString().ToUpper().Replace("'", "''")), firmNoarray(0), False, True)
            lbFromCode = True
            sender.EditValue = String.Empty
        Else
            sender.Text = String.Empty


        End If
    End Sub
End Class
