' Option Compare Text makes the string comparisons and Split calls here case-insensitive. The form
' shows client scrip brokerage records and edits their slab rows, fetching every query from
' LanbeDexClientScrip.GetClScripBrok with a sequence number: 1 and 3 for the display list, 2 for
' slab details, and 4 for the client search. Initialisation sets the menu parent, then builds the
' CommonFunctions helper over the slab grid, then the validation object, and fills the display
' last because that step depends on both. Changing the focused display row locates the record by
' firm, letter and scrip code. Key handlers add slab rows on Enter, open searches on F2, and
' validate the slab cell just left.
Option Compare Text
Imports System.Runtime.CompilerServices
Imports System.Data
Imports System.Windows.Forms.BindingContext
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports System.Windows.Forms
Imports System.Drawing
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraBars
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraEditors.Repository
Partial Public Class frmDisplayClScripBrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

#Region "Variables & Enums"

    ''' <summary>
    ''' Set outside this file; focusedColumn_changed clears it, so each time it is set, at most one
    ''' column change runs validation.
    ''' </summary>
    Private Property IsPreviewKeyDown As Boolean

#End Region

#Region "Override Function"

    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.CommonAfterOperation(grVwFirmDetails)
        objCommonFunctions.CommonAfterOpFillAutoFillForCommon()
    End Sub
    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        ' The cast fails unless e is really a CcmKeyEventArgs; auto-fill values are refilled only
        ' when the clear was confirmed.
        If CType(e, CcmKeyEventArgs).mbClearYes = True Then objCommonFunctions.CommonAfterOpFillAutoFillForCommon()
    End Sub
    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' Assumes a data row has focus; the three key values are read from it.
        Dim dr As DataRow = grVWAllData.GetFocusedDataRow()
        Dim ScripMaintID As String = dr(CONST_ColScripCode).ToString()
        Dim Firm As String = dr(CONST_ColFirm).ToString()
        Dim Letter As String = dr(CONST_ColLetter).ToString()

        ' Firm and letter are joined with no separator, so firm "1" and letter "A" give "1A".
        Me.FindIndex(String.Format("{0}{1}", Firm, Letter), ScripMaintID, True, True)

    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim DisplayQuery As String = LanbeDexClientScrip.GetClScripBrok(GET_ClscripBrokDetails, 3, "", "", HdnCucatSelected, "", DatabaseType)
        FillDNFillDisplay(DisplayQuery, {CONST_ColFirm, CONST_ColLetter}, chkCboEditFirmNo, DatabaseType)
    End Sub

    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim DisplayQuery As String = LanbeDexClientScrip.GetClScripBrok(GET_ClscripBrokDetails, 1, "", "", HdnCucatSelected, "", DatabaseType)
        Return DisplayQuery
    End Function
#End Region

#Region "Form Events"

    Private Sub frmDisplayClScripBrok_Initialize()
        Try

            mnuBarAutomate.mnuParentFrm = BarMenuVariables.mnuclscripbrok

            ' Must run before the validation object is built and before FillDNFillDisplay, which
            ' rely on the helpers and lookups set up here.
            Call InitializeVariables()

            objBaseValidateOperations = New frmDisplayClScripBrok_BaseUserOperations(Me)
            FillDNFillDisplay()
        Catch ex As Exception
            ' Any failure during setup is shown to the user rather than raised to the caller.
            ShowError(ex, Me)
        End Try
    End Sub

    Private Sub SetBarItemVisibility_Base()
        If CAN_ALLOW_FORM_Shown = True Then
            Dim mnuitem As DevExpress.XtraBars.BarItemLink
            ' Hides every button on the bar first, so only the two items below remain visible.
            For Each mnuitem In mnuBarAutomate.Bar1.ItemLinks
                CType(mnuitem.Item, DevExpress.XtraBars.BarButtonItem).Visibility = BarItemVisibility.Never
            Next
            mnuBarAutomate.SetBarItemVisibility(CONST_DisplayMnuClScripBrok, True)
            mnuBarAutomate.SetBarItemVisibility(CONST_DisplayMnuClScripBrokSLAB, True)
        End If
    End Sub

#End Region

#Region "Initialize Variables"

    Private Sub InitializeVariables()
        ' The helper is bound to the slab grid view, so its row checks and auto-fill act on slab
        ' rows.
        objCommonFunctions = New CommonFunctions(Me, grVwclscripbrokslab)

        Call IntializeVariables_Base()

        LayCtrlNarration.StyleController = Me.StyleController
        SetEditors_Tag(grVwFirmDetails)
        SetGridFeatures_Base(grVwclscripbrokslab, True, 9, False)

        LDLookup.FillLook(Of LanbeDexClScripBrok)(Me)
    End Sub

    Private Sub IntializeVariables_Base()
        RepChkEdit = RepChkSelect
    End Sub

