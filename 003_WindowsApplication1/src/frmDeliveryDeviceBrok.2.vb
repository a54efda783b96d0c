' Option Compare Text makes every `=` string comparison in this class case-insensitive, including
' the slab-flag test that picks the serialization layout. The form is set up through FormNewrec:
' it binds the menu, creates the data-access helper and then builds the shared pDmForm object,
' which later validation and after-operation calls depend on. The slab grid (grVwDelbrokslab) has
' its own editing path. Enter validates the current row and appends the next slab. Leaving a
' column validates that cell. CreateCombinedStringForDeviceData flattens the grid rows into one
' delimited string.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ZENSATROService.clsCommonFunc.OraCommonFunctions
Imports ZENSATROService.clsGlobal
Imports LdSchil
Imports ZENSATROService

Partial Public Class frmDeliveryDeviceBrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

#Region "Automation"

    ''' <summary>
    ''' The column-change handler validates only while this is True and resets it at once, so each
    ''' time it is set, at most one validation pass runs.
    ''' </summary>
    Private Property IsPreviewKeyDown As Boolean

#End Region 'Automation

    ''' <summary>
    ''' Relies on pDmForm, which CCMProperty creates, so this must run after the form has been set
    ''' up through FormNewrec.
    ''' </summary>
    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.CommonAfterOperation(grVwFirmDetails)
        pDmForm.CommonAfterOperation()
    End Sub

    Public Overrides Sub ClearForm(ByVal e As KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        ' DirectCast throws InvalidCastException if e is not a CcmKeyEventArgs; pDmForm is reset
        ' only when the clear was confirmed.
        If DirectCast(e, CcmKeyEventArgs).mbClearYes Then
            pDmForm.CommonAfterOperation()
        End If
    End Sub

    ''' <summary>
    ''' The setter converts in both directions. Setting True stores the LRS(2193) text, and setting
    ''' that text stores True; False and LRS(2134) pair the same way. Any other value leaves
    ''' mIsDefault unchanged, and a Nothing value throws on the Equals call.
    ''' </summary>
    Public Property IsDefault() As Object
        Get
            Return mIsDefault
        End Get
        Set(ByVal value As Object)
            If value.Equals(True) Then
                mIsDefault = LRS(2193)
            ElseIf value.Equals(LRS(2193)) Then
                mIsDefault = True
            ElseIf value.Equals(False) Then
                mIsDefault = LRS(2134)
            ElseIf value.Equals(LRS(2134)) Then
                mIsDefault = False
            End If
        End Set
    End Property

    Public Overrides Sub FocusRowChanged(ByVal e As FocusedRowChangedEventArgs)
        Dim drFoc As DataRow
        ' Reads two key columns from the focused row of the main grid and has FindIndex locate the
        ' record using a formatted filter on the account code plus the code itself.
        drFoc = grVWAllData.GetFocusedDataRow()
        Dim lcBrokCode As String = drFoc(LRS(140202)).ToString
        Dim lcAccode As String = drFoc(LRS(5725)).ToString
        FindIndex(String.Format(LRS(4612714), lcAccode), lcBrokCode, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim lcTables() As String
        ' Across this class the second argument selects the query: 1 for the display query, 2 for
        ' slab rows, 4 for this firm list and 5 for the device lookup.
        Dim loSqlStr As String = moQuery.getDeliveryDeviceBrok(gcDatabaseType, 4, "", "", gcSlabFlag, goConnection)
        lcTables = {LRS(5725)}
        FillDNFillDisplay(loSqlStr, lcTables, chkCboEditFirmNo, goConnection)
    End Sub

    ''' <summary>
    ''' Returns Nothing because the body assigns no value.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String
    End Function

    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        GetDisplayQuery = moQuery.getDeliveryDeviceBrok(gcDatabaseType, 1, "", "", gcSlabFlag, goConnection)
    End Function

    ''' <summary>
    ''' Order matters: the helper must exist before CCMProperty, because SetCodeExistDetails calls
    ''' moLdDAHndlr.GetProperValue. The firm list is filled last.
    ''' </summary>
    Private Sub FormNewrec()
        Try
            mnuBarAutomate.mnuParentFrm = My.Forms.frmMain.mnuNormalDeviceBrok
            moLdDAHndlr = New LdDeliveryDeviceBrok_Helper(Me)
            CCMProperty()
            FillDNFillDisplay()
        Catch ex As Exception
            CommonError(ex, Me)
        End Try
    End Sub

    Private Sub SetPermission()
        ' For a restricted role every button on Bar1 is hidden and then only two are shown again;
        ' CType throws if a link holds anything other than a BarButtonItem.
        If gbRestrictedRole Then
            For Each loItem As DevExpress.XtraBars.BarItemLink In mnuBarAutomate.Bar1.ItemLinks
                CType(loItem.Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Next
            mnuBarAutomate.SetBarItemVisibility(LRS(4612745), True)
            mnuBarAutomate.SetBarItemVisibility(LRS(4612756), True)
        End If

    End Sub

    Private Sub CCMProperty()
        ' pDmForm is created first, bound to the slab grid, because CommonAfterOperation and the
        ' slab validations all go through it.
        pDmForm = New ZensaTroFormType(Me, grVwDelbrokslab)
        InitForm()
        SetCodeExistDetails()
        SetSpecialCharacters()
        LayCtrlNarration.StyleController = StyleController
        CommonAssign(grVwFirmDetails)

        Dim loFirmDD As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
        ' Passes an empty combo reference and Nothing, leaving FillFirmDetails to work from its
        ' own defaults.
        FillFirmDetails(loFirmDD, Nothing)

        SetDefaultValueAtLoad(Of LDDeliveryDeviceBrok)(Me)
    End Sub

    Private Sub InitForm()

        TxtCode = ctxtBrokCode
        RepChkEdit = RepChkSelect

    End Sub

    Private Sub SetCodeExistDetails()
        ' Column and table names for the duplicate-code check come from the helper choosing
        ' between two LRS values.
        moCodeExistStruct.CodeColumnName = moLdDAHndlr.GetProperValue(LRS(4282), LRS(4299))
        moCodeExistStruct.TableName = moLdDAHndlr.GetProperValue(LRS(4612767), LRS(4612802))
        moCodeExistStruct.NameShown = LRS(4612831)
    End Sub

    Private Sub SetSpecialCharacters()
        mcSpecialChars = LRS(4612868)
        mbTreatCharAsValid = True
    End Sub

    Private Sub CCMFormDesign()
        mnuBarAutomate.moFormLayCtrl = LayCtrlNarration

        ' Both grids start read-only; SetPermission then applies the restricted-role menu rules.
        grVwFirmDetails.OptionsBehavior.Editable = False
        grVwDelbrokslab.OptionsBehavior.Editable = False
        SetPermission()
    End Sub

    Private Sub FillDeliveryDeviceBrokslab(Optional ByVal pcBrokCode As String = Nothing,
                                           Optional ByVal pcAcCode As String = Nothing)
        Dim loSql As String
        ' Without a code, query 2 runs with empty code, account and slab flag; with a code it also
        ' passes the account and gcSlabFlag.
        If pcBrokCode Is Nothing Then
            loSql = moQuery.getDeliveryDeviceBrok(gcDatabaseType, 2, "", "", "", goConnection)
        Else
            loSql = moQuery.getDeliveryDeviceBrok(gcDatabaseType, 2, pcBrokCode, pcAcCode, gcSlabFlag, goConnection)
        End If
        ' Clearing the data source first makes the grid drop its old binding before the new result
        ' is attached.
        grConDelbrokslab.DataSource = Nothing
        grConDelbrokslab.DataSource = moDBEngnGlobal(loSql, goConnection)
        SetGridFeatures_Base(grVwDelbrokslab, False, -1, True)
    End Sub

    Private Sub SetEditabletoFalse(Optional ByVal lbcBrokCode As Boolean = False _
                                         , Optional ByVal lbcBrokDesc As Boolean = False _
                                         , Optional ByVal lbcMaker As Boolean = False _
                                         , Optional ByVal lbcChecker As Boolean = False _
                                         , Optional ByVal lbcStatus As Boolean = False)
        ' Each box is enabled exactly as its argument says, so a call with no arguments disables
        ' all five.
        ctxtBrokCode.Enabled = lbcBrokCode
        ctxtBrokDesc.Enabled = lbcBrokDesc
        ctxtMaker.Enabled = lbcMaker
        ctxtChecker.Enabled = lbcChecker
        ctxtStatus.Enabled = lbcStatus

    End Sub

    Private Sub OnGrvwSlabFocusedColumnChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        ' A negative handle means no data row is focused, so there is nothing to validate.
        If ((grVwDelbrokslab.FocusedRowHandle) < 0) Then Exit Sub
        If mCucat.Equals(LRS(135876)) OrElse mCucat.Equals(LRS(149407)) Then
            If IsPreviewKeyDown Then
                IsPreviewKeyDown = False
            Else
                Exit Sub
            End If
            If IsInAddOrEditMode = False Then Exit Sub
            ' Chooses the check by the column being left. The end column gets a range check and
            ' then ValidateEndVal against the start column. The two rate columns are checked, but
            ' their results do not stop the handler.
            If e.PrevFocusedColumn.Equals(ColEnd) Then
                ' The end column accepts up to 999999999.99 here, the same limit as the Enter
                ' handler.
                If Not pDmForm.ValidateKeyPressForNullAndRange_Grid(False, LRS(811513), 999999999.99) Then Exit Sub
                If pDmForm.ValidateEndVal(LRS(811524), LRS(4612243), LRS(811513), False) = False Then Exit Sub
            ElseIf e.PrevFocusedColumn.Equals(ColPBrok) Then
                pDmForm.ValidateKeyPressForNullAndRange_Grid(False, True, LRS(810532), LRS(4612349))
            ElseIf e.PrevFocusedColumn.Equals(ColDBrok) Then
                pDmForm.ValidateKeyPressForNullAndRange_Grid(False, True, LRS(4612518), LRS(4612495))
            End If
        End If

    End Sub

    Private Sub OnGrVwDelRowAddKeyPreviewKeyDown(ByVal e As KeyEventArgs)
        If e.KeyCode.Equals(Keys.Enter) Then
            ' PostEditor commits the value still in the cell editor, so the validation below sees
            ' what was just typed.
            Dim llPostEditor As Boolean = grVwDelbrokslab.PostEditor()
            If pDmForm.ValidateKeyPressForNullAndRange_Grid(True, LRS(811597), LRS(811612), LRS(4612243), LRS(811513), 999999999.99) = False Then Exit Sub
            Dim lo_Validate_Measure As ValidateParameters = pDmForm.ValidateNewRowOfGrid(grVwDelbrokslab, LRS(811513))
            Dim lnLastEnd As Decimal
            ' Val reads the leading number of the previous end value; an empty cell gives 0.
            lnLastEnd = Val(lo_Validate_Measure.GrvRow(LRS(811513))).ToString.Trim
            ' Each new slab starts one hundredth above the last end, so an end of 500 gives a new
            ' start of 500.01.
            Dim lnNewStartVal As Double = CDbl(lnLastEnd) + 0.01
            ' The row is added to the DataTable behind the view. If the grid is not bound to a
            ' DataView, TryCast returns Nothing and .Table throws.
            Dim lDtEnd_Slab As DataTable = TryCast(grVwDelbrokslab.DataSource, DataView).Table
            ' Values are given by column position, starting with the start value; other numeric
            ' fields get 0, and two fields get the LRS(4612935) text.
            Dim dataNewRow As DataRow = lDtEnd_Slab.Rows.Add(lnNewStartVal, 0, 0, LRS(4612935), 0, LRS(4612935))
            ' Moves focus to the last row's end column so the user can type the new slab's upper
            ' bound.
            grVwDelbrokslab.FocusedRowHandle = grVwDelbrokslab.RowCount - 1
            grVwDelbrokslab.FocusedColumn = ColEnd
        End If
    End Sub

    Private Sub ShowToolTip(ByVal pcMessage As String)
        ' Shows the message beside the code box, clears the code and description, and returns
        ' focus to the code box for re-entry.
        moCcmTooltip.ShowToolTip(ctxtBrokCode, pcMessage, Nothing, ToolTipLocation.LeftCenter, True)
        ctxtBrokCode.Text = String.Empty
        ctxtBrokDesc.Text = String.Empty
        Dim lnfocus As Boolean = ctxtBrokCode.Focus()
    End Sub

    Private Function CreateCombinedStringForDeviceData() As String
        Dim combinedCCDString As String = String.Empty
        Dim llPostEditor As Boolean = grVwDelbrokslab.PostEditor()
        ' Each row's trimmed fields are joined by LRS(742841) and each row ends with LRS(1931086).
        ' When the slab flag matches LRS(2193), rows carry eight fields, the last being
        ' LRS(4612601); otherwise they carry seven. Two rows give two terminators, and an empty
        ' grid gives an empty string.
        If gcSlabFlag = LRS(2193) Then
            Dim loNoOfRow As Integer = grVwDelbrokslab.RowCount - 1
            For i As Integer = 0 To loNoOfRow

                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(4612243)).ToString.Trim
                combinedCCDString += LRS(742841)
                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(811513)).ToString.Trim
                combinedCCDString += LRS(742841)
                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(810532)).ToString.Trim
                combinedCCDString += LRS(742841)
                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(4612444)).ToString.Trim
                combinedCCDString += LRS(742841)
                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(4612518)).ToString.Trim
                combinedCCDString += LRS(742841)
                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(4612554)).ToString.Trim
                combinedCCDString += LRS(742841)
                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(1692945)).ToString.Trim
                combinedCCDString += LRS(742841)
                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(4612601)).ToString.Trim
                combinedCCDString += LRS(1931086)
            Next
        Else
            Dim loNoOfRow As Integer = grVwDelbrokslab.RowCount - 1
            For i As Integer = 0 To loNoOfRow

                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(4612243)).ToString.Trim
                combinedCCDString += LRS(742841)
                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(811513)).ToString.Trim
                combinedCCDString += LRS(742841)
                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(810532)).ToString.Trim
                combinedCCDString += LRS(742841)
                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(4612444)).ToString.Trim
                combinedCCDString += LRS(742841)
                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(4612518)).ToString.Trim
                combinedCCDString += LRS(742841)
                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(4612554)).ToString.Trim
                combinedCCDString += LRS(742841)
                combinedCCDString += grVwDelbrokslab.GetRowCellValue(i, LRS(1692945)).ToString.Trim
                combinedCCDString += LRS(1931086)
            Next
        End If
        Return combinedCCDString
    End Function


    Private Sub LeDevice_EditValueChanging(sender As Object, e As EventArgs)

        Dim lcSqlString As String = ""
        Dim lcName As String = ""
        Try
            ' The lookup is built only on the first change, when no data source exists yet; later
            ' changes reuse it.
            If leDevice.Properties.DataSource Is Nothing Then

                lcSqlString = moQuery.getDeliveryDeviceBrok(gcDatabaseType, 5, "", "", "", goConnection)
                With leDevice
                    .Properties.DataSource = GetLookupTable(lcSqlString, gcServerName, gcUserName, gaSchemaNames(0), lcName, goConnection).DefaultView
                    .Properties.ShowPopupShadow = False
                    ' Typing autocompletes, the drop-down never opens, and Space closes it.
                    ' Display and value use the same column, so the shown text is the stored
                    ' value.
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.DisplayMember = LRS(4612942)
                    .Properties.ValueMember = LRS(4612942)
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If

        Catch ex As Exception
            ' Errors are reported with no owning form.
            CommonError(ex, Nothing)
        End Try

    End Sub

End Class
