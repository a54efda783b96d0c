' A Windows form for keeping a family master record for the CDSL or NSDL depository: a family
' code, name, branch and address, plus a grid of firm rows that can be ticked. Moving through the
' record list, picking from the browse or find dialog, and clicking a grid row all lead to
' FindIndex, and DisplayRecord then loads the chosen row's details, decrypts each field into the
' editors, and refills the branch list and the grid. Save and delete are handed to
' FrmCDSLFamilymaster_Helper through PreCallProcedure, which passes back a message to show. Which
' query is used depends on the current depository and on whether GetDBLinkName matches
' DATABASE_LINK. In Debug mode, queries are decrypted, extended and encrypted again before they
' run. Option Compare Text makes = string comparisons in this file case-insensitive.
Option Compare Text
Imports TORVEDOR
Imports CCMService.Common
Imports System.Data
Imports CCMService.Entity
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports CCMDPBase


Public Class FrmCDSLFamilymaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IDpChange, IOperationRole
    ''' <summary>
    ''' Supplies query text through getCDSLFamilymaster, with a numeric selector: 5 or 6 for the
    ''' record list and 7 or 8 for branches, picked by the database-link check.
    ''' </summary>
    Private moCDSLFamilymaster As New clsCDSLMasterdetails
    ''' <summary>
    ''' Created in InitForm before AssignControlValue, which already calls into it; it also builds
    ''' the display queries and runs save and delete.
    ''' </summary>
    Private mosFrmCDSLFamilymaster_Helper As FrmCDSLFamilymaster_Helper = Nothing
    ''' <summary>
    ''' Holds the city, state and country editors. It is built in InitForm, and DisplayRecord and
    ''' SetLimitForAddressLine write to its text boxes, so both need it to exist first.
    ''' </summary>
    Friend moAddressCollection As LocationTrio = Nothing
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        InitForm()
    End Sub
    Public Sub New(ByVal pCurrentDp As DpDetail)
        MyBase.New()
        InitializeComponent()
        ' The depository is assigned before InitForm, so AssignRequiredDpForIHelp inside InitForm
        ' sees the right CurrentDp.
        AssignCurrentDp(pCurrentDp)
        InitForm()
    End Sub
    ''' <summary>
    ''' Lnstr is the index of the record in moDataTable and of the navigator position. pFirmNo, when
    ''' given, selects the result row whose AUTOGEN_YM equals it.
    ''' </summary>
    Public Overloads Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        ' With an empty record list the editors are left as they are, not cleared.
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        Else
            Dim lcSqlQuery As String = GetDisplayQuery()
            ' In Debug mode the stored query is encrypted and may carry a trailing part after
            ' GlobalCommandSeparator, so it is decrypted and only the first segment is kept,
            ' allowing the filter to be added to plain SQL.
            If mpcExecutionMode = OPERATION_MODE.Debug Then
                lcSqlQuery = CommonCryptoEngine.DecryptSql(lcSqlQuery, DecryptCommonKey)
                Dim lcSplitSql() As String = Split(lcSqlQuery, GlobalCommandSeparator)
                lcSqlQuery = String.Concat(New String() {lcSplitSql(0)})
            End If
            If moDataTable.Rows.Count > 0 Then
                ' Adds the firm-number filter with single quotes doubled, so a value O'Neil is
                ' written as O''Neil and the quoted literal stays closed.
                lcSqlQuery = lcSqlQuery & FOR_ROW_NO & Convert.ToString(moDataTable.Rows(Lnstr)(MASTER_FIRM_NO)).Replace("'", "''") & SUFFIX_QUOTE
            End If
            If mpcExecutionMode = OPERATION_MODE.Debug Then
                ' The separator and a random number are added back before the query is encrypted
                ' again. The plain and encrypted forms are both logged.
                mpcRandomnumber = Rnd()
                lcSqlQuery = lcSqlQuery & GlobalCommandSeparator & mpcRandomnumber
                Logger.WriteLog(LogCategory.StartUP, DebugSql & lcSqlQuery)
                lcSqlQuery = CommonCryptoEngine.EncryptSql(lcSqlQuery, CommonCryptKey)
                Logger.WriteLog(LogCategory.StartUP, "EncryptSql: " & lcSqlQuery)
            End If
            ' The editors are cleared before the query runs, so if it returns no rows the form is
            ' left blank.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)

            Dim MoDt As DataTable = getDataTable(lcSqlQuery, mpcExecutionMode)
            If MoDt.Rows.Count = 0 Then
                Exit Sub
            End If
            Try
                Dim lnMasterRecNo As Integer = 0
                Dim loMatchedRows As List(Of Object)
                ' Picks the first row whose AUTOGEN_YM matches pFirmNo, otherwise row 0. For
                ' AUTOGEN_YM values A, B, C and pFirmNo "b", the text compare matches B and
                ' lnMasterRecNo becomes 1.
                If pFirmNo IsNot Nothing Then
                    loMatchedRows = MoDt.Rows.Cast(Of Object).Where(Function(row) row.Item(AUTOGEN_YM) = pFirmNo).Select(Function(k) k).ToList()
                    If loMatchedRows.Count > 0 Then lnMasterRecNo = MoDt.Rows.IndexOf(loMatchedRows(0))
                End If

                ' Each stored column goes through Decryption. The pin code is decrypted as an
                ' Integer and then shown as text.
                ctxtFamilyCode.Text = Decryption(Of String)(MoDt.Rows(lnMasterRecNo)(MASTER_FIRM_NO))
                ctxtFamilyName.Text = Decryption(Of String)(MoDt.Rows(lnMasterRecNo)(MASTER_FIRM_NAME))
                ctxtAdd1.Text = Decryption(Of String)(MoDt.Rows(lnMasterRecNo)(PARAM_ADDRESS_LINE1))
                ctxtAdd2.Text = Decryption(Of String)(MoDt.Rows(lnMasterRecNo)(PARAM_ADDRESS_LINE2))
                ctxtAdd3.Text = Decryption(Of String)(MoDt.Rows(lnMasterRecNo)(PARAM_ADDRESS_LINE3))
                moAddressCollection.TxtEditCity.Text = Decryption(Of String)(MoDt.Rows(lnMasterRecNo)(PARAM_CITY))
                ntxtPinCode.Text = Decryption(Of Integer)(MoDt.Rows(lnMasterRecNo)(PARAM_PINCODE))
                moAddressCollection.TxtEditState.Text = Decryption(Of String)(MoDt.Rows(lnMasterRecNo)(PARAM_STATE))
                moAddressCollection.TxtEditCountry.Text = Decryption(Of String)(MoDt.Rows(lnMasterRecNo)(PARAM_COUNTRY))

                ' Branch details are loaded before leBranch is set, because FillBranchDetails sets
                ' EditValue to Nothing and replaces the data source. Setting the branch afterwards
                ' keeps the loaded value.
                FillAndSetDpDetails(CStr(MoDt.Rows(lnMasterRecNo)(AUTOGEN_YM)))
                FillBranchDetails()

                leBranch.EditValue = Decryption(Of String)(MoDt.Rows(lnMasterRecNo)(MASTER_BRANCH_CODE))
                ' The firm grid's tick marks come from the result rows. Focus moves to the pFirmNo
                ' row only when one was asked for.
                SetSelect(MoDt, grVwFirmDetails)
                If pFirmNo IsNot Nothing Then
                    FocusProperRow(pFirmNo, grVwFirmDetails)
                End If
                ' Keeps the all-data grid and the navigator position in step with the record just
                ' shown.
                FocusProperRow_GrvAlldata(MASTER_FIRM_NO, ctxtFamilyCode.Text, pFirmNo, Nothing, Nothing)
                mnuBarAutomate.DNFillDisplay.Position = Lnstr

            Catch ex As Exception
                ShowErrorMessage(ex, Me)
            Finally
                ' The result table is disposed even when filling the editors throws and the error
                ' is shown.
                MoDt.Dispose()
                MoDt = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The order matters: the helper is needed by AssignControlValue, and the address collection by
    ''' SetLimitForAddressLine. ChangeCurrentDp runs all of this again.
    ''' </summary>
    Private Sub InitForm()
        mosFrmCDSLFamilymaster_Helper = New FrmCDSLFamilymaster_Helper(Me)
        mnuBarAutomate.mnuParentFrm = GetProperValue(Nothing, My.Forms.frmZENSATRO.mnuCDSLFamily, My.Forms.frmZENSATRO.mnunsdlfamily)
        moAddressCollection = New LocationTrio(LayCtrlZonal, layitemCity, layitemState, layitemCountry, Depository.CDSL, Nothing)
        SetLimitForAddressLine()
        AssignControlValue()
        FillDNFillDisplay()
        SetGridViewAppearance(grVwFirmDetails)
    End Sub
    Private Sub AssignControlValue()
        BasicControlSetting()
        mosFrmCDSLFamilymaster_Helper.AssignForCodeExists()
        LayCtrlZonal.StyleController = StyleController
        AssignRequiredDpForIHelp()
    End Sub
    Private Sub AssignRequiredDpForIHelp()
        ' CDSL uses CDSLFamily_Help and NSDL uses NSDLFamily_Help, both with the CDSLFamily
        ' entity. Any other depository gets no help assigned.
        If CurrentDp.Equals(Depository.CDSL) Then
            AssignRequiredHelp(Of CDSLFamily, CDSLFamily_Help)(Me)
        ElseIf CurrentDp.Equals(Depository.NSDL) Then
            AssignRequiredHelp(Of CDSLFamily, NSDLFamily_Help)(Me)
        End If
    End Sub
    Private Sub SetLimitForAddressLine()
        ' City, state and country entries are each limited to 25 characters.
        moAddressCollection.TxtEditCity.Properties.MaxLength = 25
        moAddressCollection.TxtEditState.Properties.MaxLength = 25
        moAddressCollection.TxtEditCountry.Properties.MaxLength = 25
    End Sub
    Private Sub BasicControlSetting()
        ' Gives the base form the name editor and the grid's select check editor through its own
        ' fields.
        TxtName = ctxtFamilyName
        RepChkEdit = RepChkSelect
    End Sub
    ''' <summary>
    ''' Command, when given, is the branch filter. Otherwise the selected firm numbers from
    ''' GetFirmNumber are used. Selector 7 runs when GetDBLinkName equals DATABASE_LINK, and 8
    ''' otherwise.
    ''' </summary>
    Private Sub FillBranchDetails(Optional ByVal Command As String = Nothing)
        Dim lcBranchSQl As String = String.Empty
        If Command IsNot Nothing Then
            lcBranchSQl = Command
        Else
            lcBranchSQl = GetFirmNumber()
        End If
        Dim lsBranchDetails As String
        If GetDBLinkName() = DATABASE_LINK Then
            lsBranchDetails = moCDSLFamilymaster.getCDSLFamilymaster(Loginkey, 7, "", lcBranchSQl, mpcExecutionMode)
        Else
            lsBranchDetails = moCDSLFamilymaster.getCDSLFamilymaster(Loginkey, 8, "", lcBranchSQl, mpcExecutionMode)
        End If
        ' Clearing the value first means a branch from the previous firm selection is not kept
        ' against the new list.
        leBranch.EditValue = Nothing
        leBranch.Properties.DataSource = getDataTable(lsBranchDetails, mpcExecutionMode)
    End Sub
    Private Function PreCallProcedure(ByRef pcx As String) As Boolean
        Return mosFrmCDSLFamilymaster_Helper.CallProcedure_Helper(pcx)
    End Function
    ''' <summary>
    ''' Text that is empty or only spaces fails. The message is shown as a tooltip beside the
    ''' control and False is returned.
    ''' </summary>
    Private Function ValidateText(ByVal pControl As Object, ByVal pcErrorMessage As String) As Boolean
        If pControl.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pControl, pcErrorMessage, SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure, so only one tooltip shows.
    ''' CheckCodeExist runs only once the family code is known to be non-empty, and before the name
    ''' check.
    ''' </summary>
    Private Function ValidateEdittors() As Boolean
        If Not ValidateText(chkCboEditFirmNo, ERROR_INVALID_ID) Then Return False
        If Not ValidateText(leBranch, ERROR_INVALID_BRANCH_NAME) Then Return False
        If Not ValidateText(ctxtFamilyCode, ERROR_INVALID_FAMILY_CODE) Then Return False
        If Not CheckCodeExist(Nothing) Then Return False
        If Not ValidateText(ctxtFamilyName, ERROR_INVALID_FAMILY_NAME) Then Return False
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then Return False
        If Not PinCodeValidation(ntxtPinCode) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Opening or scrolling the branch list needs only a firm selection, so this check is lighter
    ''' than ValidateEdittors.
    ''' </summary>
    Private Function ValidateEdittorsForSelectBranch() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, ERROR_INVALID_ID, Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Cuts the text from the last Schema separator onward. With separator S, "F1SF2S" becomes
    ''' "F1SF2". An empty result is returned as it is.
    ''' </summary>
    Private Overloads Function GetFirmNumber() As String
        Dim lsFirmCode As String = GetFirmNumber(Schema, mCucat)
        If lsFirmCode.Equals(String.Empty) Then
            Return String.Empty
        End If
        lsFirmCode = lsFirmCode.Substring(0, lsFirmCode.LastIndexOf(Schema))
        Return lsFirmCode
    End Function
    ''' <summary>
    ''' Query sequence 2 is the default used for display and browse. frmFind asks for sequence 3.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return mosFrmCDSLFamilymaster_Helper.GetDisplayQuery_Helper(lnQuerySeq)
    End Function
    Public Overrides Function GetOrderBy() As String
        Dim grConOrderBy As String
        Return grConOrderBy
    End Function
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' Builds the same MASTER_FIRM_NO filter as browse and find, with quotes doubled, and
        ' passes the row's AUTOGEN_YM so FindIndex can pick the exact row.
        Dim ldr As DataRow = grVWAllData.GetFocusedDataRow()

        Dim lsFirmCode As String = ldr(MASTER_FIRM_NO).ToString()
        Dim lsAutoGen As String = ldr(AUTOGEN_YM).ToString()
        FindIndex(String.Format(MASTER_FIRM_NO & "='{0}'", lsFirmCode.Replace("'", "''")), lsAutoGen, True, True)
    End Sub
    Public Overrides Sub FillDNFillDisplay()

        Dim lscommand As String
        If GetDBLinkName() = DATABASE_LINK Then
            ' Selector 5 with the database link and 6 without. The result fills the navigator list
            ' and the firm checked combo, keyed on MASTER_FIRM_NO.
            lscommand = moCDSLFamilymaster.getCDSLFamilymaster(Loginkey, 5, "", "", mpcExecutionMode)
        Else
            lscommand = moCDSLFamilymaster.getCDSLFamilymaster(Loginkey, 6, "", "", mpcExecutionMode)
        End If
        FillDNFillDisplay(lscommand, {MASTER_FIRM_NO}, chkCboEditFirmNo, mpcExecutionMode)
    End Sub
    Private Sub FrmCDSLFamilymaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub

    Private Sub grViewDp_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles, such as group or header rows, are ignored, as are rows whose select
        ' cell holds the grayed value.
        If e.RowHandle < 0 Then Exit Sub
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, SELECT_DP_SCHEME).Equals(RepChkSelect.ValueGrayed) Then
            Exit Sub
        End If
        ' In the branch-number and branch-id modes, a row click does not change the displayed
        ' record.
        If mCucat = FRM_cucat_branchno Or mCucat = FRM_cucat_branchid Then Exit Sub
        Dim RowAutoGen As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, AUTOGEN_YM)
        Dim lsFirmNo As String = ctxtFamilyCode.Text
        FindIndex(String.Format(MASTER_FIRM_NO & "='{0}'", lsFirmNo), CStr(RowAutoGen), False, True)
    End Sub

    Private Sub chkCboEditFirmNo_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        ' Closing the firm dropdown reloads the branch list to match the new selection.
        FillBranchDetails()
    End Sub

    Private Sub leBranch_Validating(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leBranch.Popup
        Dim lBool As Boolean = ValidateEdittorsForSelectBranch()

    End Sub

    Private Sub leBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles leBranch.KeyDown
        ' Only Up and Down arrows are checked. They are swallowed when no firm is selected, so the
        ' branch cannot be stepped by keyboard.
        If e.KeyCode <> Keys.Up AndAlso e.KeyCode <> Keys.Down Then Exit Sub
        If Not ValidateEdittorsForSelectBranch() Then
            e.Handled = True
        End If
    End Sub
    Private Sub leBranch_MouseWheel(sender As Object, e As MouseEventArgs) Handles leBranch.Properties.MouseWheel
        ' With the popup open the wheel scrolls the list. Otherwise it is swallowed when no firm
        ' is selected.
        If leBranch.IsPopupOpen Then Exit Sub
        If Not ValidateEdittorsForSelectBranch() Then
            DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
        End If
    End Sub
    Private Sub ctxtFamilyCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtFamilyCode.KeyPress
        Dim lsAllowedSpecialChar As String = AllowedSpecialChars.COMMA_QUOTE_COLON
        ' Filters typed characters through the COMMA_QUOTE_COLON allowed set.
        moCcmValidation.ValidateSpecialChars(e, lsAllowedSpecialChar, True, False)
    End Sub

    Private Overloads Sub frmSave() Implements IZensatroOperation.frmSave
        ' msgBoxResult comes from the menu bar prompt. Yes validates and saves, No resets the form
        ' through CommonAfterOperation without saving, and Cancel leaves everything as it is.
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            If Not ValidateEdittors() Then Exit Sub
            Dim lscx = String.Empty
            ' lscx is filled ByRef with the message to show. A False return stops before the
            ' message and the reset.
            If Not PreCallProcedure(lscx) Then Exit Sub
            Dim ldlg As DialogResult = ShowMessageBox(lscx, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Me.CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            Me.CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub

    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        ' Enables the editors, empties the firm grid and clears the firm selection, so a new
        ' record starts blank.
        Call mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub
    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        Dim lscx As String = String.Empty
        ' The form is reset only when the delete succeeds. Any message returned is shown whether
        ' or not it succeeded.
        If PreCallProcedure(lscx) Then
            Me.CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lscx.Equals(String.Empty) Then

            Dim ldlg As DialogResult = ShowMessageBox(lscx, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        ' Locks the family code and firm selector while editing, leaving the name and the grid's
        ' select column editable.
        ctxtFamilyCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        Call ctxtFamilyName.Focus()
    End Sub

    Private Overloads Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        Dim pcBrowQuery As String = GetDisplayQuery()
        Dim RetDs As String()
        ' Runs the display query in a multi-select browse dialog. A Nothing return string means
        ' nothing was chosen.
        Dim pform As New FrmCommonBrowse
        With pform
            .pcBrowFormCap = "Find " & Me.Text
            .pcColWidth = "11,85,70,70"
            .Width = 1000
            .pcBrowQuery = pcBrowQuery
            .pcBrowseInputString = GetProperValue(("").ToString, FAMILY_MASTER_NO, FAMILY_CODE) & SUFFIX_TICK
            .mbmultivalue = True
            AddHandler pform.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim pcInt As Windows.Forms.DialogResult = .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then
                .Dispose()
                Exit Sub
            End If
        End With
        ' The focused browse row's AUTOGEN_YM and firm number, with quotes doubled, decide the
        ' record that FindIndex moves to.
        RetDs = Split(pform.pcBrowRetString, Schema)
        If RetDs.Count > 0 Then
            Dim msAutoGen As Object = pform.grvwBrowse.GetRowCellValue(pform.grvwBrowse.FocusedRowHandle, AUTOGEN_YM)
            Dim msFirmId As Object = pform.grvwBrowse.GetRowCellValue(pform.grvwBrowse.FocusedRowHandle, MASTER_FIRM_NO)
            Dim msFindIndexString As String = MASTER_FIRM_NO & EQUAL & "'" & Convert.ToString(msFirmId).Replace("'", "''") & "'"
            FindIndex(msFindIndexString, msAutoGen, True, False)
        End If
        ' The handler is removed again so the disposed dialog no longer calls into this form.
        RemoveHandler pform.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        pform.Dispose()
        pform = Nothing

    End Sub

    Private Overloads Sub frmFind() Implements IZensatroOperation.frmFind
        ' Uses query sequence 3 and, in Debug mode, keeps only the decrypted first segment, the
        ' same way DisplayRecord does.
        Dim lcDisplayQuery As String = GetDisplayQuery(3)
        If mpcExecutionMode = OPERATION_MODE.Debug Then
            lcDisplayQuery = CommonCryptoEngine.DecryptSql(lcDisplayQuery, DecryptCommonKey)
            Dim lcSplitSql() As String = Split(lcDisplayQuery, GlobalCommandSeparator)
            lcDisplayQuery = String.Concat(New String() {lcSplitSql(0)})
        End If
        Dim pform As New frmCommonSearch
        pform.pcSearchFormCap = "Find " & Me.Text
        With pform
            .pcColWidth = "11,26,58,18,18,18,18"
            .Height = 348
            .Width = 850
            .SearchSQL = lcDisplayQuery
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "(cboFirmno.text like '%small%' or Ldsliderbox.text like  '%small%' )" & FOR_ROW_NO & "(" & GetProperValue(("").ToString, FAMILY_MASTER_NO, FAMILY_CODE) & ")" & FOR_ROW_NO & MASTER_FIRM_NO & FOR_ROW_NO & FAMILY_MASTER_NAME & FOR_ROW_NO & PARAM_CITY & FOR_ROW_NO & _
                     PARAM_STATE & FOR_ROW_NO & PARAM_COUNTRY
            AddHandler pform.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)
        End With
        Dim RetDs As String()
        ' The search result is tab-separated. It is acted on only when it splits into more than
        ' one part, and the focused search row then supplies the code and AUTOGEN_YM for
        ' FindIndex.
        RetDs = Split(pform.pcSearchRetString, SuFFIX_TAB)
        If RetDs.Count > 1 Then
            Dim lsAutoGen As Object = pform.grvwSearch.GetRowCellValue(pform.grvwSearch.FocusedRowHandle, AUTOGEN_YM)
            Dim lsFamilyCode As Object = pform.grvwSearch.GetRowCellValue(pform.grvwSearch.FocusedRowHandle, MASTER_FIRM_NO)
            Dim pcx As Object = MASTER_FIRM_NO & EQUAL & "'" & Convert.ToString(lsFamilyCode).Replace("'", "''") & "'"
            FindIndex(pcx, lsAutoGen, True, False)
        End If
        RemoveHandler pform.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        pform.Dispose()
        pform = Nothing
    End Sub

    Private Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Private Overloads Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Private Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Sub AssignRequiredDp() Implements IDpChange.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me, c_CDSLFirmmaster)
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me, n_NSDLFamilyMaster)
    End Sub

    Public Sub ChangeCurrentDp() Implements IDpChange.ChangeCurrentDp
        ' Rebuilds helper, address controls, help and record list for the newly current
        ' depository.
        InitForm()
    End Sub
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Dim lcCCMRole As CCMRole
        ' The role is built from the CDSL or NSDL form constant. Any other depository gets no
        ' role.
        If CurrentDp.Equals(Depository.CDSL) Then
            lcCCMRole = New CCMRole(c_CDSLFirmmaster, c_CDSLFirmmaster, "D6433157E707435D92CCADFE75E75E8B", Me)
        ElseIf CurrentDp.Equals(Depository.NSDL) Then
            lcCCMRole = New CCMRole(n_NSDLFamilyMaster, n_NSDLFamilyMaster, "1E802407FA809BAB1E45563D38467C1B", Me)
        End If
        Return lcCCMRole
    End Function


End Class
