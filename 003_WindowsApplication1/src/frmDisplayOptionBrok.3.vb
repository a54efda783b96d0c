' Maintains an option brokerage definition: a code, a description, a default flag, a minimum
' brokerage and a grid of slab rows, each holding a from amount, a to amount and a brokerage
' value. Initialization wires the menu, the data-layer helper and the controls, then fills the
' firm-number combo. Pressing Enter in the slab grid validates the current row and appends a new
' row that starts just above the previous to amount. On save, CheckMandatoryMstFields is meant to
' run first; ConstructTransactionXml then sends the header fields and the grid (serialized by
' GetOptionBrokerGridValues) as one OPTIONBROKER_INSERT transaction. Option Compare Text makes `=`
' string comparisons case-insensitive, but it does not affect `.Equals` calls.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmDisplayOptionBrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' Runs the base post-operation logic first and only then lets the row helper add its option
    ''' rows.
    ''' </summary>
    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As GridView)
        MyBase.CommonAfterOperation(grVwFirmDetails)
        moGdRowUpDownHelper.AddOptionRows()
    End Sub

    ''' <summary>
    ''' Option rows are re-added only when the clear was confirmed. The cast requires e to actually
    ''' be a CcmKeyEventArgs; a plain KeyEventArgs makes CType throw InvalidCastException.
    ''' </summary>
    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        If CType(CObj(e), CcmKeyEventArgs).mbClearYes Then
            moGdRowUpDownHelper.AddOptionRows()
        End If
    End Sub

    ''' <summary>
    ''' Expects a focused data row in grVWAllData. The local mCucat here is separate from the
    ''' form-level mCucat that the column handler and ConstructTransactionXml read.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim mbrow As DataRow
        mbrow = grVWAllData.GetFocusedDataRow
        Dim mCucat, mcFirmNo As String
        mCucat = mbrow(clsDisplayOptionBroker.colCucat).ToString
        mcFirmNo = mbrow(clsDisplayOptionBroker.colFirmNo).ToString
        ' The filter is built by plain concatenation, so firm number 12 gives "<firm column>=12"
        ' with no quoting.
        FindIndex(String.Format(clsDisplayOptionBroker.colFirmNo & "={0}", mcFirmNo), mCucat, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        ' Query sequence 3 feeds the firm-number combo; SetFillMstDetails uses sequence 2 for the
        ' slab grid.
        Dim mcQuery As String = clsDisplayOptionBroker.getDisplayOptionBrok(CurrentDpCode, 3, "", "", CallMode, MainConnection)
        Dim mcColNamesToFill() As String
        ReDim mcColNamesToFill(0)
        mcColNamesToFill(0) = clsDisplayOptionBroker.colFirmNo
        ' Only the firm-number column is copied into the checked combo.
        FillDNFillDisplay(mcQuery, mcColNamesToFill, chkCboEditFirmNo, MainConnection)
    End Sub

    ''' <summary>
    ''' Defaults to query sequence 2 when the caller passes none.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return clsDataLayer.GetDisplayQuery_Helper(lnQuerySeq, MainConnection)
    End Function

    Public Overrides Function GetOrderBy() As String
        Return clsDataLayer.GetOrderBy_Helper()
    End Function

    ''' <summary>
    ''' clsDataLayer must be created before InitControls, because SetCodeExistStruct calls
    ''' clsDataLayer.GetProperValue. Any exception is routed to HandleException instead of
    ''' propagating.
    ''' </summary>
    Private Sub Initialization()

        Try
            mnuBarAutomate.mnuParentFrm = MenuDefinitions.RoleMenus.RootMenuItemsForRole.mnuOptWriterBrok
            clsDataLayer = New LanbeDexOptionBrok_Helper(Me)
            InitControls()
            FillDNFillDisplay()
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' For the writer/broker role, every bar item is hidden first, and then only Exit and Column
    ''' Filter are shown again.
    ''' </summary>
    Private Sub AdjustButtons()
        If IsWriterBrokerRole Then
            Dim mnuItem As BarItemLink
            For Each mnuItem In mnuBarAutomate.Bar1.ItemLinks
                CType(mnuItem.Item, BarButtonItem).Visibility = BarItemVisibility.Never
            Next
            mnuBarAutomate.SetBarItemVisibility(ConScripBrok.mnuExit, True)
            mnuBarAutomate.SetBarItemVisibility(ConScripBrok.mnuColumnFilter, True)
        End If

    End Sub

    Private Sub InitControls()

        ' The row helper is created first because the overrides and grid handlers all go through
        ' moGdRowUpDownHelper.
        moGdRowUpDownHelper = New LdGridRowUpDownHelper(Me, grVwOptionbrok)
        SetInitialGridProperty()
        SetCodeExistStruct()
        SetGridColSpChar()
        LayCtrlNarration.StyleController = StyleController
        ShowCustomerDetailPanel(grVwFirmDetails)

        SetGridFeatures_Base(grVwOptionbrok, False, 3, False)
        FillFirmDetails()
        ProcessPreviousData(Of LanbeDexConScripBrok)(Me)
    End Sub
    Private Sub SetInitialGridProperty()
        TxtCode = ctxtBrokCode
        RepChkEdit = RepChkSelect
    End Sub
    Private Sub SetCodeExistStruct()
        With moCodeExistStruct
            ' GetProperValue chooses between the real name and its alias, for both the code column
            ' and the table used by the code-existence check.
            .CodeColumnName = CStr(clsDataLayer.GetProperValue(colBrokCode, colBrokCodeAlias))
            .TableName = CStr(clsDataLayer.GetProperValue(MasterTables.OptionBrok, MasterTables.OptionBrokAlias))
            .NameShown = OptionBrok.BrokDesc
        End With
    End Sub

    Private Sub SetGridColSpChar()
        ' Chr(34) adds a double quote, and the doubled quote inside the literal adds a second one
        ' to the set.
        mcSpecialChars = "! " & Chr(34) & "# $ % & ""()*+,-;./[\]^_`='"
        mbTreatCharAsValid = True
    End Sub

    ''' <summary>
    ''' Locks both grids against editing, then applies the role-based button visibility.
    ''' </summary>
    Private Sub SetReadOnlyCols()

        grVwFirmDetails.OptionsBehavior.Editable = False
        grVwOptionbrok.OptionsBehavior.Editable = False
        AdjustButtons()
    End Sub


    Private Sub SetFillMstDetails(Optional ByVal cSeriesId As String = Nothing, Optional ByVal cCorpId As String = Nothing)
        Dim mcQuery As String
        ' Comparing a String with Nothing using `=` treats Nothing as "", so an empty series id
        ' also takes the first branch. That branch sends an empty call mode.
        If cSeriesId = Nothing Then
            mcQuery = clsDisplayOptionBroker.getDisplayOptionBrok(CurrentDpCode, 2, "", "", "", MainConnection)
        Else
            mcQuery = clsDisplayOptionBroker.getDisplayOptionBrok(CurrentDpCode, 2, cSeriesId, cCorpId, CallMode, MainConnection)
        End If

        ' The data source is cleared before rebinding, so the grid drops its old binding before
        ' the new records are attached.
        grConOptionbrok.DataSource = Nothing
        grConOptionbrok.DataSource = ReadonlyRecords(mcQuery, MainConnection)
    End Sub

    ''' <summary>
    ''' Every flag defaults to False, so a call with no arguments disables all five text boxes.
    ''' </summary>
    Private Sub SetControlEnableDisable(Optional ByVal ctxtBrokCodeEnable As Boolean = False, Optional ByVal ctxtBrokDescEnable As Boolean = False, Optional ByVal ctxtMakerEnable As Boolean = False, Optional ByVal ctxtCheckerEnable As Boolean = False, Optional ByVal ctxtStatusEnable As Boolean = False)
        ctxtBrokCode.Enabled = ctxtBrokCodeEnable
        ctxtBrokDesc.Enabled = ctxtBrokDescEnable
        ctxtMaker.Enabled = ctxtMakerEnable
        ctxtChecker.Enabled = ctxtCheckerEnable
        ctxtStatus.Enabled = ctxtStatusEnable
    End Sub


    Private Sub grVwOptionbrok_FocusedColumnChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        ' Negative row handles are not data rows, so nothing is validated there.
        If grVwOptionbrok.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        ' Validation applies only for these two mCucat values, and the comparison is
        ' case-sensitive because it uses Equals.
        If Not mCucat.Equals("135") AndAlso Not mCucat.Equals("4514") Then Exit Sub
        If IsPreviewKeyDown = True Then
            ' The flag set by the Enter handling is consumed here, so one Enter press triggers at
            ' most one column-change validation.
            IsPreviewKeyDown = False
        Else
            Exit Sub
        End If
        If Not IsInAddOrEditMode Then Exit Sub
        ' Leaving the end column checks the last row and then the numeric slab ranges. Leaving the
        ' brokerage column runs the percentage check.
        If e.PrevFocusedColumn.Equals(ColEnd) Then
            If moGdRowUpDownHelper.ValidateLastRow(False, clsDisplayOptionBroker.colSLABTO_AMOUNT, True) = True Then
                Dim myval As Boolean = moGdRowUpDownHelper.ValidateNumeric(clsDisplayOptionBroker.ColOptionbrok, clsDisplayOptionBroker.colSLABFROM_AMOUNT, clsDisplayOptionBroker.colSLABTO_AMOUNT, False)
            Else
                Exit Sub
            End If
        ElseIf e.PrevFocusedColumn.Equals(ColBrok) Then

            Dim myBrokeval As Boolean = moGdRowUpDownHelper.CheckPercentage(False, True, clsDisplayOptionBroker.colBroker, clsDisplayOptionBroker.DispBroker)
        End If
    End Sub

    Private Sub grVwOptionbrok_PreviewKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If Not e.KeyCode.Equals(Keys.Enter) Then Exit Sub
        ' Commits the cell being edited so that the validators and the to-amount read below see
        ' the typed value.
        grVwOptionbrok.PostEditor()

        Dim myparams As ValidateParameters
        ' 999999999.99 is the upper bound passed for slab amounts; CheckMandatoryMstFields uses
        ' the same limit. If validation fails, no row is added.
        If Not moGdRowUpDownHelper.ValidateForeignKeys(True, clsDisplayOptionBroker.DispSlabFrom, clsDisplayOptionBroker.DispSlabTo, clsDisplayOptionBroker.colSLABFROM_AMOUNT, clsDisplayOptionBroker.colSLABTO_AMOUNT, 999999999.99) Then
            Exit Sub
        End If


        myparams = moGdRowUpDownHelper.GetMyParam(grVwOptionbrok, clsDisplayOptionBroker.colSLABTO_AMOUNT)
        Dim mysday As Decimal
        ' Val reads the leading numeric part of the text, so a non-numeric to amount gives 0 and
        ' the new row starts at 0.01.
        mysday = Val(myparams.GrvRow(clsDisplayOptionBroker.colSLABTO_AMOUNT)).ToString.Trim
        Dim myEff_date As Double
        ' Example: a last to amount of 5000 makes the next row's from amount 5000.01.
        myEff_date = Convert.ToDouble(mysday) + 0.01

        Dim mdtImportBrok As DataTable
        ' Requires the grid to be bound to a DataView; otherwise TryCast returns Nothing and
        ' .Table throws.
        mdtImportBrok = TryCast(Me.grVwOptionbrok.DataSource, DataView).Table
        Const myBroker As String = "0.00"
        ' The array is positional, so its order must match the table's column order: from amount,
        ' two zeros, then brokerage "0.00".
        mdtImportBrok.Rows.Add(New Object() {myEff_date, 0, 0, myBroker})

        ' Moves focus to the new last row at the end column, so the user types its to amount next.
        grVwOptionbrok.FocusedRowHandle = grVwOptionbrok.RowCount - 1
        grVwOptionbrok.FocusedColumn = ColEnd
    End Sub

    ''' <summary>
    ''' Builds one record per grid row: fields joined by valSepOne, each record ended by
    ''' valSepRecord. Add mode, or an empty CallMode, sends five fields (from, to, brokerage, maker,
    ''' record date); other modes add the checker as a sixth field.
    ''' </summary>
    Private Function GetOptionBrokerGridValues() As String
        Dim grlocOptionbrok As String = String.Empty

        Dim myPost As Boolean = grVwOptionbrok.PostEditor()

        ' Each cell's ToString is called directly, so a cell value of Nothing would throw. DBNull
        ' becomes "".
        If CallMode = CallType.ConCallAdd Or CallMode = "" Then
            For ctr As Integer = 0 To grVwOptionbrok.RowCount - 1
                grlocOptionbrok &= grVwOptionbrok.GetRowCellValue(ctr, clsDisplayOptionBroker.colSLABFROM_AMOUNT).ToString.Trim & _
                    valSepOne & grVwOptionbrok.GetRowCellValue(ctr, clsDisplayOptionBroker.colSLABTO_AMOUNT).ToString.Trim _
                    & valSepOne & grVwOptionbrok.GetRowCellValue(ctr, clsDisplayOptionBroker.colBroker).ToString.Trim _
                    & valSepOne & grVwOptionbrok.GetRowCellValue(ctr, clsDisplayOptionBroker.CodeMaker).ToString().Trim _
                    & valSepOne & grVwOptionbrok.GetRowCellValue(ctr, clsDisplayOptionBroker.CodeRecDate).ToString().Trim & valSepRecord
            Next
        Else
            For ctr As Integer = 0 To grVwOptionbrok.RowCount - 1
                grlocOptionbrok &= grVwOptionbrok.GetRowCellValue(ctr, clsDisplayOptionBroker.colSLABFROM_AMOUNT).ToString.Trim & _
                    valSepOne & grVwOptionbrok.GetRowCellValue(ctr, clsDisplayOptionBroker.colSLABTO_AMOUNT).ToString.Trim _
                    & valSepOne & grVwOptionbrok.GetRowCellValue(ctr, clsDisplayOptionBroker.colBroker).ToString.Trim _
                    & valSepOne & grVwOptionbrok.GetRowCellValue(ctr, clsDisplayOptionBroker.CodeMaker).ToString().Trim _
                    & valSepOne & grVwOptionbrok.GetRowCellValue(ctr, clsDisplayOptionBroker.CodeRecDate).ToString().Trim _
                    & valSepOne & grVwOptionbrok.GetRowCellValue(ctr, clsDisplayOptionBroker.CodeChecker).ToString().Trim _
                    & valSepRecord
            Next

        End If
        Return grlocOptionbrok
    End Function
    ''' <summary>
    ''' Sends the form as name/value entries separated by valsepfour. On a success-code reply,
    ''' cCodicor receives the second valSepOne field and the method returns True. An error-marker
    ''' reply yields the text starting six characters after ErrMsgPrefix; any other reply is used
    ''' whole. Both failure paths show the text and return False.
    ''' </summary>
    Private Function ConstructTransactionXml(ByRef cCodicor As String) As Boolean
        Dim mCalPerms As New ArrayList

        With mCalPerms
            .Add("Conversation_Id" & valsepfour & iniConvID)
            .Add("Firms" & valsepfour & Firms)
            .Add("UserID" & valsepfour & defHostLoginID)
            .Add("Cucat" & valsepfour & mCucat)
            .Add("Brok" & valsepfour & ctxtBrokCode.Text.ToString.Trim)
            .Add("Brok_Desc" & valsepfour & ctxtBrokDesc.Text.ToString.Trim)
            ' Updates the IsDefault field from the checkbox as a side effect before the value is
            ' sent.
            IsDefault = chkIsBrokDefault.Checked
            .Add("Is_Default" & valsepfour & IsDefault)
            .Add("Min_Brok" & valsepfour & dtxtMinBrok.Text)
            .Add("Optionbrok" & valsepfour & GetOptionBrokerGridValues())
            .Add("Entity_Operation" & valsepfour & CallMode)
            ' The session entry is TransSessionKey followed directly by SessionID, with no
            ' valsepfour in between.
            .Add(TransSessionKey & SessionID)
        End With
        Dim myval
        Dim mSplitArr() As String
        myval = ExecTransaction("OPTIONBROKER_INSERT", mCalPerms, SessionID, TransConnection, TransServerList(0), 1)

        ' Substring(0, 2) requires a reply of at least two characters.
        If myval.Substring(0, 2) = TransSuccessCode Then
            mSplitArr = Split(myval, valSepOne)
            cCodicor = mSplitArr(1).Trim
        ElseIf CBool(myval.Contains(ErrMsgMarker)) Then
            mSplitArr = myval.Split(ErrMsgSeparator)
            cCodicor = mSplitArr(0).Substring(mSplitArr(0).IndexOf(ErrMsgPrefix) + 6)
            ShowMessage(cCodicor, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        Else
            cCodicor = CStr(myval)
            ShowMessage(cCodicor, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' ctrl is late-bound, so it must expose a Text property. Blank text or DefaultNullText, after
    ''' trimming, fails and shows a tooltip beside the control.
    ''' </summary>
    Private Function CheckMandatory(ByVal ctrl As Object, ByVal cMsg As String) As Boolean
        If ctrl.Text.Trim.Equals(String.Empty) Or ctrl.Text.Trim.Equals(clsDisplayOptionBroker.DefaultNullText) Then
            moCcmTooltip.ShowToolTip(ctrl, cMsg, SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' The checks run in order and stop at the first failure, so the user sees only one prompt.
    ''' Header fields are checked first, then the code's existence, and last the grid: last row,
    ''' numeric ranges, the 999999999.99 maximum and the brokerage percentage.
    ''' </summary>
    Private Function CheckMandatoryMstFields() As Boolean
        If CheckMandatory(chkCboEditFirmNo, clsDisplayOptionBroker.DispFirmNo) = False Then Return False

        If CheckMandatory(ctxtBrokCode, clsDisplayOptionBroker.COLBrok) = False Then Return False
        If CheckCodeExist(Nothing) = False Then Return False

        If CheckMandatory(ctxtBrokDesc, clsDisplayOptionBroker.COLBrokDesc) = False Then Return False
        If moGdRowUpDownHelper.ValidateLastRow(True, clsDisplayOptionBroker.colSLABTO_AMOUNT, True) = False Then Return False
        If moGdRowUpDownHelper.ValidateNumeric(clsDisplayOptionBroker.ColOptionbrok, clsDisplayOptionBroker.colSLABFROM_AMOUNT, clsDisplayOptionBroker.colSLABTO_AMOUNT, True) = False Then Return False
        If moGdRowUpDownHelper.ValidateMaxValue(True, 999999999.99, clsDisplayOptionBroker.colSLABTO_AMOUNT) = False Then Return False
        If moGdRowUpDownHelper.CheckPercentage(True, False, clsDisplayOptionBroker.colBroker, clsDisplayOptionBroker.DispBroker) = False Then Return False
        Return True
    End Function

End Class
