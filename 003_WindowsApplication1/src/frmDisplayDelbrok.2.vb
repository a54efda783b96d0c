' Maintains brokerage slab definitions in a form: a brokerage type code with its description, a
' grid of firms, and an editable grid of From/End slabs with percent, fixed and minimum amounts.
' Setup links the menu, creates the slab validator bound to grVwDelbrokslab, points the base class
' at this form's controls and lookup table, and loads data through moDeldetails.getDisplayDelBrok,
' whose second argument selects the query (1 display, 2 firm grid, 3 firm list). Pressing Enter in
' the slab grid validates the current row and appends the next slab, and leaving a slab column
' revalidates it. Option Compare Text makes the "=" string comparisons in this file
' case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR


Partial Public Class frmDisplayDelbrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    Dim moDeldetails As clsLdmasterdetails
    Private mHelper As LanbeDexDelbrok_Helper
    Dim IsNotDefault As Object


#Region "Properties"

    ''' <summary>
    ''' Created in InitializerForm_CoreLvl over grVwDelbrokslab, so the overrides and grid events
    ''' that use it need that setup to have run first.
    ''' </summary>
    Dim moSharesSlabDelvr As clsSlabValidation
    ''' <summary>
    ''' Used to check Form key preview
    ''' </summary>
    ''' <remarks></remarks>
    Private Property IsPreviewKeyDown As Boolean

    ''' <summary>
    ''' The setter stores the opposite flag in the other form: True becomes "0", "0" becomes True,
    ''' False becomes "1" and "1" becomes False, and any other value leaves the stored value as it
    ''' was. The getter returns the stored form, so after setting True a read gives "0".
    ''' </summary>
    Public Property IsDefault As Object
        Get
            Return IsNotDefault
        End Get
        Set(value As Object)
            If value.Equals(True) Then
                IsNotDefault = "0"
            ElseIf value.Equals("0") Then
                IsNotDefault = True
            ElseIf value.Equals(False) Then
                IsNotDefault = "1"
            ElseIf value.Equals("1") Then
                IsNotDefault = False
            End If
        End Set
    End Property


#End Region

#Region "Overrides"
    ''' <summary>
    ''' Performs Firm Level operations
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As GridView)
        ' The base operation runs first, then the slab validator's edit-mode state is cleared, so
        ' the next add or edit starts without values left from this one.
        MyBase.CommonAfterOperation(grVwFirmDetails)
        moSharesSlabDelvr.ClearEditModeVariables()
    End Sub

    ''' <summary>
    ''' Override to clear edit mode and add mode variables while in any mode and ESC is pressed
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub ClearForm(e As KeyEventArgs, ByRef grVwFirmDetails As GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        ' The edit state is cleared only when the clear was confirmed; e must be a CcmKeyEventArgs
        ' for the cast to succeed.
        If CType(e, CcmKeyEventArgs).mbClearYes = True Then
            moSharesSlabDelvr.ClearEditModeVariables()
        End If
    End Sub

    ''' <summary>
    ''' This function will be triggerred on grid row click
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub FocusRowChanged(ByVal e As FocusedRowChangedEventArgs)
        Dim lodatarow As DataRow = grVWAllData.GetFocusedDataRow
        Dim loContract As String = lodatarow("ContractId").ToString()
        Dim lofirmNo As String = lodatarow("FirmNo").ToString()
        ' The firm number is wrapped in single quotes before it reaches FindIndex, together with
        ' the contract id from the same focused row.
        FindIndex(String.Format("'{0}'", lofirmNo), loContract, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim lcSqlcounts As String = moDeldetails.getDisplayDelBrok(mCompid, 3, "", "", mCompanyID, OraOfficeLocationCode)
        ' Query 3 fills the checked combo chkCboEditFirmNo, keyed on the FirmNo column.
        FillDNFillDisplay(lcSqlcounts, New String() {"FirmNo"}, chkCboEditFirmNo, OraOfficeLocationCode)
    End Sub

    Public Overrides Function GetOrderBy() As String
    End Function
    Public Overrides Function GetDisplayQuery(Optional lnQuerySeq As Integer = 2) As String
        ' The display query always comes from mode 1 with no exclusion list.
        Dim lcSql As String = moDeldetails.getDisplayDelBrok(mCompid, 1, "", "", mCompanyID, OraOfficeLocationCode)
        Return lcSql
    End Function

    Private Sub InitializeForm()
        Try
            mnuBarAutomate.mnuParentFrm = frmMain.mnuDelBrok
            mHelper = New LanbeDexDelbrok_Helper(Me)
            ' Core initialisation has to come before FillDNFillDisplay because it creates the slab
            ' validator and binds the base-class controls.
            InitializerForm_CoreLvl()
            FillDNFillDisplay()
        Catch ex As Exception
            CcmExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Sub DisableButtonsDuringOperation()
        Dim mnuItem As DevExpress.XtraBars.BarItemLink
        ' When the flag is set, every Bar1 link is hidden and then only Del_Name and Lock are
        ' shown again; each linked item must be a BarButtonItem for the cast.
        If IsDisableDuringOperation = True Then
            For Each mnuItem In mnuBarAutomate.Bar1.ItemLinks
                CType(mnuItem.Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Next
            mnuBarAutomate.SetBarItemVisibility(mnuBarAutomate.Del_Name, True)
            mnuBarAutomate.SetBarItemVisibility(mnuBarAutomate.Lock, True)
        End If
    End Sub

    ''' <summary>
    ''' Initializes the form Code Level Changes
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializerForm_CoreLvl()
        moSharesSlabDelvr = New clsSlabValidation(Me, grVwDelbrokslab)
        InitializeTxtBoxControlName()
        InitializeCodeExistStruct()
        InitializeSpecialCharSet()

        LayCtrlNarration.StyleController = Me.StyleController
        Call SetGridColumnByDefaultFirmNameAtsuper(grVwFirmDetails)

        ' Loads the firm grid with no filter once the validator and the control mappings exist.
        FillFirmDetails(Nothing, Nothing)

        SetFormLevelDetails(Of LanbeDexConScripBrok)(Me)
    End Sub


    Private Sub InitializeTxtBoxControlName()
        ' Points the base class's shared TxtCode and RepChkEdit references at this form's
        ' brokerage code box and grid check editor.
        TxtCode = ctxtBrokCode
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub InitializeCodeExistStruct()
        ' The duplicate-code check uses transtype.broktyp in the global company space and
        ' broktyp.name otherwise.
        If (mCompanyID = CcmConst.CcmGlobalSpace) Then
            With moCodeExistStruct
                .CodeColumnName = "broktyp"
                .TableName = "transtype"
            End With
        Else
            With moCodeExistStruct
                .CodeColumnName = "name"
                .TableName = "broktyp"
            End With
        End If
        With moCodeExistStruct
            .NameShown = "Brok " + " Type " + " Code"
        End With
    End Sub

    Private Sub InitializeSpecialCharSet()
        ' Sets the apostrophe as the special-character set, with mbTreatCharAsValid set to True.
        mcSpecialChars = "'"
        mbTreatCharAsValid = True
    End Sub

    Private Sub FormPreRunSubLevelOper()
        mnuBarAutomate.moFormLayCtrl = Me.LayCtrlNarration
        ' Both grids start read-only before the menu buttons are hidden.
        grVwFirmDetails.OptionsBehavior.Editable = False
        grVwDelbrokslab.OptionsBehavior.Editable = False
        DisableButtonsDuringOperation()

    End Sub

    Private Sub SetGridFeatures_Firm(Optional ByVal lcfirmcodeexcludelist As String = Nothing, Optional ByVal lci As String = Nothing)
        Dim lcFirmDisp As String


        ' A Nothing list also takes this branch, because "=" treats Nothing as an empty string;
        ' that branch sends blank exclusion, lci and company arguments.
        If lcfirmcodeexcludelist = String.Empty Then
            lcFirmDisp = moDeldetails.getDisplayDelBrok(mCompid, 2, "", "", "", OraOfficeLocationCode)
        Else
            lcFirmDisp = moDeldetails.getDisplayDelBrok(mCompid, 2, lcfirmcodeexcludelist, lci, mCompanyID, OraOfficeLocationCode)
        End If

        ' The data source is cleared before reassigning so the grid rebinds to the new table.
        grConDelbrokslab.DataSource = Nothing
        grConDelbrokslab.DataSource = CreateAccessDataSource(lcFirmDisp, OraOfficeLocationCode)
        SetGridFeatures_Base(grVwDelbrokslab, False, -1, True)
    End Sub

    ''' <summary>
    ''' Every flag defaults to False, so a call with no arguments disables all five text boxes.
    ''' </summary>
    Private Sub SetScrollWhileEdit_SaleIndent(Optional ByVal c1 As Boolean = False, _
                                     Optional ByVal c2 As Boolean = False, _
                                     Optional ByVal c7 As Boolean = False, _
                                     Optional ByVal c8 As Boolean = False, _
                                     Optional ByVal c9 As Boolean = False)
        ctxtBrokCode.Enabled = c1
        ctxtBrokDesc.Enabled = c2
        ctxtMaker.Enabled = c7
        ctxtChecker.Enabled = c8
        ctxtStatus.Enabled = c9
    End Sub
