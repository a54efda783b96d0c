' Wires the shared toolbar operations (add, edit, delete, save, find, browse) to this turnover
' form and keeps the broker turnover slab rows contiguous. Add and Edit only switch menus and
' editability. Save and Delete both persist through SaveDetail and then reset the firm grid with
' CommonAfterOperation. Find and Browse take a query from objLdm, show a picker dialog, split its
' return string and jump to the chosen record through FindIndex. objLdm must therefore be assigned
' before either of those two runs.
Option Compare Text
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Partial Public Class frmDisplayTurnover
    Inherits WindowsApplication1.FrmLdBase
    Implements IZensatroOperation, IOperationRole

    Private objLdm As TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' Despite its name, this handles CellValueChanged on the slab grid. Editing ToValue makes the
    ''' next row start one cent higher: ToValue 500 sets the following row's FromValue to 500.01.
    ''' The value is read from the focused row, and a blank ToValue changes nothing. Val takes only
    ''' the leading numeric part, so "12abc" gives 12 and "abc" gives 0, which makes the next
    ''' FromValue 0.01.
    ''' </summary>
    Private Sub chkEditoptRate_SelectedValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwTurnbrokslab.CellValueChanged

        If e.Column.FieldName = "ToValue" Then
            Dim focusedRow = grVwTurnbrokslab.GetFocusedRow()
            If focusedRow("ToValue").ToString().Trim().Equals(String.Empty) Then Return
            Dim TO_VAL As Decimal = CDec(Val(focusedRow("ToValue")).ToString().Trim())
            Dim FROM_VAL As Double = CDbl(TO_VAL) + 0.01
            grVwTurnbrokslab.SetRowCellValue(e.RowHandle + 1, CC_FromValue, FROM_VAL)

        End If
    End Sub
    ''' <summary>
    ''' Clears the firm grid and the firm checklist before a new entry. The selection handler is
    ''' then called with Nothing arguments so its dependent loading runs for the now-empty
    ''' selection.
    ''' </summary>
    Private Sub frmEntryTurnover_Add()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        VisibleMenu(True, True, False, False, False)
        grconFirmDetails.DataSource = Nothing

        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        chkCboEditFirmNo_SelectedIndexChanged(Nothing, Nothing)
        grVwTurnbrokslab.OptionsBehavior.Editable = True
    End Sub
    ''' <summary>
    ''' Firm selection stays disabled in edit mode, so the set of firms being edited cannot change.
    ''' </summary>
    Private Sub frmEntryTurnover_Edit()
        VisibleMenu(False, True, False, False, False)

        grVwFirmDetails.OptionsBehavior.Editable = True
        grVwTurnbrokslab.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtBrokName.Focus()
    End Sub
    ''' <summary>
    ''' Delete has no routine of its own and runs through SaveDetail. Any returned description is
    ''' shown whether or not the save succeeded.
    ''' </summary>
    Private Sub frmDelete_Click()
        Dim pcRetDesc As String = String.Empty
        If SaveDetail(pcRetDesc) = True Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not pcRetDesc.Equals(String.Empty) Then
            Dim dr = pcCommonRoutine.DRAVOLIOShowMessage(pcRetDesc, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub
    ''' <summary>
    ''' msgBoxResult is set by the menu bar before this runs. No discards the changes and resets the
    ''' firm grid, while Cancel leaves the form untouched.
    ''' </summary>
    Private Sub mbSave_Click()
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            ' Commits a value still being typed in a slab cell, so the save sees it.
            Dim boolpendingupdate As Boolean = Me.grVwTurnbrokslab.PostEditor()
            If CommonAfterSave() = False Then
                Return
            End If

            Dim pcRetMsg As String = String.Empty
            If SaveDetail(pcRetMsg) = False Then
                Return
            End If
            ' When SaveDetail returns no message, a default hint to refresh is shown instead.
            pcCommonRoutine.DRAVOLIOShowMessage(IIf(pcRetMsg.Equals(String.Empty), " Click Refresh To View Updated Record", pcRetMsg), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then

        End If
    End Sub
    Private Sub frmFind_Click()
        ' Mode 4 returns the search query. For Oracle, the text is decrypted and only the segment
        ' before the first pcTagSplit_O separator is used.
        Dim SearchSql As String = objLdm.getDisplayTurnoverBrok(pcLoginMania.ConnectionString, 4, "", "", pcBrowTitle, pcDatabaseName)
        If pcDatabaseName = "ORACLE" Then
            SearchSql = CCMService.Common.CommonCryptoEngine.DecryptSql(SearchSql, "ASECGIP")
            Dim SearchSqlArray As String() = Split(SearchSql, pcTagSplit_O)
            SearchSql = SearchSqlArray(0)

        End If
        Dim frmCmnSearch As New frmCommonSearch
        frmCmnSearch.grvwSearch.OptionsView.ColumnAutoWidth = True
        frmCmnSearch.pcSearchFormCap = "Broker Turnover Slab Details"
        With frmCmnSearch
            .pcColWidth = "100"
            .Height = 348
            .Width = 1000
            .SearchSQL = SearchSql
            ' The search column order follows pcBrowTitle, putting Broker last when browsing by
            ' broker.
            If pcBrowTitle = "BROKER" Then
                .SearchFiledsList = "Firm No:Broker"
            Else
                .SearchFiledsList = "Broker:Firm No"
            End If

            .ShowDialog(Me)
        End With
        ' The return string needs at least two parts: part 1 is the firm number and part 0 goes to
        ' FindIndex. Fewer parts leave the form as it was.
        Dim RetArr As String() = Split(frmCmnSearch.pcSearchRetString, pcTagSplit)
        frmCmnSearch.Dispose()
        If RetArr.Count > 1 Then
            Dim SearchString As String = String.Format(" FirmNo='{0}'", RetArr(1))
            FindIndex(SearchString, RetArr(0), True, True)
        End If
    End Sub
    Private Sub frmBrowse_Click()
        Dim SearchSql As String = objLdm.getDisplayTurnoverBrok(pcLoginMania.ConnectionString, 4, "", "", pcBrowTitle, pcDatabaseName)
        Dim frmCmnBrowse As New FrmCommonBrowse
        With frmCmnBrowse
            .pcBrowFormCap = "Broker Turnover Slab Details"
            .pcColWidth = "498"

            .pcBrowQuery = SearchSql
            .pcBrowseInputString = "FirmNo:='No Data'"
            .mbmultivalue = True
            .ShowDialog(Me)
            ' A Nothing return means nothing was picked, so the dialog is disposed and nothing is
            ' searched.
            If .pcBrowRetString Is Nothing Then
                .Dispose()
                Return
            End If
        End With
        Dim RetArr As String() = Split(frmCmnBrowse.pcBrowRetString, pcTagSplit)
        frmCmnBrowse.Dispose()
        If RetArr.Count > 1 Then
            Dim SearchStr As String = " FirmNo='" + RetArr(1) + "'"
            FindIndex(SearchStr, RetArr(0), True, True)
        End If
    End Sub
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        frmEntryTurnover_Add()
    End Sub
    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        frmBrowse_Click()
    End Sub
    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        frmDelete_Click()
    End Sub
    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        frmEntryTurnover_Edit()
    End Sub
    Public Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub
    Public Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub
    Public Sub frmFind() Implements IZensatroOperation.frmFind
        frmFind_Click()
    End Sub
    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub
    Public Sub frmSave() Implements IZensatroOperation.frmSave
        mbSave_Click()
    End Sub
    ''' <summary>
    ''' The role is built from the form's constants and this instance.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole(ROLENAME, ROLEDESC, OPERATION, Me)
    End Function
End Class