#End Region

#Region "Functions"

    Private Sub EnabletheKeyStrokeEvents_Base()
        grVwFirmDetails.OptionsBehavior.Editable = False
        grVwclscripbrokslab.OptionsBehavior.Editable = False

        SetBarItemVisibility_Base()
    End Sub

    Private Sub FillGridDetails(Optional ByVal Script As String = Nothing, Optional ByVal Firm As String = Nothing, Optional ByVal Letter As String = Nothing)
        Dim strSQL As String

        ' Under VB rules Nothing equals String.Empty, so both an omitted and a blank scrip load
        ' the unfiltered slab query.
        If Script = String.Empty Then
            strSQL = LanbeDexClientScrip.GetClScripBrok(GET_ClscripBrokDetails, 2, "", "", "", "", DatabaseType)
        Else
            strSQL = LanbeDexClientScrip.GetClScripBrok(GET_ClscripBrokDetails, 2, Script, Letter,
                                                         HdnCucatSelected, Firm, DatabaseType)
        End If

        ' Clearing the source first makes the grid drop its old binding before the new table is
        ' attached.
        grConclscripbrokslab.DataSource = Nothing
        grConclscripbrokslab.DataSource = CreateDataSource(strSQL, DatabaseType)

    End Sub

    Private Sub InsertDefaultRowByPressingF7(e As KeyEventArgs)
        ' Only the Enter key does anything, whatever the method name says.
        If Not e.KeyCode.Equals(Keys.Enter) Then Exit Sub
        grVwclscripbrokslab.PostEditor()
        ' Any failed check stops here before a row is added.
        If Not objCommonFunctions.ValidateIsRowCountEqual(True, CONST_ColTo, CONST_m_AccName, CONST_RowCountExceedsMsg, CONST_ColFrom, 9999999.9999) Then Exit Sub
        Dim objCountRows As ValidateParameters = objCommonFunctions.ValidateRowCountExceeds(grVwclscripbrokslab, CONST_ColFrom)
        ' Val reads the leading number of the From cell, then CDec parses its trimmed text.
        Dim ColFromValue As Decimal = CDec(Val(objCountRows.GrvRow(CONST_ColFrom)).ToString().Trim())
        ' The new row starts just past that value: a From of 100.5 gives 100.5001.
        Dim ColToValue As Double = Convert.ToDouble(ColFromValue) + 0.0001
        Dim dtSqlTable = TryCast(grVwclscripbrokslab.DataSource, DataView).Table
        ' Values go into the table by position, so these eleven entries must match the table's
        ' column order.
        dtSqlTable.Rows.Add(New Object() {ColToValue, 0, 0, InsertDefaultValue, 0, InsertDefaultValue, 0, InsertDefaultValue, 0, 0, InsertDefaultValue})
        ' Moves focus to the new last row and its From column so entry can continue there.
        grVwclscripbrokslab.FocusedRowHandle = grVwclscripbrokslab.RowCount - 1
        grVwclscripbrokslab.FocusedColumn = grVwclscripbrokslab.Columns(CONST_ColFrom)
    End Sub

    Private Sub SetEditable(Optional ByVal ctxtScripCode As Boolean = False, Optional ByVal ctxtScripName As Boolean = False, Optional ByVal ctxtClientCode As Boolean = False, Optional ByVal ctxtClientName As Boolean = False, Optional ByVal ctxtMaker As Boolean = False, Optional ByVal ctxtChecker As Boolean = False, Optional ByVal ctxtStatus As Boolean = False)
        Me.ctxtScripCode.Enabled = ctxtScripCode
        Me.ctxtScripName.Enabled = ctxtScripName
        Me.ctxtClientCode.Enabled = ctxtClientCode
        Me.ctxtClientName.Enabled = ctxtClientName
        Me.ctxtMaker.Enabled = ctxtMaker
        Me.ctxtChecker.Enabled = ctxtChecker
        Me.ctxtStatus.Enabled = ctxtStatus

    End Sub

    Private Sub focusedColumn_changed(e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)

        ' Negative handles mean no ordinary data row has focus, so nothing is checked.
        If (grVwclscripbrokslab.FocusedRowHandle < 0) Then Exit Sub
        StatusLblCaption = NEW_LEAD_SCRIP
        ' Validation runs only for the DSS and DP categories; the caption is set before this
        ' check, so it changes for every category.
        If Not mCucat.Equals(CONST_DSS) AndAlso Not mCucat.Equals(CONST_DP) Then Exit Sub
        ' The flag is consumed here, so a column change that was not preceded by setting it skips
        ' validation.
        If IsPreviewKeyDown = True Then IsPreviewKeyDown = False Else Exit Sub
        If Not IsInAddOrEditMode Then Exit Sub
        ' The branch depends on the column just left, so the cell the user finished editing is the
        ' one checked.
        If e.PrevFocusedColumn.Equals(ColEnd) Then
            objCommonFunctions.ValidateEndColumn(False, CONST_ColFrom, True)
        ElseIf e.PrevFocusedColumn.Equals(ColBrokerage) Then
            objCommonFunctions.ValidateBrokerage(False, True, CONST_ColBrokStart, CONST_ColBrokEnd)
        ElseIf e.PrevFocusedColumn.Equals(ColDSquare) Then
            objCommonFunctions.ValidateDSquare(False, True)
        ElseIf e.PrevFocusedColumn.Equals(ColSettle) Then
            objCommonFunctions.ValidateSettle(False, CONST_ColTo, CONST_NonDel, True)
        ElseIf e.PrevFocusedColumn.Equals(ColOpenPos) Then
            objCommonFunctions.ValidateOpenPos(False, True)
        End If
    End Sub

    Private Sub CallSearchScreenOnF2(e As KeyEventArgs)
        If Not e.KeyCode.Equals(Keys.F2) Then Exit Sub
        ' No search is offered until a category is chosen.
        If mCucat = "" Then Exit Sub

        Dim objfrmCommonSearch As New frmCommonSearch
        If ctxtClientCode.ContainsFocus Then
            SearchOnF2ClientCode(objfrmCommonSearch)
        ElseIf ctxtScripCode.ContainsFocus Then
            objBaseValidateOperations.ScripSearch(ctxtScripCode.Text, ctxtScripName.Text, Me.ctxtScripCode)
        End If
        ' Disposed on every path; the scrip branch never uses this dialog.
        objfrmCommonSearch.Dispose()
    End Sub

    Private Sub SearchOnF2ClientCode(objfrmCommonSearch As frmCommonSearch)
        ' Without a selected firm the search is not shown.
        If Not objBaseValidateOperations.CheckFirmSelected(CONST_Firm, CONST_ColFirmText) Then Exit Sub
        Dim FirmNoRate As String = objBaseValidateOperations.GetFirmNumber_Brok(COnfFirmRate)
        Dim srchQuery As String = LanbeDexClientScrip.GetClScripBrok(GET_ClscripBrokDetails, 4,
                                                                      "", FirmNoRate, "", "", DatabaseType)
        ' For SQL databases the fetched query is decrypted and only the text before its first
        ' space is kept.
        If DatabaseType = SQLDb Then
            srchQuery = CommonCryptoEngine.DecryptSql(srchQuery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            Dim arrQuery() As String = Split(srchQuery, CONST_SPACE_CHAR, , vbTextCompare)
            srchQuery = arrQuery(0)
        End If
        objfrmCommonSearch.pcSearchFormCap = SearchFormClientCodeCap
        With objfrmCommonSearch
            .pcColWidth = ClientCodeColwidth
            .Height = 348
            .SearchSQL = srchQuery
            .OrderBy = ClientCodeOrderBy
            .SearchFiledsList = ClientCodeSearchFieldsList
            .ShowDialog(Me)
        End With
        ' The dialog returns code and name separated by a colon; with fewer than two parts, as on
        ' an empty return, the text boxes keep their values.
        Dim arrRet() As String = Split(objfrmCommonSearch.pcSearchRetString, CONST_COLON_CHAR, , CompareMethod.Text)
        If arrRet.Count > 1 Then
            ctxtClientCode.Text = arrRet(0).ToString
            ctxtClientName.Text = arrRet(1).ToString
        End If
    End Sub
    ''' <summary>
    ''' Passes the client code and name to the shared firm check along with the client-name column
    ''' and firm constant.
    ''' </summary>
    Private Function CodeExtis_Click() As Boolean
        Return objBaseValidateOperations.CodeExitsInFirm_Common(ctxtClientCode.Text,
                                                             ctxtClientName.Text, CONST_ColClientName2, CONST_Firm, ctxtClientCode)
    End Function
    ''' <summary>
    ''' The same shared check applied to the scrip code and name, using the scrip segment constant.
    ''' </summary>
    Private Function CodeExistsInFirm_Scrip_Click() As Boolean
        Return objBaseValidateOperations.CodeExitsInFirm_Common(ctxtScripCode.Text, ctxtScripName.Text, CONST_ColScripName, ConstScripSeg, ctxtScripCode)
    End Function

#End Region

End Class
