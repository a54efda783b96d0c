' Shows and maintains job brokerage records on a form, filling header fields, a firm grid and a
' slab grid from the selected row of moDataTable. The toolbar drives the form through the
' IZensatroOperation members, which hand off to the add, edit, delete, save, find and browse
' routines. Find, browse, grid row clicks and link-opening all turn a broker code into a " where
' LB_JOBBRK_CODE = '...'" clause and pass it, with an optional firm number, to FindIndex. The
' current mode held in mCucat decides whether grid keys are validated and whether firm row clicks
' navigate. Option Compare Text makes every "=" string comparison in this file case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports System.Windows.Forms

Partial Public Class frmDisplayJobBrok

    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Builds the query strings for job brokerage records; FindBrowse, BrowseBrowse and
    ''' DisplayRecord all get their SQL from its getDisplayJobBrok.
    ''' </summary>
    Dim moJobBrokTrn As clsLdmasterdetails
    ''' <summary>
    ''' Runs row-change validation for the slab grid while the form is in add or edit mode.
    ''' </summary>
    Dim moGridValidation As clsGridValidation

#Region "Display"

    ''' <summary>
    ''' Fills the form from row Lnstr of moDataTable, using the detail row for pFirmNo when given
    ''' and the first detail row otherwise. Lnstr defaults to -1, which means the first row.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = -1, Optional ByVal pFirmNo As String = Nothing, Optional ByVal lnQuerySeq As Integer = 2)
        Dim lcRetStr As String = Nothing
        If moDataTable.Rows.Count = 0 Then Exit Sub

        Dim ldtJobBrok As DataTable
        ' When opened from a link, the pending code is consumed and looked up instead. Clearing
        ' pcJobBrok before FindIndex means any later call here skips this branch.
        If gbOpenFromLink AndAlso Not pcJobBrok.Equals(String.Empty) Then
            Dim lcJobBrok As String = pcJobBrok
            pcJobBrok = String.Empty
            ' Single quotes are doubled so the code stays inside the SQL literal, e.g. O'K becomes
            ' O''K.
            FindIndex(String.Format(" where LB_JOBBRK_CODE = '{0}'", lcJobBrok.Replace("'", "''")), Nothing, True, True)
            Exit Sub
        End If

        If Lnstr.Equals(-1) Then Lnstr = 0
        ' The row count was checked above, so lcRetStr is always set here to the query for the
        ' broker code in row Lnstr.
        If moDataTable.Rows.Count > 0 Then lcRetStr = moJobBrokTrn.getDisplayJobBrok(mcHoCode, 1, "" & moDataTable.Rows(Lnstr)(LDConst.LBJobBrkCode) & "", LDConst.AlwaysStatusA, msShowBox, gceZensaTro)
        ' Controls and the firm list are cleared before loading, so no values from the previous
        ' record are left behind.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        ClearCheckedListBox(chkCboEditFirmNo)
        ldtJobBrok = GetDataTable(lcRetStr, gceZensaTro)
        If ldtJobBrok.Rows.Count = 0 Then Exit Sub

        Try
            Dim lnRowIndex As Integer = 0
            Dim lcFirmNo As String
            Dim lsFoundRows As List(Of Object)
            If pFirmNo IsNot Nothing Then
                ' Picks the detail row whose firm number matches pFirmNo, ignoring case under
                ' Option Compare Text; with no match lnRowIndex stays 0.
                lsFoundRows = (From lrRow In ldtJobBrok.Rows Where lrRow(LDConst.FirmNo).ToString() = pFirmNo Select lrRow).ToList()
                If lsFoundRows.Count > 0 Then lnRowIndex = ldtJobBrok.Rows.IndexOf(lsFoundRows(0))
            End If

            ctxtBrokCode.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBJobBrkCode))
            ctxtBrokName.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBJobBrkName))
            dtxtminbrok.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBMinBrok))
            dtxtMinTotalbrok.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBMinTotalBrok))
            cboMinApplicability.EditValue = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBMinApplicability))
            dtxtMaxOrderBrok.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBMaxOrderBrok))
            ctxtFARMonthMini.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBFarMonthMini))
            ctxtMinOrderPer.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBMinOrderPer))
            ctxtFOMaxBrok.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBFOMaxBrok))
            ctxtmaxordbroleg2.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBMaxOrdBrokLeg2))
            ctxttotbrokleg2.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBTotBrokLeg2))
            ctxtopenbrok.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBOpenBrok))
            ctxtlotwisebrok.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBLotwiseBrok))
            ' The box is ticked only when the stored value equals LDConst.simulationPartyCaption.
            chkSetAsDefault.Checked = IIf(ldtJobBrok.Rows(lnRowIndex)(LDConst.LBSetAsDefault).ToString() = LDConst.simulationPartyCaption, CheckState.Checked, CheckState.Unchecked)
            ctxtMaker.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.Maker))
            ctxtChecker.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.Checker))
            ctxtStatus.Text = ChkNullValue(Of String)(ldtJobBrok.Rows(lnRowIndex)(LDConst.Status))
            lcFirmNo = ldtJobBrok.Rows(lnRowIndex)(LDConst.FirmNo).ToString().Trim()

            ' The firm list is refilled first, and the record's firm is selected only if the list
            ' contains it. The slab grid is then loaded for the code and whatever firm ends up
            ' selected.
            FillFirmDetails(Nothing, Nothing)
            chkCboEditFirmNo.RefreshEditValue()
            If ChkContainFirm(lcFirmNo, chkCboEditFirmNo) Then chkCboEditFirmNo.SetEditValue(lcFirmNo)
            DisplayJobBrokSlab(ctxtBrokCode.Text, chkCboEditFirmNo.EditValue)
            SetSelect(ldtJobBrok, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            ' Keeps the navigator position in step with the displayed row.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            LDErrorMsg(ex, Me)
        Finally
            ldtJobBrok.Dispose()
            ldtJobBrok = Nothing
        End Try
    End Sub

#End Region

#Region "KeyPress Events"


    Private Sub grVwJobbbrokslab_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grVwJobbbrokslab.FocusedColumnChanged
        SetFocusedColumnAfterError(e)
    End Sub

    Private Sub grVwJobbbrokslab_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles grVwJobbbrokslab.KeyDown
        ' Tab and left/right arrows set IsPreviewKeyDown. Validation below runs only while adding
        ' or editing.
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Left Then
            IsPreviewKeyDown = True
        End If
        If mCucat.Equals(LDConst.AddModeCaption) OrElse mCucat.Equals(LDConst.EditModeCaption) Then

            SetPriviousAfterError(e)
            moGridValidation.VerifyBeforeGrdRowChanged(e)
        End If
    End Sub

    Private Sub grVwFirmDetails_RowClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick

        ' Row clicks are ignored in add or edit mode, so clicking a firm row navigates only in
        ' view mode. Negative handles, which are not data rows, are ignored too.
        If mCucat = LDConst.AddModeCaption Or mCucat = LDConst.EditModeCaption Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        ' Rows whose include-checkbox cell equals LDConst.SetfalseWithfalseValue do not navigate.
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, LDConst.includechecbox).Equals(LDConst.SetfalseWithfalseValue) = True Then Exit Sub

        Dim lcFirmNo As Object

        lcFirmNo = grVwFirmDetails.GetRowCellValue(e.RowHandle, LDConst.FirmNo)
        Dim pcBrokCode As String

        pcBrokCode = ctxtBrokCode.Text


        ' Reloads the same broker code, focused on the clicked row's firm.
        FindIndex(String.Format(" where LB_JOBBRK_CODE = '{0}'", pcBrokCode.Replace("'", "''")), lcFirmNo, False, True)


    End Sub

    Private Sub frmDisplayJobBrok_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub

    Private Sub frmDisplayJobBrok_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ResetControls()
        Finally
        End Try

    End Sub

    Private Sub grVwJobbbrokslab_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grVwJobbbrokslab.CellValueChanged
        ' Only edits to the upper-bound column chain into the next row's lower bound, and a blank
        ' upper value leaves that row unchanged.
        If e.Column.FieldName <> LDConst.LBUpper2 Then Exit Sub
        Dim lrrowFocusedRow = grVwJobbbrokslab.GetFocusedRow()
        If lrrowFocusedRow(LDConst.LBUpper2).ToString().Trim().Equals(String.Empty) Then Exit Sub

        Dim ldupperval As Decimal = Val(lrrowFocusedRow(LDConst.LBUpper2)).ToString().Trim()

        ' The next slab starts just above this one's upper bound, e.g. an upper of 100 sets the
        ' next row's lower to 100.0001.
        Dim ldnewupperval As Double = ldupperval + 0.0001

        grVwJobbbrokslab.SetRowCellValue(e.RowHandle + 1, LDConst.LBLower2, ldnewupperval)


    End Sub

