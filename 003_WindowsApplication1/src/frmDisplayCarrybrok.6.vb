' Maintains carry-forward brokerage records: a code, a name, a default flag, a minimum value, the
' firms the record applies to, and a slab grid of start and end amounts with a rate per slab. The
' base form's menu calls the interface methods, which route to the On* handlers, while display
' queries, ordering, find and browse are handed to LanbeDexCarrybrok_Helper. Slab-grid checks go
' to JobBrokGridValidation, and both save and delete send the form's fields and the serialised
' slab rows to one stored procedure through CallProcedure. The mode letter mCucat is shared across
' handlers, and grid editing, row adding and keyboard validation only run while it is "I" or "U".
' Option Compare Text makes every "=" string comparison here case-insensitive, but it does not
' affect .Equals calls.
Option Compare Text

Imports CCMService.Common.CommonOperation
Imports LdSchil

Public Class frmDisplayCarrybrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    Dim moDisplayCarryBrok_Helper As LanbeDexCarrybrok_Helper
    Dim mIsDefault As Object
    ''' <summary>
    ''' Validator bound to the slab grid grVwCarrybrokslab. It is created in OnInitialiseChild and
    ''' used by every slab check, by row removal and by the post-operation refresh.
    ''' </summary>
    Private moBrokGrvValidate As JobBrokGridValidation
    ''' <summary>
    ''' Brokerage code to open on first display when the form is opened from the client.
    ''' DisplayRecord uses it once and then clears it.
    ''' </summary>
    Public pcCarryBrok As String = String.Empty
    ''' <summary>
    ''' Converts in both directions. Setting True stores "Y" and setting False stores "N", so
    ''' CallProcedure can append it as text. Setting "Y" stores True and setting "N" stores False,
    ''' so DisplayRecord can assign it to a checkbox. Any other value leaves the stored value
    ''' unchanged. String.Equals is ordinal, so "y" matches nothing.
    ''' </summary>
    Public Property IsDefault As Object
        Set(value As Object)
            If value.Equals(True) Then
                mIsDefault = "Y"
            ElseIf value.Equals("Y") Then
                mIsDefault = True
            ElseIf value.Equals(False) Then
                mIsDefault = "N"
            ElseIf value.Equals("N") Then
                mIsDefault = False
            End If
        End Set
        Get
            Return mIsDefault
        End Get
    End Property
    ''' <summary>
    ''' One-shot flag set by Tab, Left or Right in the slab grid's KeyDown and reset by
    ''' OnFocusedColumnChanged. It limits column validation to focus moves made from the keyboard.
    ''' </summary>
    Private Property IsPreviewKeyDown As Boolean = False
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        OnInitialise()

    End Sub
    ''' <summary>
    ''' The code is stored before OnInitialise runs, so anything triggered during initialisation
    ''' already sees it.
    ''' </summary>
    Public Sub New(pcCarryBrok As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.pcCarryBrok = pcCarryBrok
        ' Add any initialization after the InitializeComponent() call.
        OnInitialise()

    End Sub


    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.CommonAfterOperation(grVwFirmDetails)
        ' Runs after the base handling so the slab grid is returned to its resting state once the
        ' operation ends.
        moBrokGrvValidate.CommonGridView_Operation()

    End Sub
    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        ' The grid is refreshed only when the clear was confirmed. The cast assumes the base
        ' passes a CcmKeyEventArgs.
        If CType(CObj(e), CcmKeyEventArgs).mbClearYes Then
            moBrokGrvValidate.CommonGridView_Operation()
        End If
    End Sub
    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' Re-finds the record from the focused firm row's BrokCode and FirmNumber, so the detail
        ' panel follows the grid's selection.
        Dim dtrow As DataRow = grVWAllData.GetFocusedDataRow()
        Dim lcFirmNumber As String = dtrow("FirmNumber").ToString()
        Dim lcBrokCode As String = dtrow("BrokCode").ToString()
        Me.FindIndex(String.Format("BrokCode='{0}' ", lcBrokCode), lcFirmNumber, True, True)

    End Sub
    Public Overrides Sub FillDNFillDisplay()
        moDisplayCarryBrok_Helper.FillDNFillDisplay_Helper()

    End Sub
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Int32 = 2) As String
        Return moDisplayCarryBrok_Helper.GetDisplayQuery_Helper(lnQuerySeq)

    End Function
    Public Overrides Function GetOrderBy() As String
        Return moDisplayCarryBrok_Helper.GetOrderBy_Helper()

    End Function
    ''' <summary>
    ''' Order matters here. The helper must exist before OnInitialiseChild, because
    ''' AssignForCodeExists asks it for the table name. The display is filled only after the
    ''' controls are configured. Any failure goes to CatchOperations instead of escaping the
    ''' constructor.
    ''' </summary>
    Private Sub OnInitialise()
        Try
            mnuBarAutomate.mnuParentFrm = My.Forms.frmMenu.mnucarryBrok
            moDisplayCarryBrok_Helper = New LanbeDexCarrybrok_Helper(Me)
            OnInitialiseChild()

            FillDNFillDisplay()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' When opened from a client, every bar button is hidden and then only Find and Exit are shown
    ''' again, which makes the form a lookup. The cast assumes each bar link holds a BarButtonItem.
    ''' </summary>
    Private Sub RemoveMenu()
        If mbCalledFromClient Then
            For Each singleBarLink As DevExpress.XtraBars.BarItemLink In mnuBarAutomate.Bar1.ItemLinks
                CType(singleBarLink.Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Next

            mnuBarAutomate.SetBarItemVisibility("&Find", True)
            mnuBarAutomate.SetBarItemVisibility("E&xit", True)
        End If
    End Sub
    Private Sub OnInitialiseChild()
        ' The validator is created first so later setup and grid events can rely on it.
        moBrokGrvValidate = New JobBrokGridValidation(Me, grVwCarrybrokslab)

        AssignForEventHandler()
        AssignForCodeExists()
        AssignForSpecialChars()
        LayCtrlNarration.StyleController = StyleController
        SetGridFeatures(grVwFirmDetails)
        SetGridFeatures_Base(grVwCarrybrokslab, False, -1, True)

        ControlInfo.AssignControlInfo(Of LanbeDexConScripBrok)(Me)
    End Sub

    Private Sub AssignForEventHandler()
        TxtCode = ctxtBrokCode
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub AssignForCodeExists()
        ' Configures the structure that CheckCodeExist uses during ValidateOnSave: the CBROKCODE
        ' column, a table name chosen by the helper from two candidates, and the label shown in
        ' messages.
        moCodeExistStruct.CodeColumnName = "CBROKCODE"
        moCodeExistStruct.TableName = CStr(moDisplayCarryBrok_Helper.GetProperValue("TBLCARRYFWDBROKMASTER@CMLDLINK", "TBLCCMCARRYFWDBROKMAST"))
        moCodeExistStruct.NameShown = ("Carry forward Brokerage")
    End Sub
    Private Sub AssignForSpecialChars()
        mcSpecialChars = "!@#$%^&*()-_+=,<>/?'"";:[]{}|\.`~ "
        mbTreatCharAsValid = True
    End Sub
    Private Sub OnLoad_CarryBrok()
        grVwFirmDetails.OptionsBehavior.Editable = False
        grVwCarrybrokslab.OptionsBehavior.Editable = False
        RemoveMenu()

    End Sub

    ''' <summary>
    ''' With no arguments this loads an empty slab grid for a new record. Otherwise the helper
    ''' builds a query for that code and firm.
    ''' </summary>
    Private Sub FillCarryBrokerage(Optional pcBrokCode As String = Nothing, Optional pcFirmNo As String = Nothing)
        Dim lcQuery As String
        lcQuery = moDisplayCarryBrok_Helper.FillCarryBrokerage_Helper(pcBrokCode, pcFirmNo)
        ' The old binding is cleared first so the grid drops the previous view before binding to
        ' the new DataView.
        grConCarrybrokslab.DataSource = Nothing
        grConCarrybrokslab.DataSource = GetDataTable(lcQuery).AsDataView()
    End Sub
    Private Sub EnableTextEdit(Optional ByVal pbBrokCode As Boolean = False, Optional ByVal pbBrokName As Boolean = False, Optional ByVal pbMaker As Boolean = False, Optional ByVal pbChecker As Boolean = False, Optional ByVal pbStatus As Boolean = False)
        ctxtBrokCode.Enabled = pbBrokCode
        ctxtBrokDesc.Enabled = pbBrokName
        ctxtMaker.Enabled = pbMaker
        ctxtChecker.Enabled = pbChecker
        ctxtStatus.Enabled = pbStatus

    End Sub
    ''' <summary>
    ''' Validates the column that was just left, but only if a row is focused, the mode is "I" or
    ''' "U", the move came from Tab, Left or Right, and the base reports add or edit mode. The
    ''' keyboard flag is consumed here even when the add-or-edit check then exits.
    ''' </summary>
    Private Sub OnFocusedColumnChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        If grVwCarrybrokslab.FocusedRowHandle < 0 Then Exit Sub
        If Not ((mCucat.Equals("I")) OrElse (mCucat.Equals("U"))) Then
            Exit Sub
        End If
        If IsPreviewKeyDown Then
            IsPreviewKeyDown = False
        Else
            Exit Sub
        End If

        If Not IsInAddOrEditMode Then Exit Sub

        ' Leaving the end column checks the end value and its order against the start value.
        ' Leaving the brokerage column checks the rate.
        If e.PrevFocusedColumn.Equals(ColEnd) Then
            ' for validating end rs
            If Not moBrokGrvValidate.ValidateEndRs_Min(False, "NENDRS", True) Then Exit Sub
            moBrokGrvValidate.ValidateStartAndEnd("End rate must be greater than Start.", "NSTARTRS", "NENDRS", False)

        ElseIf e.PrevFocusedColumn.Equals(ColBrok) Then
            moBrokGrvValidate.ValidateOtherCols_Brokerage(False, True, "NBROKRATE", "Brokerage")
        End If

    End Sub
    ''' <summary>
    ''' Enter adds a slab only after the current edit is posted and the row passes
    ''' AddRowToGrid_Validate.
    ''' </summary>
    Private Sub AddRowToGrid(ByVal e As KeyEventArgs)
        If Not e.KeyCode.Equals(Keys.Enter) Then Exit Sub

        grVwCarrybrokslab.PostEditor()

        'apply validation on colums
        If Not AddRowToGrid_Validate() Then Exit Sub

        Dim lnStart, lnEnd As Int32
        Dim pcstrstart As String


        '=================for increamenting start from end of last row=====================================
        Dim lnstruct As ValidateParameters
        ' The new slab starts one above the highest end value in the grid. For example, if the
        ' maximum NENDRS is 500, the new row begins at 501.
        lnstruct = moBrokGrvValidate.FindMaxValueRow(grVwCarrybrokslab, "NENDRS")
        pcstrstart = Val(lnstruct.GrvRow("NENDRS")).ToString()
        lnStart = CInt(pcstrstart.Trim())
        lnEnd = lnStart + 1

        '====================================================================================

        Dim lodatatable As DataTable = (TryCast(grVwCarrybrokslab.DataSource, DataView)).Table
        ' The values fill the table's columns in their declared order: the computed start, two
        ' zeros and "%  ". Focus then moves to the new last row's end column so it can be typed at
        ' once.
        lodatatable.Rows.Add(lnEnd, 0, 0, "%  ")
        grVwCarrybrokslab.FocusedRowHandle = grVwCarrybrokslab.RowCount - 1
        grVwCarrybrokslab.FocusedColumn = ColEnd


    End Sub
    ''' <summary>
    ''' Shows the message at the code box, clears code and name, and returns focus so a new code can
    ''' be entered.
    ''' </summary>
    Private Sub CheckBrokCodeExist_ShowMessage(pcMsg As String)
        moCcmTooltip.ShowToolTip(ctxtBrokCode, pcMsg, Nothing, CType(8, DevExpress.Utils.ToolTipLocation), True)
        ctxtBrokCode.Text = String.Empty
        ctxtBrokDesc.Text = String.Empty
        ctxtBrokCode.Focus()

    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure. They are: end value, an upper limit of
    ''' 99999, end above start, and the rate.
    ''' </summary>
    Private Function AddRowToGrid_Validate() As Boolean
        If Not moBrokGrvValidate.ValidateEndRs(False, "NENDRS", 99999) Then Return False
        If Not moBrokGrvValidate.ValidateEndRs_Max(True, 99999, "NENDRS") Then Return False
        If Not moBrokGrvValidate.ValidateStartAndEnd("End rate must be greater than Start.", "NSTARTRS", "NENDRS", True) Then Return False
        If Not moBrokGrvValidate.ValidateOtherCols_VSquare(True, "NBROKRATE", "Brokerage", True) Then Return False
        Return True

    End Function

    ''' <summary>
    ''' Serialises every slab row as fields joined by "~", each row ending in "~|". A row 0, 100,
    ''' 0.5, "%" with an empty row id becomes "0~100~0.5~%~~|". When the checker-maker setting is
    ''' neither "N" nor empty, each row also carries CCCMROWID. Because VB's "=" treats Nothing as
    ''' "", an unset setting takes the first branch.
    ''' </summary>
    Private Function GetBrokerageDetail() As String
        Dim lcBrokdetailstring As String = String.Empty
        grVwCarrybrokslab.PostEditor()

        If gcBrokslabcheckermaker = "N" Or gcBrokslabcheckermaker = "" Then
            For ln As Int32 = 0 To grVwCarrybrokslab.RowCount - 1
                lcBrokdetailstring = lcBrokdetailstring &
                (grVwCarrybrokslab.GetRowCellValue(ln, "NSTARTRS")).ToString().Trim() &
                "~" &
                (grVwCarrybrokslab.GetRowCellValue(ln, "NENDRS")).ToString().Trim() &
                "~" &
                (grVwCarrybrokslab.GetRowCellValue(ln, "NBROKRATE")).ToString().Trim() &
                 "~" &
                (grVwCarrybrokslab.GetRowCellValue(ln, "CBROKRS")).ToString().Trim() &
                "~" &
                (grVwCarrybrokslab.GetRowCellValue(ln, "CROWID")).ToString().Trim() & "~|"
            Next
        Else
            For ln As Int32 = 0 To grVwCarrybrokslab.RowCount - 1
                lcBrokdetailstring = lcBrokdetailstring &
                (grVwCarrybrokslab.GetRowCellValue(ln, "NSTARTRS")).ToString().Trim() &
                "~" &
                (grVwCarrybrokslab.GetRowCellValue(ln, "NENDRS")).ToString().Trim() &
                "~" &
                (grVwCarrybrokslab.GetRowCellValue(ln, "NBROKRATE")).ToString().Trim() &
                 "~" &
                (grVwCarrybrokslab.GetRowCellValue(ln, "CBROKRS")).ToString().Trim() &
                "~" &
                (grVwCarrybrokslab.GetRowCellValue(ln, "CROWID")).ToString().Trim() &
                "~" &
                (grVwCarrybrokslab.GetRowCellValue(ln, "CCCMROWID")).ToString().Trim() & "~|"
            Next
        End If


        Return lcBrokdetailstring
    End Function
    ''' <summary>
    ''' Each parameter is a ¥-separated entry of a name, two code letters and a value, and the first
    ''' entry carries no value. The same call serves add, edit and delete because mCucat is passed
    ''' as the action.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Dim arrayList = New ArrayList From {
         "Oresult¥O¥C¥",
         "icfirmnumber¥I¥C¥" + Firms,
         "icfinancialyear¥I¥C¥" + gcFinancialyear,
         "icuseraction¥I¥C¥" + mCucat,
         "icbrokcode¥I¥C¥" + ctxtBrokCode.Text.ToString().Trim(),
         "icbrokname¥I¥C¥" + ctxtBrokDesc.Text.ToString().Trim()
         }

        ' Assigning the Boolean stores "Y" or "N", which is the text appended on the next line.
        IsDefault = chkIsBrokDefault.Checked
        arrayList.Add("icbrokdefault¥I¥C¥" & IsDefault)

        arrayList.Add("incontractbrok¥I¥N¥" & Val(dtxtMinBrok.Text))
        arrayList.Add("icbrokdetail¥I¥C¥" + GetBrokerageDetail())
        arrayList.Add("icbrokslabcheckermaker¥I¥C¥" + gcBrokslabcheckermaker)
        arrayList.Add("icuser¥I¥C¥" + gcUserId)

        Dim lcResult As Object = LD_ExecProcedure("ZENSATRO.PK_BROKERAGEMASTER.sp_carrybrokmaster", arrayList, gcUserId, gcUserPass, gcDataString(0), 1)

        ' There are three outcomes. A result starting with "99" succeeds, with the text after the
        ' first "~" as the message, so "99~Done" yields "Done". A result containing "20001" fails,
        ' showing the first line's text after "20001:", including any leading space. Anything else
        ' fails and is shown whole.
        If lcResult.Substring(0, 2) = "99" Then
            Dim lcArrResults() As String = Split(lcResult, "~", , vbTextCompare)
            lcReturnMsg = lcArrResults(1).Trim()

        ElseIf lcResult.Contains("20001") Then
            Dim lcArrResults() As String = lcResult.Split(vbLf)
            lcReturnMsg = lcArrResults(0).Substring(lcArrResults(0).IndexOf("20001:") + 6)
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False

        Else
            lcReturnMsg = lcResult
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' The first failing check shows a tooltip and stops. The code-exists check runs only after the
    ''' code is known to be non-blank.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        If chkCboEditFirmNo.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select Firm To Save.", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False
        ElseIf ctxtBrokCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtBrokCode, "Brok Code cannot be blank.", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False

        ElseIf Not CheckCodeExist(Nothing) Then
            Return False

        ElseIf ctxtBrokDesc.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtBrokDesc, "Brok Name cannot be blank.", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False

        ElseIf Not moBrokGrvValidate.ValidateEndRs_Min(True, "NENDRS", True) Then
            Return False

        ElseIf Not moBrokGrvValidate.ValidateEndRs_Max_OnSave(True, 99999, "NENDRS") Then
            Return False

        ElseIf Not moBrokGrvValidate.ValidateOtherCols_Brokerage(True, True, "NBROKRATE", "Brokerage") Then
            Return False

        End If
        Return True
    End Function
    ''' <summary>
    ''' Lnstr indexes moDataTable, and -1 means its first row. pFirmNo picks which of the code's
    ''' firm rows fills the panel, falling back to the first row when no row matches.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Int32 = -1, Optional ByVal pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then Exit Sub

        Dim lcWhereClause As String

        Dim lcBrokComboStr As String
        Dim lcFirmNum As String

        ' The variable starts with the whole display query and then has the code filter appended.
        lcWhereClause = GetDisplayQuery(2)
        ' A pending client code is used exactly once. It is cleared before FindIndex, so the
        ' redirected call displays normally instead of looping back here.
        If mbCalledFromClient AndAlso Not pcCarryBrok.Equals(String.Empty) Then
            lcBrokComboStr = pcCarryBrok
            pcCarryBrok = String.Empty
            FindIndex(String.Format("BrokCode='{0}'", lcBrokComboStr), Nothing, True, True)
            Exit Sub

        ElseIf (Lnstr.Equals(-1)) Then
            Lnstr = 0
        End If

        If moDataTable.Rows.Count > 0 Then
            ' Apostrophes are doubled so a code such as O'Neil becomes 'O''Neil' inside the SQL
            ' literal.
            lcWhereClause &= "  where  CBROKCODE = '" & moDataTable.Rows(Lnstr)("BrokCode").ToString().Replace("'", "''") & "'"
        Else
            Exit Sub
        End If

        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)

        ClearCheckedListBox(chkCboEditFirmNo)

        Dim dt As DataTable = GetDataTable(lcWhereClause)
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If

        Try

            Dim lnIndexToBeDisplayed As Integer = 0

            If Not pFirmNo Is Nothing Then
                Dim lcIrc As List(Of Object) = dt.Rows.Cast(Of Object).Where(Function(dtrow) dtrow("FirmNumber") = pFirmNo).Select(Function(dtrow) dtrow).ToList()
                If lcIrc.Count > 0 Then
                    lnIndexToBeDisplayed = dt.Rows.IndexOf(lcIrc(0))
                End If
            End If


            ctxtBrokCode.Text = CheckForNull(Of String)(dt.Rows(lnIndexToBeDisplayed)("BrokCode"))
            ctxtBrokDesc.Text = CheckForNull(Of String)(dt.Rows(lnIndexToBeDisplayed)("BrokName"))
            dtxtMinBrok.Text = CheckForNull(Of String)(dt.Rows(lnIndexToBeDisplayed)("BrokMin"))
            ctxtMaker.Text = CheckForNull(Of String)(dt.Rows(lnIndexToBeDisplayed)("Maker"))
            ctxtChecker.Text = CheckForNull(Of String)(dt.Rows(lnIndexToBeDisplayed)("Checker"))
            ctxtStatus.Text = CheckForNull(Of String)(dt.Rows(lnIndexToBeDisplayed)("Status"))
            ' A "Y" or "N" from the row is turned into True or False by the property, so the
            ' checkbox assignment receives a Boolean.
            IsDefault = CheckForNull(Of String)(dt.Rows(lnIndexToBeDisplayed)("IsDefault"))
            chkIsBrokDefault.Checked = IsDefault
            lcFirmNum = dt.Rows(lnIndexToBeDisplayed)("FirmNumber").ToString().Trim()
            'fill checked comboedit
            FillFirmDetails(Nothing, Nothing)
            chkCboEditFirmNo.RefreshEditValue()
            ' The firm is selected only if the freshly filled list contains it, and the slab grid
            ' is then loaded for that code and firm.
            If (ChkContainFirm(lcFirmNum, chkCboEditFirmNo)) Then
                chkCboEditFirmNo.SetEditValue(lcFirmNum)
            End If

            FillCarryBrokerage(ctxtBrokCode.Text, chkCboEditFirmNo.EditValue)

            SetSelect(dt, grVwFirmDetails)

            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If

            ' Keeps the navigator's position in step with the row shown, so next and previous
            ' continue from here.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            dt.Dispose()
            dt = Nothing
        End Try
    End Sub

    Private Sub grVwConScripbrokslab_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grVwCarrybrokslab.KeyDown
        ' Marks keyboard column moves for OnFocusedColumnChanged. This runs before the mode check,
        ' so the flag is set in any mode.
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Left Then
            IsPreviewKeyDown = True
        End If
        If Not ((mCucat.Equals("I")) OrElse (mCucat.Equals("U"))) Then
            Exit Sub
        End If
        AddRowToGrid(e)
        moBrokGrvValidate.RemoveRowFromGrid(e)

    End Sub

    Private Sub grVwCarrybrokslab_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwCarrybrokslab.FocusedColumnChanged
        OnFocusedColumnChanged(e)
    End Sub


    ''' <summary>
    ''' Works only outside add or edit mode. Clicking a checked firm row reloads the record for that
    ''' firm, while unchecked rows ("0") are ignored.
    ''' </summary>
    Private Sub grVwFirmDetailss_RowClick(sender As System.Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If

        If e.RowHandle < 0 Then
            Exit Sub
        End If

        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then
            Exit Sub
        End If

        Dim lcFirmNumber As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim lcBrokCode As String = Me.ctxtBrokCode.Text
        Me.FindIndex(String.Format("BrokCode='{0}'", lcBrokCode), CStr(lcFirmNumber), False, True)


    End Sub

    Private Sub frmDisplayCarrybrok_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()

    End Sub
    Private Sub FrmLanbeDexClScripBrok_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try
            OnLoad_CarryBrok()
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' F1 opens the help topic chosen by the sender control's name in the help file beside the
    ''' executable.
    ''' </summary>
    Private Sub chkCboEditFirmNo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles chkCboEditFirmNo.KeyDown
        If e.KeyCode = Keys.F1 Then
            Select Case sender.name
                Case "chkCboEditFirmNo"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2710")
                Case "ctxtBrokCode"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2711")
                Case "ctxtBrokDesc"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2712")
                Case "ntxtMinBrok"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2713")
                Case "chkIsBrokDefault"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2714")

            End Select
        End If
    End Sub

    Private Sub frmDisplayCarrybrok_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "3031")
        End If
    End Sub
    ''' <summary>
    ''' Editing a slab's end value sets the next row's start to one more. For example, an end of
    ''' 1000 sets the following start to 1001, keeping the slabs contiguous.
    ''' </summary>
    Private Sub grVwCarrybrokslab_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwCarrybrokslab.CellValueChanged
        If Not e.Column.FieldName = "NENDRS" Then
            Exit Sub
        End If


        Dim lnEndRs As Int32
        Dim lnStartRs As Int32
        Dim dtrow As Object = DirectCast(grVwCarrybrokslab.GetFocusedRow(), Object)
        lnEndRs = CInt(Val(dtrow("NENDRS")).ToString().Trim())
        lnStartRs = lnEndRs + 1
        grVwCarrybrokslab.SetRowCellValue(e.RowHandle + 1, "NSTARTRS", lnStartRs)


    End Sub
    ''' <summary>
    ''' For a new record, code and name become editable, firms and the default flag are reset, and
    ''' an empty editable slab grid is loaded.
    ''' </summary>
    Private Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        EnableTextEdit(True, True)
        grconFirmDetails.DataSource = Nothing
        chkIsBrokDefault.Checked = False
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        FillCarryBrokerage()
        grVwCarrybrokslab.OptionsBehavior.Editable = True

    End Sub
    ''' <summary>
    ''' Only the name, the firm grid and the slabs can change. The code box and firm selector stay
    ''' locked because they identify the record.
    ''' </summary>
    Private Sub OnEdit()
        EnableTextEdit(pbBrokName:=True)
        grVwFirmDetails.OptionsBehavior.Editable = True
        grVwCarrybrokslab.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtBrokDesc.Focus()
    End Sub
    ''' <summary>
    ''' Delete uses the same procedure call, with the action carried by mCucat. A success message
    ''' appears only when the procedure returned text.
    ''' </summary>
    Private Sub OnDelete()
        Dim lcReturnMsg As String = String.Empty
        If CallProcedure(lcReturnMsg) Then
            CommonAfterOperation(grVwFirmDetails)
            If Not lcReturnMsg.Equals(String.Empty) Then
                ZensatroShowMessage(lcReturnMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            End If
        End If

    End Sub
    Private Sub OnSave()
        ' The menu's prompt decides what happens. Yes posts pending grid edits, validates and
        ' saves, showing "Saved Successfully." when no message came back. No discards the changes
        ' through CommonAfterOperation. Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            grVwCarrybrokslab.PostEditor()
            If Not ValidateOnSave() Then
                Exit Sub
            End If
            Dim lcReturnMsg As String = String.Empty

            If Not CallProcedure(lcReturnMsg) Then Exit Sub
            ZensatroShowMessage(IIf(lcReturnMsg.Equals(String.Empty), "Saved Successfully.", lcReturnMsg), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then


        End If
    End Sub
    Private Sub OnFind()

        moDisplayCarryBrok_Helper.OnFind_Helper()

    End Sub
    Private Sub OnBrowse()
        moDisplayCarryBrok_Helper.OnBrowse_Helper()
    End Sub

    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub
    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub
    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub
    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub
    Public Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub
    Public Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub
    Public Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub
    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub
    Public Sub frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Supplies the three role names and this form to the permission check.
        Return New CCMRole("Carryforwardebrokrageadd", "Carryforwardebrokrageedit", "Carryforwardebrokragedel", Me)
    End Function

    Private Sub chkIsBrokDefault_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkIsBrokDefault.CheckedChanged

    End Sub
End Class
