' A maintenance form for normal-deviation broker records: it loads a broker's header fields, firm
' list and slab grid, and routes the menu bar's add, edit, save, delete, find and browse commands
' to private handlers. DisplayRecord is the central loader; search, browse and grid row clicks
' pass a filter to FindIndex. The shared mode value mCucat controls which grid handlers act: "0"
' and "2" enable slab editing and disable firm-row navigation. Option Compare Text makes every =
' comparison between strings in this file case-insensitive.
Option Compare Text

Imports Oracle.ManagedDataAccess.Client
Imports System.Net.Mail
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports WindowsApplication1.frmCommonSearch
Imports DevExpress.XtraEditors
Imports System.Collections.Generic

Partial Public Class frmNormalDeviceBrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' Checks run in order and stop at the first failure, so each failure reports one error: firm,
    ''' broker code, code existence (only once a code is present), name, minimum brokerage (which
    ''' must be non-empty and at most 999999999.9999), and then the calc-edit range check.
    ''' </summary>
    Private Function CheckDetailValidation() As Boolean
        If CheckControlValidation(chkCboEditFirmNo, "15173") = False Then Return False
        If CheckControlValidation(ctxtBrokCode, "15175") = False Then Return False
        If CheckCodeExist(Nothing) = False Then Return False
        If CheckControlValidation(ctxtBrokName, "15177") = False Then Return False
        If CheckNumericEditValidationCheckyValue(True, "BROK_MIN_BROKERAGE_AMT", True) = False Then Return False
        If CheckCalcEditMaxValidation(True, 999999999.9999, "BROK_MIN_BROKERAGE_AMT") = False Then Return False
        If CheckCalcEditValueRange(True, "11630", "11645") = False Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Lnstr is the row index in moDataTable and defaults to the first row. pFirmNo picks which
    ''' returned row fills the controls.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = -1, Optional ByVal pFirmNo As String = Nothing)


        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim mcQuery As String
        mcQuery = GetDisplayQuery(2)

        ' A pending pcNormalDeviceBrok is cleared before FindIndex is called, so it is used only
        ' once and later calls take the normal path.
        If psCCMSystemInfo.mcCreateRowtoCustomer = True AndAlso Not pcNormalDeviceBrok.Equals(String.Empty) Then
            Dim RowID As String = pcNormalDeviceBrok
            pcNormalDeviceBrok = String.Empty
            Me.FindIndex(String.Format("firm_no='{0}'", RowID), Nothing, True, True)
        Else
            ' -1 means no index was given, so the first row is used.
            If Lnstr.Equals(-1) Then
                Lnstr = 0
            End If
            If moDataTable.Rows.Count > 0 Then
                ' The broker code of the chosen row replaces the display query with a
                ' broker-specific one, so moDt can hold one row per firm for that broker.
                Dim defaultGrid As Object = moDataTable.Rows(Lnstr).Item("BROKER_CODE")
                mcQuery = psCommonMaster.getNormalDeviceBrok(psCCMSystemInfo.UserNameCommon, 1, CStr(defaultGrid), "", psCCMSystemInfo.CoBrCode, psCCMSystemInfo.csSQLWithORAAP)
            End If
            ' Controls and the firm checklist are cleared first, so no value from the previous
            ' record stays on screen for a column that comes back empty.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)

            Dim moDt As DataTable = psCCMSystemInfo.ReturnDataTable(mcQuery, psCCMSystemInfo.csSQLWithORAAP)
            If moDt.Rows.Count = 0 Then
                Exit Sub
            End If
            Try
                Dim intRowNo As Integer = 0
                Dim lcCommaFirmNo As String
                ' The first row whose first column matches pFirmNo is shown. With no match, or no
                ' pFirmNo, row 0 is used.
                If Not pFirmNo Is Nothing Then
                    Dim parent = moDt.Rows.Cast(Of Object)().Where(Function(n) n.ItemArray(0).ToString.ToUpper = pFirmNo).Select(Function(n) n).ToList()
                    If parent.Count > 0 Then
                        intRowNo = moDt.Rows.IndexOf(parent(0))
                    End If
                End If
                ctxtBrokCode.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("BROKER_CODE"))
                leDevice.EditValue = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("device").ToString.Trim)

                ctxtBrokName.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("BROKER_NAME"))

                dtxtminbrok.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("BROK_MIN_BROKERAGE_AMT"))
                dtxtMinTotalbrok.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("BROK_TOTAL_MIN_BROK_AMT_LEG2"))
                cboMinApplicability.EditValue = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("BROKER_MIN_APPLICABILITY"))
                dtxtMaxOrderBrok.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("BROKER_MAX_ORDER_AMT"))
                ctxtMinOrderPer.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("OPEN_POSITION_LIMIT_PERCENT"))

                ctxtFOMaxBrok.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("OPEN_POSITION_LIMIT_AMT"))
                ' This column fills both the default checkbox and dtxtTotalMinBrokLeg2.
                IsDefault = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("add_min_brok_appl_leg2"))
                chkSetAsDefault.Checked = IsDefault
                ctxtMaker.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("maker"))
                ctxtChecker.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("checker"))
                ctxtStatus.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("status"))
                lcCommaFirmNo = moDt.Rows(intRowNo).Item("firm_no").ToString.Trim


                dtxtMaxOrdBrokLeg2.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("max_ord_val"))
                dtxtTotalMinBrokLeg2.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("add_min_brok_appl_leg2"))
                dtxtOpenPosMaxBrok.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("max_ord_val"))
                dtxtOpenPosLotWiseBrok.Text = psCCMSystemInfo.CheckNull(Of String)(moDt.Rows(intRowNo).Item("max_ord_val"))

                ' The firm checklist items must be loaded before RefreshEditValue and
                ' SetEditValue. Otherwise the saved firm number has nothing to match.
                FillFirmDetails(Nothing, Nothing)

                chkCboEditFirmNo.RefreshEditValue()


                ' The saved firm number is selected only if it is among the loaded items.
                ' Otherwise the selection stays empty.
                If ChkContainFirm(lcCommaFirmNo, chkCboEditFirmNo) Then
                    chkCboEditFirmNo.SetEditValue(lcCommaFirmNo)
                End If
                ' The slab grid is filled for the shown broker code and whatever firm value is now
                ' selected, which may be empty.
                FillDetailsGrid(ctxtBrokCode.Text, CStr(chkCboEditFirmNo.EditValue))

                SetSelect(moDt, grVwFirmDetails)


                ' When a firm number was passed in, the firm grid focus moves to it after
                ' SetSelect.
                If Not pFirmNo Is Nothing Then
                    Me.FocusProperRow(pFirmNo, grVwFirmDetails)
                End If

                ' Selected Display index
                mnuBarAutomate.DNFillDisplay.Position = Lnstr

            Catch Exception As Exception
                psCCMSystemInfo.DisplayError(Exception, Me)
            Finally
                ' The temporary table is disposed in Finally, so it is released even when filling
                ' the controls raised an error.
                moDt.Dispose()
                moDt = Nothing
            End Try
        End If
    End Sub

    Private Sub grVwJobbbrokslab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwJobbbrokslab.KeyDown
        ' Tab and the arrow keys set IsPreviewKeyDown before the mode check, so the flag is set in
        ' every mode.
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Left Then
            IsPreviewKeyDown = True
        End If
        ' Row duplication and cell validation run only when mCucat is "0" or "2". In any other
        ' mode the key is ignored here.
        If Not mCucat.Equals("0") AndAlso Not mCucat.Equals("2") Then Exit Sub


        DuplicateRowInGrid(e)
        ValidateGridCell(e)
    End Sub
    Private Sub grVwJobbbrokslab_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwJobbbrokslab.FocusedColumnChanged
        CheckIfBeingCopied(e)
    End Sub

    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As RowClickEventArgs) Handles grVwFirmDetails.RowClick
        Dim mcJobbExchg As Object
        ' In modes "0" and "2" a row click does nothing, so navigation can't replace a record
        ' being edited.
        If mCucat = "0" Or mCucat = "2" Then
        ElseIf e.RowHandle >= 0 Then
            ' Rows whose CCM_STATUS is "A" do not navigate.
            If (grVwFirmDetails.GetRowCellValue(e.RowHandle, "CCM_STATUS")).Equals("A") Then
                Exit Sub
            Else
                mcJobbExchg = grVwFirmDetails.GetRowCellValue(e.RowHandle, "firm_no")
                Dim mcBrokCode As String

                mcBrokCode = ctxtBrokCode.Text
                ' The filter is built from the broker code text. The clicked row's firm_no is
                ' passed as the second argument.
                Me.FindIndex(String.Format("firm_no='{0}'", mcBrokCode), CStr(mcJobbExchg), False, True)
            End If
        End If

    End Sub
    Private Sub frmNormalDeviceBrok_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call Finalize()
    End Sub
    Private Sub frmNormalDeviceBrok_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Finally block is empty, so an exception from InitializeControls still reaches the
        ' caller.
        Try
            InitializeControls()
        Finally
        End Try
    End Sub

    Private Sub grVwJobbbrokslab_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwJobbbrokslab.CellValueChanged
        If e.Column.FieldName = "BROK_MIN_BROKERAGE_AMT" Then
            Dim row As Object = grVwJobbbrokslab.GetFocusedRow
            ' An empty minimum amount stops the handler, so the next row is left as it was.
            If row("BROK_MIN_BROKERAGE_AMT").ToString.Trim.Equals(String.Empty) Then Exit Sub
            ' The typed minimum plus 0.0001 is written into BROK_ADD_BROKERAGE_PCT of the row
            ' below, so each slab starts just above the previous one. For example, 10.5 puts
            ' 10.5001 in the next row. On the last row, RowHandle + 1 names no row.
            Dim lcNewValue As Decimal = Val(row("BROK_MIN_BROKERAGE_AMT")).ToString.Trim
            Dim lcPlus1PaisaVal As Double = lcNewValue + 0.0001
            grVwJobbbrokslab.SetRowCellValue(e.RowHandle + 1, "BROK_ADD_BROKERAGE_PCT", lcPlus1PaisaVal)
        End If
    End Sub
    Private Sub AddRecord()
        ' Add mode enables the controls and clears the firm grid source. The slab grid is filled
        ' with no broker and no firm, so it starts empty and editable.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        SetControlsState(True, False, False, False)
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        FillDetailsGrid(Nothing, Nothing)
        grVwJobbbrokslab.OptionsBehavior.Editable = True
    End Sub
    Private Sub EditRecord()
        ' In edit mode the firm selection is locked, so the firm of a saved record cannot change.
        ' Both grids become editable.
        SetControlsState(False, False, False, False)
        grVwFirmDetails.OptionsBehavior.Editable = True
        grVwJobbbrokslab.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtBrokName.Focus()
    End Sub
    Private Sub DeleteRecord()
        Dim vmessage As String = String.Empty
        ' Deletion goes through SaveDfValue. Whether it succeeds or not, any message it returns is
        ' shown.
        If SaveDfValue(vmessage) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not vmessage.Equals(String.Empty) Then
            Dim res As DialogResult = psCCMSystemInfo.DisplayMessageWithOkCancel(vmessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If

    End Sub
    Private Sub SaveRecord()

        ' msgBoxResult comes from the menu bar's confirm prompt. Yes saves, No ends the operation
        ' without saving, and Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            ' PostEditor commits the value still in the active grid cell, so validation and save
            ' see the last edit.
            grVwJobbbrokslab.PostEditor()
            If CheckDetailValidation() = False Then Exit Sub
            Dim mcErrormessage As String = String.Empty
            If SaveDfValue(mcErrormessage) = False Then Exit Sub

            ' An empty message after a successful save is shown as "No change found in the record
            ' to be saved".
            Dim res As DialogResult = psCCMSystemInfo.DisplayMessageWithOkCancel(IIf(mcErrormessage.Equals(String.Empty), "No change found in the record to be saved", mcErrormessage), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then

        End If
    End Sub

    Private Sub FindRecord()


        Dim mcQuery As String


        ' The query lists all brokers, with no broker or firm filter.
        mcQuery = psCommonMaster.getNormalDeviceBrok(psCCMSystemInfo.UserNameCommon, 1, "", "", psCCMSystemInfo.CoBrCode, psCCMSystemInfo.csSQLWithORAAP)

        ' For the ORA backend the query text is decrypted. Everything up to the first "select" is
        ' then swapped for "select SLAB_ROW_ID,", so the row id comes first. For example, "select
        ' a, b from t" splits into "" and " a, b from t" and becomes "select SLAB_ROW_ID, a, b
        ' from t".
        If psCCMSystemInfo.csSQLWithORAAP = "ORA" Then

            mcQuery = CommonCryptoEngine.DecryptSql(mcQuery, "YOUR_SQL_DECRYPT_KEY")
            Dim SplitArr As String() = Split(mcQuery, "select", 2, CompareMethod.Text)
            mcQuery = "select SLAB_ROW_ID," & SplitArr(SplitArr.Length - 1)
        End If

        Dim moSearch As New frmCommonSearch

        moSearch.pcSearchFormCap = "Select From the List -" + Text
        With moSearch
            ' The three column widths match the three fields in SearchFiledsList.
            .pcColWidth = "1000,3500,3000"
            .Height = 348
            .Width = 1000
            .SearchSQL = mcQuery
            If psCCMSystemInfo.csSQLWithORAAP = "ORA" Then

                .SearchFiledsList = "SLAB_ROW_ID~MakerBrokerExchangeCode~MakerBrokerExchangeName"
            Else
                .SearchFiledsList = "SLAB_ROW_ID~BrokerExchangeCode~BrokerExchangeName"
            End If
            .ShowDialog(Me)
        End With
        Dim SearchRetArr() As String
        ' The search returns a string joined by a separator. Element 1 is the firm number used in
        ' the filter, and element 0 is passed as FindIndex's second argument. With fewer than two
        ' parts, as when nothing was picked, no navigation happens.
        SearchRetArr = Split(moSearch.pcSearchRetString, pscUniqueStringSaperator)
        If SearchRetArr.Count > 1 Then
            FindIndex(String.Format("firm_no='{0}'", SearchRetArr(1)), SearchRetArr(0), True, False)
        End If

    End Sub
    Private Sub BrowseRecord()

        Dim mcQuery As String
        mcQuery = psCommonMaster.getNormalDeviceBrok(psCCMSystemInfo.UserNameCommon, 1, "", "", psCCMSystemInfo.CoBrCode, psCCMSystemInfo.csSQLWithORAAP)

        Dim brow As New FrmCommonBrowse
        With brow
            .pcBrowFormCap = "Browse -"
            .pcColWidth = "1000,3500,3000"
            .pcBrowQuery = mcQuery
            .pcBrowseInputString = "Firm No"
            .mbmultivalue = True

            Dim lbdr As DialogResult = .ShowDialog(Me)
            ' If the browse dialog returns no value, nothing happens.
            If .pcBrowRetString Is Nothing Then Exit Sub
        End With
        Dim BrowseRetArr() As String
        BrowseRetArr = Split(brow.pcBrowRetString, pcUniqueStringSaperator)

        ' As in FindRecord, element 1 fills the Firm_no filter and element 0 is the second
        ' argument to FindIndex.
        If BrowseRetArr.Count > 1 Then
            Dim ldStr As String = "Firm_no='" + BrowseRetArr(1) + "'"
            Me.FindIndex(ldStr, BrowseRetArr(0), True, False)
        End If
    End Sub
    ''' <summary>
    ''' The IZensatroOperation members are the menu bar's entry points and only delegate to the
    ''' private handlers.
    ''' </summary>
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        AddRecord()
    End Sub

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        BrowseRecord()
    End Sub

    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        DeleteRecord()
    End Sub

    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        EditRecord()
    End Sub

    ''' <summary>
    ''' Excel export, exit and refresh have empty bodies, so these commands do nothing on this form.
    ''' </summary>
    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Public Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Sub frmFind() Implements IZensatroOperation.frmFind
        FindRecord()
    End Sub

    Public Sub frmSave() Implements IZensatroOperation.frmSave
        SaveRecord()
    End Sub

    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Returns the role code, caption and exchange that the operation-role check uses for this
        ' form.
        Return New CCMRole("M_SLAB_NRML_DESC_BROK_NSE", "Normal Deviation Broking NSE", "NSE", Me)
    End Function
End Class
