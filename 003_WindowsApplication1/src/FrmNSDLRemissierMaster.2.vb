' Maintains NSDL remissier records: it shows a remissier's code, name, three address lines and
' linked firm (DP) rows, and lets the user add, edit, save and delete them. Construction always
' ends in OnInitialise, which creates the helper, binds menu and navigator state and loads the
' firm list. Toolbar requests come in through the frm* interface methods and pass to the On*
' handlers. Those handlers share moDataTable, the mnuBarAutomate navigator, the mode flag mCucat
' and the firm grid. Option Compare Text makes string comparisons with = case-insensitive,
' including the FirmNumber match and the mCucat checks.
Option Compare Text

Imports CCMDPBase
Imports CCMService.Entity
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' NSDL remissier master form. SQL and save/delete work is passed to moHelper. Toolbar actions
''' arrive through IZensatroOperation.
''' </summary>
Public Class FrmNSDLRemissierMaster
    Inherits FrmNSDLBase
    Implements IZensatroOperation, IChangeDepository, IOperationRole, IMenuDetails

    ''' <summary>
    ''' Set only in OnInitialise, so every method that delegates to it depends on initialisation
    ''' having run; ChangeCurrentDp replaces it with a new instance.
    ''' </summary>
    Private moHelper As FrmCDSLRemissierMaster_Helper = Nothing

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Call OnInitialise()
        'Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The passed DP is assigned before OnInitialise, so the initialisation steps run against
        ' that depository rather than the default.
        AssignCurrentDp(pCurrentDp)
        Call OnInitialise()

    End Sub
    ''' <summary>
    ''' Lnstr indexes moDataTable and chooses which remissier to load. Because a remissier can
    ''' return one row per firm, pFirmNo picks the row that fills the text boxes, and when it is
    ''' Nothing or unmatched the first row is used.
    ''' </summary>
    Public Overloads Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        ' An empty table leaves the form as it is, so the Rows.Count check below is always true
        ' once reached.
        If moDataTable.Rows.Count = 0 Then
            Return
        End If
        Dim lcSqlQuery As String = GetDisplayQuery()
        If (moDataTable.Rows.Count > 0) Then
            ' Single quotes are doubled before being placed in the SQL literal, so a code O'Neil
            ' is sent as 'O''Neil'.
            lcSqlQuery &= " where cremissiercode = '" & moDataTable.Rows(Lnstr)("RemissierCode").ToString().Replace("'", "''") & "'"
        End If

        ' Controls are cleared before querying, so a remissier that returns no rows leaves the
        ' form blank.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        Dim lodtSearch As DataTable = GetDataTable(lcSqlQuery)
        If lodtSearch.Rows.Count() = 0 Then
            Return
        End If

        Try
            Dim liRowIndex As Integer = 0
            If Not pFirmNo Is Nothing Then
                ' This is a late-bound comparison, so under Option Compare Text a firm number
                ' differing only in case still matches.
                Dim llResult = (From dtrow In lodtSearch.Rows.Cast(Of Object)() Where dtrow.Item("FirmNumber") = pFirmNo Select dtrow).ToList()
                If llResult.Count > 0 Then
                    liRowIndex = lodtSearch.Rows.IndexOf(CType(llResult(0), DataRow))
                End If
            End If

            ctxtRemissierCode.Text = CheckForNull(Of String)(lodtSearch.Rows(liRowIndex)("RemissierCode"))
            ctxtRemissierName.Text = CheckForNull(Of String)(lodtSearch.Rows(liRowIndex)("RemissierName"))

            ctxtAdd1.Text = CheckForNull(Of String)(lodtSearch.Rows(liRowIndex)("Address1"))
            ctxtAdd2.Text = CheckForNull(Of String)(lodtSearch.Rows(liRowIndex)("Address2"))
            ctxtAdd3.Text = CheckForNull(Of String)(lodtSearch.Rows(liRowIndex)("Address3"))
            FillAndSetDpDetails(CStr(lodtSearch.Rows(liRowIndex)("FirmNumber")))
            SetSelect(lodtSearch, grVwFirmDetails)
            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            ' Keeps the all-data grid focused on the record just shown, then the navigator
            ' position is synced to Lnstr.
            FocusProperRow_GrvAlldata("RemissierCode", ctxtRemissierCode.Text, pFirmNo, Nothing, Nothing)
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            ' Any failure while filling the controls, including a DBNull FirmNumber rejected by
            ' CStr, is passed to CatchOperations instead of propagating.
            CatchOperations(ex, Me)
        Finally
            lodtSearch.Dispose()
            lodtSearch = Nothing
        End Try
    End Sub

    Private Sub OnInitialise()
        ' The helper must exist before OnInitialiseChild and FillDNFillDisplay, because both call
        ' into it.
        moHelper = New FrmCDSLRemissierMaster_Helper(Me)
        mnuBarAutomate.mnuParentFrm = My.Forms.frmMenu.mnuNSDLRemissier
        Call OnInitialiseChild()
        Call FillDNFillDisplay()
        Call SetGridFeatures(grVwFirmDetails)
    End Sub

    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        moHelper.AssignForCodeExists()
        LayCtrlSubFamily.StyleController = StyleController
        FillFirmDetails(Nothing, Nothing)
        ControlInfo.AssignControlInfo(Of CDSLRemissier)(Me)
    End Sub

    ''' <summary>
    ''' Points the base form's shared code, name and checkbox references at this form's controls.
    ''' </summary>
    Private Sub AssignForEventHandler()
        TxtCode = ctxtRemissierCode
        TxtName = ctxtRemissierName
        RepChkEdit = RepChkSelect
    End Sub

    ''' <summary>
    ''' The helper writes its result text into lcReturnMsg by reference and returns the success
    ''' flag; save and delete both use this one call.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Return moHelper.CallProcedure_Helper(lcReturnMsg)
    End Function

    ''' <summary>
    ''' pControl is late-bound, so any control with a Text property works; whitespace-only text
    ''' counts as empty and shows a tooltip to the control's left.
    ''' </summary>
    Private Function ValidateOnSave_Common(ByVal pControl As Object, ByVal pcMsg As String) As Boolean
        If pControl.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pControl, pcMsg, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, so a missing DP selection is
    ''' reported before code existence, blank fields or addresses.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        If Not ValidateOnSave_Common(chkCboEditFirmNo, "Select Dp Id To Save. ") Then
            Return False
        End If
        If Not CheckCodeExist(Nothing) Then
            Return False
        End If
        If Not ValidateOnSave_Common(ctxtRemissierCode, "Remissier Code cannot be blank. ") Then
            Return False
        End If

        If Not ValidateOnSave_Common(ctxtRemissierName, "Remissier Name cannot be blank. ") Then
            Return False
        End If
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then
            Return False
        End If
        Return True
    End Function

    Private Function GetFirmNumber_Remissier() As String
        Dim lcFirmNumber As String = ""
        lcFirmNumber = GetFirmNumber(",").ToString()
        If lcFirmNumber.Equals(String.Empty) Then Return String.Empty
        Return lcFirmNumber
    End Function

    ''' <summary>
    ''' Callers that omit the sequence get query 2 from the helper.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return moHelper.GetDisplayQuery_Helper(lnQuerySeq)
    End Function

    Public Overrides Function GetOrderBy() As String
        Return (" order by cremissiercode ")
    End Function

    ''' <summary>
    ''' The focused row's code and firm are passed to FindIndex, with the code quote-escaped for the
    ''' filter expression.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(e As FocusedRowChangedEventArgs)
        Dim ldrvSearch As System.Data.DataRow = Me.grVWAllData.GetFocusedDataRow()
        Dim lcCode As String = ldrvSearch("RemissierCode").ToString()
        Dim lcFirmNumber As String = ldrvSearch("FirmNumber").ToString()
        FindIndex(String.Format("RemissierCode ='{0}'", lcCode.Replace("'", "''")), lcFirmNumber, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        moHelper.FillDNFillDisplay_Helper()
    End Sub

    Private Sub FrmCDSLRemissiermaster_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub
    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles belong to non-data rows, and unticked rows ("0") are ignored.
        If e.RowHandle < 0 Then Return
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then Return
        ' While inserting or updating, clicking a firm row must not reload the record over the
        ' user's edits.
        If mCucat = "I" Or mCucat = "U" Then Return

        Dim lcFirmNumber As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim lcRCode As String = ctxtRemissierCode.Text
        FindIndex(String.Format("RemissierCode ='{0}'", lcRCode.Replace("'", "''")), CStr(lcFirmNumber), False, True)
    End Sub

    ''' <summary>
    ''' msgBoxResult decides the flow: Yes validates, saves, reports and resets; No resets without
    ''' saving; Cancel leaves the form unchanged.
    ''' </summary>
    Private Sub OnSave()
        If mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Yes Then
            If Not ValidateOnSave() Then Return
            Dim lcReturnMsg = String.Empty
            If Not CallProcedure(lcReturnMsg) Then
                Return
            End If
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Cancel Then

        End If
    End Sub

    ''' <summary>
    ''' Clears the firm grid and DP list and focuses the DP picker, which is the first field
    ''' ValidateOnSave checks.
    ''' </summary>
    Private Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtRemissierCode.Enabled = True
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    Private Sub OnBrowse()
        moHelper.OnBrowse_Helper()
    End Sub
    Private Sub OnFind()
        moHelper.OnFind_Helper()
    End Sub
    Private Sub OnDelete()
        Dim lccMsg As String = String.Empty
        If CallProcedure(lccMsg) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        ' The message is shown whenever the helper returned one, whether or not the delete
        ' succeeded.
        If Not lccMsg.Equals(String.Empty) Then ZensatroShowMessage(lccMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
    End Sub

    ''' <summary>
    ''' Code and DP list stay locked while editing, so only the name, addresses and firm grid can
    ''' change.
    ''' </summary>
    Private Sub OnEdit()
        ctxtRemissierCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtRemissierName.Focus()
    End Sub

    Sub frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

    Sub frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub

    Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Sub frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub

    Sub frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub

    Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub

    ''' <summary>
    ''' Excel, Refresh and Exit requests are accepted but do nothing on this form.
    ''' </summary>
    Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

    ''' <summary>
    ''' The second assignment replaces the first, so DpShown ends up holding the NSDL detail for
    ''' this form instance.
    ''' </summary>
    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(Depository.CDSL, GetType(FrmCDSLRemissierMaster))
        DpShown = New CCMDPBase.DpDetail(Depository.NSDL, Me)
    End Sub

    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        ' Switching depository repeats the whole initialisation, including a new helper and
        ' reloaded lists.
        OnInitialise()
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' These role names control whether add, edit and delete are permitted for this form.
        Return New CCMRole("nsdlRemissierMasterAdd", "nsdlRemissierMasterEdit", "nsdlRemissierMasterDel", Me)
    End Function

    Public ReadOnly Property Menu As BarButtonItem Implements IMenuDetails.Menu
        Get
            ' This is the same menu item that OnInitialise assigns as mnuParentFrm.
            Return My.Forms.frmMenu.mnuNSDLRemissier
        End Get
    End Property
End Class
