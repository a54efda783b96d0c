' Drives a depository voucher series master screen. Each query comes from moClsCDSLMasterdetails,
' where the mode argument (1, 2 or 3) picks the variant and every call passes the current DP head,
' financial start date and DP type. Grid and lookup events go through inherited helpers such as
' FindIndex, LookupFocusOperation and LookupValueChanged. Each interface operation (add, edit,
' save, delete, find, browse) hands off to a private case routine, and save reads msgBoxResult, so
' its value at call time decides what happens. Option Compare Text makes string comparisons here,
' including the mCucat mode checks, ignore case.
Option Compare Text

Imports TORVEDOR
Imports System.Windows.Forms.Control

Partial Public Class FrmCDSLVoucherSeriesMast
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IChangeDepository, IOperationRole

    ''' <summary>
    ''' Every query on this form is built through this object, and it is used without a null check,
    ''' so it must be assigned before any query or display fill runs.
    ''' </summary>
    Dim moClsCDSLMasterdetails As clsCDSLMasterdetails

    ''' <summary>
    ''' A sequence of 3 asks for mode 1 and any other value, including the default 2, asks for mode
    ''' 2. Find passes 3 and browse passes 2, so the two dialogs get different query variants.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Int32 = 2) As String
        If lnQuerySeq = 3 Then
            Return moClsCDSLMasterdetails.getCDSLVoucherSeriesMast(GencCDSLDPHead, 1, gcFinStartDate, "", "", "", "", "", gccurrenctCDSLDpType)
        Else
            Return moClsCDSLMasterdetails.getCDSLVoucherSeriesMast(GencCDSLDPHead, 2, gcFinStartDate, "", "", "", "", "", gccurrenctCDSLDpType)
        End If

    End Function


    ''' <summary>
    ''' Find assigns this to the search form's OrderBy, so returning Nothing leaves the search
    ''' without an explicit ordering.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String

        Return Nothing
    End Function

    ''' <summary>
    ''' Rebuilds the locate filter from the focused row's SERI and SEONO values and passes it to
    ''' FindIndex with that row's ID, so the detail area follows the grid selection.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim loDr As DataRow = grVWAllData.GetFocusedDataRow()

        Dim lcSrcStr As String = String.Format("SERI = '{0}' AND SEONO = '{1}' ", loDr.Item("SERI").ToString(), loDr.Item("SEONO").ToString())
        Dim lcId As String = loDr.Item("ID").ToString()
        FindIndex(lcSrcStr, lcId, True, True)
    End Sub
    ''' <summary>
    ''' Mode 3 supplies the firm list, and SERI and SEONO are the key columns passed with the
    ''' checked firm combo to the inherited fill routine.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim AllFirmno As String
        AllFirmno = moClsCDSLMasterdetails.getCDSLVoucherSeriesMast(GencCDSLDPHead, 3, gcFinStartDate, "", "", "", "", "", gccurrenctCDSLDpType)
        Dim lcSrcStr() As String = {"SERI", "SEONO"}
        FillDNFillDisplay(AllFirmno, lcSrcStr, chkCboEditFirmNo, gccurrenctCDSLDpType)
    End Sub
    Public Overrides Sub RepSelectValueChanging(ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
        SeriesRepSelectValueChanging(e)
    End Sub
    Private Sub FrmCDSLVoucherSeriesMast_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub FrmCDSLVoucherSeriesMast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The Finally block is empty and there is no Catch, so an exception from
            ' InitializeFormProperty still propagates out of Load.
            Call InitializeFormProperty()

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Locates the record for a clicked detail row, but builds the filter from the series code and
    ''' tag controls rather than from the clicked row, pairing them with that row's ID.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick

        Dim lcIdStr As String
        Dim code As String
        Dim codeSearchStr As String
        Dim Tag As String

        ' Negative handles are not data rows, such as group or filter rows, so there is nothing to
        ' look up.
        If e.RowHandle < 0 Then
            Exit Sub
        End If
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "CHECK").Equals("System.Windows.Forms.CheckState") Then
            Exit Sub
        End If

        ' Clicking is ignored while the form is in SAVE or ADD mode, so the record being entered
        ' is not replaced. With Option Compare Text, "save" or "Add" match as well.
        If mCucat = "SAVE" Or mCucat = "ADD" Then
            Exit Sub
        End If

        lcIdStr = CStr(grVwFirmDetails.GetRowCellValue(e.RowHandle, "ID"))
        code = ctxtSeriesCode.Text
        Tag = cboSeriesTag.Text
        codeSearchStr = String.Format("SERI = '{0}' AND SEONO = '{1}' ", code, Tag)
        FindIndex(codeSearchStr, lcIdStr, False, True)
    End Sub

    Private Sub chkCboEditFirmNo_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        ' An empty firm selection clears both branch and bank, so no branch or bank stays selected
        ' without a firm. Otherwise the branch lookup is refilled.
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            leBranch.EditValue = Nothing
            leBranch.Text = String.Empty
            leBank.EditValue = Nothing
            leBank.Text = String.Empty
        Else
            FillBrnLookupEdit(Nothing)
        End If


    End Sub

    ''' <summary>
    ''' Goes on only when LookupFocusOperation allows it, then resets the bank columns before the
    ''' value-change handling runs, so a new branch does not keep a bank from the old one.
    ''' </summary>
    Private Sub leBranch_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles leBranch.Closed
        If Not LookupFocusOperation("") Then
            Exit Sub
        End If
        BankEditFillEmptyColumn(Nothing, Nothing, Nothing)
        LookupValueChanged(False, "")
    End Sub

    Private Sub leBranch_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leBranch.Popup
        Call LookupFocusOperation("")
    End Sub

    ''' <summary>
    ''' Only Up, Down and Space get past the first test. Pressing A exits at once. Down runs
    ''' LeBrnKeyPressOperation, and if LookupFocusOperation then returns False the key is marked
    ''' handled, so the editor does not step to another branch. Space runs the keypress routine and
    ''' leaves without being marked handled.
    ''' </summary>
    Private Sub leBranch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leBranch.KeyDown
        Dim EditKeyDown As Boolean
        If Not (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down) AndAlso Not e.KeyCode.Equals(Keys.Space) Then
            EditKeyDown = True
        Else
            EditKeyDown = False
        End If
        If EditKeyDown Then
            Exit Sub
        End If
        If (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode.Equals(Keys.Space)) Then
            Dim booleaae As Boolean = LeBrnKeyPressOperation(False)
        End If
        If Not (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down) Then
            Exit Sub
        End If
        If LookupFocusOperation("") Then
            Exit Sub
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' The wheel is left alone while the popup is open so it scrolls the list. Otherwise it is
    ''' swallowed when the focus check fails, or runs the branch keypress routine when it passes.
    ''' </summary>
    Private Sub leBranch_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles leBranch.MouseWheel
        If leBranch.IsPopupOpen Then
            Exit Sub
        End If

        If Not LookupFocusOperation("") Then
            DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
        Else
            Dim prboolean As Boolean
            prboolean = LeBrnKeyPressOperation(False)
        End If
    End Sub
    Private Sub leBranch_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles leBranch.ButtonClick
        If Not LookupFocusOperation("") Then
            Exit Sub
        End If
        If Not LeBrnKeyPressOperation(False) Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The bank button needs both the focus check and the bank keypress check to pass before the
    ''' value-change handling runs.
    ''' </summary>
    Private Sub leBank_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles leBank.ButtonClick
        If Not LookupFocusOperation("") Then
            Exit Sub
        End If
        If Not LeBankKeyPressOperation() Then
            Exit Sub
        End If
        If leBranch.EditValue Is Nothing Then
            Dim BooleanF As Boolean = LookupValueChanged(False, "")
            Exit Sub

        Else
            LookupValueChanged(False, "")
        End If
    End Sub

    ''' <summary>
    ''' The bank keypress routine runs on popup only when the focus check allows it.
    ''' </summary>
    Private Sub leBank_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leBank.Popup
        If Not LookupFocusOperation("") Then
            Exit Sub
        End If
        LeBankKeyPressOperation()
    End Sub

    ''' <summary>
    ''' Unlike the branch editor, here a failed focus or bank check marks Up, Down or Space as
    ''' handled, and the value-change handling runs only when both checks pass.
    ''' </summary>
    Private Sub leBank_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leBank.KeyDown
        Dim EditKeyDown As Boolean

        If Not (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down) AndAlso Not e.KeyCode.Equals(Keys.Space) Then
            EditKeyDown = True
        Else
            EditKeyDown = False
        End If
        If EditKeyDown Then
            Exit Sub
        End If

        If Not LookupFocusOperation("") Then
            e.Handled = True
            Exit Sub
        End If
        If Not LeBankKeyPressOperation() Then
            e.Handled = True
            Exit Sub
        End If

        If (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode.Equals(Keys.Space)) Then
            Dim BooleanF As Boolean = LookupValueChanged(False, "")
        End If
        If Not (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down) Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same gating as the bank key handler: a failed check swallows the wheel event, and only a
    ''' pass reaches LookupValueChanged.
    ''' </summary>
    Private Sub leBank_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles leBank.MouseWheel
        If leBank.IsPopupOpen Then
            Exit Sub
        End If

        If Not LookupFocusOperation("") Then
            DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            Exit Sub
        End If
        If Not LeBankKeyPressOperation() Then
            DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            Exit Sub
        End If
        Dim BooleanF As Boolean = LookupValueChanged(False, "")
    End Sub

    ''' <summary>
    ''' Reacts only in add or edit mode, so loading a record for display does not change the bank
    ''' editor. Unchecking clears the bank value, and checking moves focus to the bank.
    ''' </summary>
    Private Sub chkCorrelateVoucher_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCorrelateVoucher.CheckedChanged

        If IsInAddOrEditMode = False Then
            Exit Sub
        End If
        leBank.Enabled = chkCorrelateVoucher.Checked
        If chkCorrelateVoucher.Checked = False Then
            leBank.EditValue = Nothing
        End If
        If chkCorrelateVoucher.Checked = True Then
            leBank.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Changing the series type text regenerates the series code.
    ''' </summary>
    Private Sub cboSeriesType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeriesType.TextChanged
        CreateSeriesCode()
    End Sub

    ''' <summary>
    ''' Picking a tag regenerates the tag part of the code.
    ''' </summary>
    Private Sub cboSeriesTag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeriesTag.SelectedIndexChanged
        CreateSeriesTagCode()
    End Sub

    ''' <summary>
    ''' On Yes, the save checks run first. AllAfterOperationOk then fills lcMsg, the message is
    ''' shown, and the grid is reset by CommonAfterOperation. No resets the grid without saving, and
    ''' Cancel does nothing.
    ''' </summary>
    Private Sub SeriesNoPopupOperation()

        Select Case msgBoxResult

            Case Windows.Forms.DialogResult.Yes
                If Not allBeforeOperationOk() Then
                    Exit Sub
                End If
                Dim lcMsg As String = String.Empty
                If Not AllAfterOperationOk(lcMsg) Then
                    Exit Sub
                End If
                MessgeBoxDisplayConfMessage(lcMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)

                CommonAfterOperation(grVwFirmDetails)

            Case Windows.Forms.DialogResult.No
                CommonAfterOperation(grVwFirmDetails)
            Case Windows.Forms.DialogResult.Cancel
        End Select

    End Sub

    ''' <summary>
    ''' Opens the common browse dialog with the mode-2 query and multi-value selection, and attaches
    ''' the detail grid's DataSourceChanged handler to the dialog grid while it is shown.
    ''' </summary>
    Private Sub FrmCDSLVoucherSeriesMast_browsecase()
        Dim pcSql As String
        Dim loBrowse As FrmCommonBrowse
        Dim lcRetArr() As String

        pcSql = GetDisplayQuery(2)
        loBrowse = New FrmCommonBrowse()
        loBrowse.pcBrowFormCap = "" & Text
        loBrowse.pcColWidth = ""
        loBrowse.Width = 1000
        loBrowse.pcBrowQuery = pcSql
        loBrowse.pcBrowseInputString = GetProperValue("", "", "") & "" & "" & ""
        loBrowse.mbmultivalue = True
        AddHandler loBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        loBrowse.ShowDialog(Me)
        ' When nothing is returned, the handler is detached and the dialog disposed before
        ' leaving, as on the normal path below, so the dialog's grid keeps no reference to this
        ' form's handler.
        If loBrowse.pcBrowRetString Is Nothing Then
            RemoveHandler loBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            loBrowse.Dispose()
            Exit Sub
        End If
        lcRetArr = Split(loBrowse.pcBrowRetString, "", -1, CompareMethod.Text)
        If lcRetArr.Count() > 0 Then
            ' The ID and key columns are read from the row focused in the dialog, not from the
            ' returned string, and FindIndex then moves to that record.
            Dim loId As Object = loBrowse.grvwBrowse.GetRowCellValue(loBrowse.grvwBrowse.FocusedRowHandle, "ID")
            Dim loSeri As Object = loBrowse.grvwBrowse.GetRowCellValue(loBrowse.grvwBrowse.FocusedRowHandle, "SERI")
            Dim loSeono As Object = loBrowse.grvwBrowse.GetRowCellValue(loBrowse.grvwBrowse.FocusedRowHandle, "SEONO")
            Dim lcSrcStr As String = String.Format("", loSeri, loSeono)
            FindIndex(lcSrcStr, CStr(loId), True, False)
        End If
        RemoveHandler loBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        loBrowse.Dispose()
        loBrowse = Nothing
    End Sub
    ''' <summary>
    ''' AllAfterOperationOk carries out the delete and fills the message. The grid is reset only on
    ''' success, but any non-empty message is shown whether it succeeded or not.
    ''' </summary>
    Private Sub FrmCDSLVoucherSeriesMast_deletecase()

        Dim lcFLdClNmStr As String = String.Empty

        If AllAfterOperationOk(lcFLdClNmStr) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If (Not lcFLdClNmStr.Equals(String.Empty)) Then
            MessgeBoxDisplayConfMessage(lcFLdClNmStr, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Unlocks the form and clears the fields for a new series. Setting Checked raises
    ''' CheckedChanged, but that handler leaves unless the form is in add or edit mode, so the bank
    ''' enable state is set explicitly on the next line.
    ''' </summary>
    Private Sub FrmCDSLVoucherSeriesMast_addcase()
        moLdcommFunc.LD_EnableChange(Me, True)
        ctxtSeriesCode.Enabled = True
        grConFirmDetails.DataSource = Nothing
        chkCorrelateVoucher.Checked = False
        leBank.Enabled = chkCorrelateVoucher.Checked
        leBank.EditValue = Nothing
        dteSeriesDate.Text = String.Empty
        chkCboEditFirmNo.Enabled = True
        ' The firm selection is cleared and focused first because branch choices depend on it, and
        ' the branch lookup is then refilled.
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        FillBrnLookupEdit(Nothing)

    End Sub
    ''' <summary>
    ''' The series code, firm and branch are locked in edit mode while the detail grid becomes
    ''' editable. The bank stays usable only when voucher correlation is checked.
    ''' </summary>
    Private Sub FrmCDSLVoucherSeriesMast_editcase()
        ctxtSeriesCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        leBank.Enabled = chkCorrelateVoucher.Checked
        chkCboEditFirmNo.Enabled = False
        leBranch.Enabled = False
        ' A blank bank resets the bank columns so no stale values stay behind.
        If leBank.Text.Trim.Equals(String.Empty) Then
            BankEditFillEmptyColumn(Nothing, Nothing, Nothing)
        End If
        ctxtSeriesDesc.Focus()
    End Sub

    Private Sub FrmCDSLVoucherSeriesMast_findcase()
        Dim pcSql As String
        Dim loSearch As frmCommonSearch
        Dim lcRetArr() As String
        Dim lcSqlArr() As String

        ' Uses the mode-3 query. For a blank DP type the query goes through DecryptSql and only
        ' the first element of the split is kept.
        pcSql = GetDisplayQuery(3)
        If gccurrenctCDSLDpType = "" Then
            pcSql = CCMService.Common.CommonCryptoEngine.DecryptSql(pcSql, "")
            lcSqlArr = Split(pcSql, "", -1, CompareMethod.Text)
            pcSql = lcSqlArr(0) & String.Empty
        End If
        loSearch = New frmCommonSearch()
        loSearch.pcSearchFormCap = "" & Text
        loSearch.pcColWidth = ""
        loSearch.Height = 348
        loSearch.Width = 850
        loSearch.SearchSQL = pcSql
        loSearch.OrderBy = GetOrderBy()
        loSearch.SearchFiledsList = "" & GetProperValue("", "", "") & "" & "" & "" & "" & "" & ""
        AddHandler loSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        loSearch.ShowDialog(Me)
        ' Elements 1, 3 and 5 of the returned string are read, so any result with more than one
        ' element must split into at least six pieces. Element 5 is used as the record ID.
        lcRetArr = Split(loSearch.pcSearchRetString, "", -1, CompareMethod.Text)
        If lcRetArr.Count() > 1 Then
            Dim lcSrcStr As String = String.Format("", lcRetArr(1), lcRetArr(3))
            FindIndex(lcSrcStr, lcRetArr(5), True, False)
        End If
        RemoveHandler loSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        loSearch.Dispose()
        loSearch = Nothing
    End Sub

    ''' <summary>
    ''' Save goes through the dialog-result flow, so msgBoxResult decides whether anything is
    ''' written.
    ''' </summary>
    Private Sub FrmCDSLVoucherSeriesMast_save() Implements IZensatroOperation.frmSave
        Call SeriesNoPopupOperation()
    End Sub
    Private Sub FrmCDSLVoucherSeriesMast_Add() Implements IZensatroOperation.frmAdd
        FrmCDSLVoucherSeriesMast_addcase()
    End Sub
    Private Sub FrmCDSLVoucherSeriesMast_Browse() Implements IZensatroOperation.frmBrowse
        FrmCDSLVoucherSeriesMast_browsecase()
    End Sub
    Private Sub FrmCDSLVoucherSeriesMast_Delete() Implements IZensatroOperation.frmDelete
        FrmCDSLVoucherSeriesMast_deletecase()
    End Sub
    Private Sub FrmCDSLVoucherSeriesMast_Edit() Implements IZensatroOperation.frmEdit
        FrmCDSLVoucherSeriesMast_editcase()
    End Sub
    Private Sub FrmCDSLVoucherSeriesMast_Find() Implements IZensatroOperation.frmFind
        FrmCDSLVoucherSeriesMast_findcase()
    End Sub
    Private Sub FrmCDSLVoucherSeriesMast_Excel() Implements IZensatroOperation.frmExcel
    End Sub
    Private Sub FrmCDSLVoucherSeriesMast_refresh() Implements IZensatroOperation.frmRefresh
    End Sub
    Private Sub FrmCDSLVoucherSeriesMast_exit() Implements IZensatroOperation.frmExit
    End Sub

    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me, "F_FRMMSTSCHEME_VIEW")
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me, "F_FRMMSTSCHEME_VIEWDP")
    End Sub
    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        CurrentDpChanged()
    End Sub
    ''' <summary>
    ''' The role is chosen from CurrentDp: CDSL uses the non-DP codes and NSDL the codes ending in
    ''' DP. Any other depository returns Nothing, which callers must handle.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        If CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
            Return New CCMRole("M_MSTVER_DP_SERIES_H", "F_FRMMSTSCHEME_VIEW", "F_FRMMSTSCHEME_VIEW_E", Me)
        ElseIf CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then
            Return New CCMRole("M_MSTVER_DP_SERIES_DP_H", "F_FRMMSTSCHEME_VIEWDP", "F_FRMMSTSCHEME_VIEWDP_E", Me)
        End If
        Return Nothing
    End Function
End Class