#End Region

#Region "ZENSATRO Calling"
    ''' <summary>
    ''' Toolbar actions map to the private routines below; frmExit, frmExcel and frmRefresh do
    ''' nothing.
    ''' </summary>
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        ClearControls()
    End Sub

    Public Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        DeleteRecords()
    End Sub

    Public Sub frmSave() Implements IZensatroOperation.frmSave
        SaveAfterFocus()

    End Sub

    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        EnableEditControls()
    End Sub

    Public Sub frmFind() Implements IZensatroOperation.frmFind
        FindBrowse()
    End Sub
    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        BrowseBrowse()
    End Sub
    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub
    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Role identity comes entirely from the LDConst job brokerage role constants.
        Return New CCMRole(LDConst.JobBrokRoleModule, LDConst.JobBrokRoleForm, LDConst.JobBrokRoleCaption, Me)
    End Function
#End Region

#Region "Add Mode"

    ''' <summary>
    ''' Prepares a blank record: controls are enabled, the firm grid is emptied and the firm
    ''' selector is reset and focused. The slab grid is loaded with no code or firm and made
    ''' editable.
    ''' </summary>
    Private Sub ClearControls()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        SetNavigationFlag(True, False, False, False)
        grconFirmDetails.DataSource = Nothing
        Me.chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        Me.chkCboEditFirmNo.Focus()
        DisplayJobBrokSlab(Nothing, Nothing)
        grVwJobbbrokslab.OptionsBehavior.Editable = True
    End Sub
#End Region

#Region "Edit Mode"

    ''' <summary>
    ''' The firm selector is disabled in edit mode, so the firm of an existing record cannot change.
    ''' Both grids become editable.
    ''' </summary>
    Private Sub EnableEditControls()
        SetNavigationFlag(False, False, False, False)
        grVwFirmDetails.OptionsBehavior.Editable = True
        grVwJobbbrokslab.OptionsBehavior.Editable = True
        Me.chkCboEditFirmNo.Enabled = False
        Me.ctxtBrokName.Focus()
    End Sub

#End Region

#Region "Delete Mode"

    ''' <summary>
    ''' Delete goes through SaveUpdateRecord. When lcFirmNo comes back non-empty, its text is shown
    ''' as an information message.
    ''' </summary>
    Private Sub DeleteRecords()

        Dim lcFirmNo As String = String.Empty
        If SaveUpdateRecord(lcFirmNo) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lcFirmNo.Equals(String.Empty) Then

            Dim MyDialogResult As System.Windows.Forms.DialogResult

            MyDialogResult = LDMsgBox(lcFirmNo, Me.Text, MessageBoxButtons.OK, Microsoft.VisualBasic.MsgBoxStyle.Information, Me)
        End If
    End Sub

#End Region

#Region "Save And Update"


    ''' <summary>
    ''' Acts on the answer held in mnuBarAutomate.msgBoxResult. Yes validates and saves, No ends the
    ''' operation without saving, and Cancel leaves the form as it is.
    ''' </summary>
    Private Sub SaveAfterFocus()

        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then

            ' Commits any cell still being edited in the slab grid, so validation and saving see
            ' its value.
            Dim i As Boolean = grVwJobbbrokslab.PostEditor()

            If CheckRecordValidations() = False Then Exit Sub

            Dim lcFirmNoStr As String = String.Empty
            If SaveUpdateRecord(lcFirmNoStr) = False Then Exit Sub
            Dim msgRes As System.Windows.Forms.DialogResult
            ' If no message text came back, the generic ResMsg.rsErrSaveRecord text is shown
            ' instead.
            msgRes = LDMsgBox(IIf(lcFirmNoStr.Equals(String.Empty), ResMsg.rsErrSaveRecord, lcFirmNoStr), Nothing, MessageBoxButtons.OK, MsgBoxStyle.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub

#End Region

#Region "Find Browse"

    ''' <summary>
    ''' Searches all codes with no status filter. In live mode the returned SQL is decrypted and
    ''' only the part before LDConst.DecRetStrReplace is kept.
    ''' </summary>
    Private Sub FindBrowse()

        Dim lcRetStr As String = moJobBrokTrn.getDisplayJobBrok(mcHoCode, 1, "",
                                                                        "", msShowBox, gceZensaTro)

        If gceZensaTro = eZensaTro.ZensaTroLive Then

            lcRetStr = CommonCryptoEngine.DecryptSql(lcRetStr, SwitchUAT)

            Dim ldReplaceStr() As String = Split(lcRetStr, LDConst.DecRetStrReplace)
            lcRetStr = ldReplaceStr(0)
        End If

        Dim lcfrmCommonSearch As frmCommonSearch
        lcfrmCommonSearch = New frmCommonSearch
        lcfrmCommonSearch.pcSearchFormCap = "Jobbing brokerage"
        With lcfrmCommonSearch
            .pcColWidth = "40,100,190"
            .Height = 348
            .Width = 1000
            .SearchSQL = lcRetStr
            ' When msShowBox equals simulationPartyCaption only code and name columns are listed;
            ' otherwise firm, status and other columns are added.
            If msShowBox = LDConst.simulationPartyCaption Then
                .SearchFiledsList = " 40,,100,Broker Code,C,,,190,Broker Name,C"
            Else
                .SearchFiledsList = " 40,,100,Broker Code,C,,,190,Broker Name,C,,,100,ITR First,C,,,100,Dispatch Company,C,,,250,Firm Name,C,,,50,Status,C,40,Firm No. ,C"
            End If
            Dim lcDiaRes As System.Windows.Forms.DialogResult
            lcDiaRes = .ShowDialog(Me)
        End With
        ' The result is split on "|", with the firm number in part 0 and the broker code in part
        ' 1. For example "3|JB01" finds code JB01 for firm 3.
        Dim lcfrmSearchRetStr() As String = Split(lcfrmCommonSearch.pcSearchRetString, "|")

        ' Fewer than two parts means nothing was chosen, so no lookup is made.
        If lcfrmSearchRetStr.Count > 1 Then
            FindIndex(String.Format(" where LB_JOBBRK_CODE = '{0}'", lcfrmSearchRetStr(1).Replace("'", "''")), lcfrmSearchRetStr(0), True, False)
        End If

    End Sub


#End Region

#Region "Browse"
    ''' <summary>
    ''' Browses codes with status LDConst.AlwaysStatusA and multi-value selection. The query is
    ''' passed as returned, without decryption.
    ''' </summary>
    Private Sub BrowseBrowse()


        Dim lcRetStr As String = moJobBrokTrn.getDisplayJobBrok(mcHoCode, 1, "",
                                                                       LDConst.AlwaysStatusA, msShowBox, gceZensaTro)

        Dim lcFRM As New FrmCommonBrowse

        With lcFRM
            .pcBrowFormCap = "Brokerage details"
            .pcColWidth = "40,100,190"
            .pcBrowQuery = lcRetStr
            .pcBrowseInputString = "where LB_JOBBRK_CODE = "
            .mbmultivalue = True

            Dim getbrowsecommonreturnvalue As DialogResult
            getbrowsecommonreturnvalue = .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then
                Exit Sub
            End If
        End With

        Dim lcSplitText() As String

        lcSplitText = Split(lcFRM.pcBrowRetString, "|")
        ' A result with no "|" separator holds no code, so nothing is looked up.
        If lcSplitText.Count <= 1 Then Exit Sub

        ' The clause is LDConst.JobBrokCodePreWhere plus the escaped code and a closing quote.
        Dim lcWhereclouse As String = LDConst.JobBrokCodePreWhere & lcSplitText(1).Replace("'", "''") & "'"

        FindIndex(lcWhereclouse, lcSplitText(0), True, False)

    End Sub
#End Region
End Class