#End Region


#Region "Events"

    Private Sub grVwDelbrokslab_FocusedColumnChanged(e As FocusedColumnChangedEventArgs)
        ' Negative handles are not data rows, so nothing is validated on them.
        If grVwDelbrokslab.FocusedRowHandle < 0 Then Exit Sub
        If mCucat.Equals("N") OrElse mCucat.Equals("A") Then
            ' Validation runs only when IsPreviewKeyDown is set, and the flag is reset first, so
            ' each set flag allows one pass; it is used up even when the form is not in add or
            ' edit mode.
            If IsPreviewKeyDown Then
                IsPreviewKeyDown = False
            Else
                Exit Sub
            End If
            If Not IsInAddOrEditMode Then Exit Sub
            ' Checks the column the user just left: End is limited to 999999999.9999 and then
            ' checked against From, while the percent and minimum brokerage columns are checked
            ' for negative values.
            If (CType(e.PrevFocusedColumn, GridColumn).Equals(ColEnd)) Then
                If Not moSharesSlabDelvr.ValidateMaxLength(False, "end", 999999999.9999) Then Exit Sub '----Checking for maximum length
                moSharesSlabDelvr.ValidateEndSlab("End", "From", "end", False)
            ElseIf (CType(e.PrevFocusedColumn, GridColumn).Equals(ColPBrok)) Then
                If Not moSharesSlabDelvr.ValidatePercValueNegative(False, True, "Percent", "broktyp") Then Exit Sub
            ElseIf (CType(e.PrevFocusedColumn, GridColumn).Equals(ColDBrok)) Then
                If Not moSharesSlabDelvr.ValidatePercValueNegative(False, True, "minbrok", "From") Then Exit Sub
            End If
        End If
    End Sub

    Private Sub grVwDelbrokslab_PreviewKeyDown(e As KeyEventArgs)
        If e.KeyCode.Equals(Keys.Enter) Then

            ' Commits the open cell editor so validation reads the value just typed.
            grVwDelbrokslab.PostEditor()
            If Not moSharesSlabDelvr.ValidateMaxAndOtherColOnDownArrow(True, "End", "End Value", "From", "end", 999999999.99) Then Exit Sub
            Dim gvr As ValidateParameters = moSharesSlabDelvr.mrRowEnter(grVwDelbrokslab, "end")
            ' Val reads the End of the current row; the next slab starts 0.01 above it, so an End
            ' of 500 gives a new row starting at 500.01.
            Dim FromVlue As Decimal = Val(gvr.GrvRow("end")).ToString.Trim
            Dim ToVlue As Double = Convert.ToDouble(FromVlue) + 0.01

            Dim dt As DataTable
            dt = TryCast(grVwDelbrokslab.DataSource, DataView).Table
            ' Values are added by the table's column position: the new start, zeros for the
            ' amounts and "N" flags.
            dt.Rows.Add(ToVlue, 0, 0, "N", 0, "N")
            ' Focuses the End cell of the new last row so the user types its upper bound next.
            grVwDelbrokslab.FocusedRowHandle = grVwDelbrokslab.RowCount - 1
            grVwDelbrokslab.FocusedColumn = ColEnd

        End If
    End Sub

    Private Sub ShowNarration(lcNarration As String)
        moCcmTooltip.ShowToolTip(Me.ctxtBrokCode, lcNarration, Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
        ' After the tooltip, the code and description are cleared and focus returns to the code
        ' box for re-entry.
        Me.ctxtBrokCode.Text = String.Empty
        Me.ctxtBrokDesc.Text = String.Empty
        ctxtBrokCode.Focus()

    End Sub


    Private Function GetStringToDisplayNaration() As String
        Dim lcnarrationString As String = String.Empty
        ' Commits any pending edit so the last typed cell is included.
        grVwDelbrokslab.PostEditor()
        ' Each row becomes its values trimmed and joined by "','" and closed with "'),", so a row
        ' of 0, 100, 1, 0, 5, N, A gives "0','100','1','0','5','N','A'),"; the global space adds
        ' CodeId as an eighth value.
        If mCompanyID = CcmConst.CcmGlobalSpace Then
            For Lnctr As Integer = 0 To grVwDelbrokslab.RowCount - 1
                lcnarrationString = lcnarrationString & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "From").ToString.Trim & "','" & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "end").ToString.Trim & "','" & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "Percent").ToString.Trim & "','" & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "fixed").ToString.Trim & "','" & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "minbrok").ToString.Trim & "','" & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "slab").ToString.Trim & "','" & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "status").ToString.Trim & "','" & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "CodeId").ToString.Trim & "')" & ","
            Next
        Else
            For Lnctr As Integer = 0 To grVwDelbrokslab.RowCount - 1
                lcnarrationString = lcnarrationString & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "From").ToString.Trim & "','" & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "end").ToString.Trim & "','" & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "Percent").ToString.Trim & "','" & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "fixed").ToString.Trim & "','" & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "minbrok").ToString.Trim & "','" & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "slab").ToString.Trim & "','" & _
                    grVwDelbrokslab.GetRowCellValue(Lnctr, "status").ToString.Trim & "')" & ","
            Next
        End If
        ' An empty grid returns an empty string; otherwise the result has no leading quote and
        ' keeps its trailing comma.
        Return lcnarrationString
    End Function

#End Region

End Class
