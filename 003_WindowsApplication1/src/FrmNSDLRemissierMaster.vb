' Maintains NSDL remissier records: one remissier's code, name and three address lines are shown
' together with the firms linked to it, and the toolbar's add, edit, delete, save, browse and find
' commands reach local handlers through IZensatroOperation. Much of the work is passed to a
' FrmCDSLRemissierMaster_Helper built around this form, which SetupCurrentDp creates before
' anything else uses it. DisplayRecord builds the listing query, narrows it to one Dpid taken from
' moDataTable, and re-encrypts it when gstrCOMPLETE is "1". It then fills the fields and the firm
' grid from the first row or from the row matching a requested firm. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text
Imports CCMDPBase.DpDetail
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports clientlevel
Imports CCMService.Common
Imports ldIntf

Public Class FrmNSDLRemissierMaster
    Inherits FrmNSDLBase
    Implements IZensatroOperation, IOperationRole, IMenuDetails

    ''' <summary>
    ''' Supplies the query text that GetDisplayQuery returns through getNSDLRemissierMaster.
    ''' </summary>
    Dim objRemPartyMaster As New TORVEDOR.clsNSDLmasterdetails()
    ''' <summary>
    ''' Stays Nothing until SetupCurrentDp runs, so every call routed to the helper depends on that
    ''' setup having happened first.
    ''' </summary>
    Dim objhelper As FrmCDSLRemissierMaster_Helper = Nothing

    Public Sub New()
        InitializeComponent()
        ' Setup runs after InitializeComponent because it assigns and fills the designer's
        ' controls.
        SetupCurrentDp()
    End Sub
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        InitializeComponent()
        ' The passed depository is assigned before setup so that setup sees it.
        AssignCurrentDp(pCurrentDp)
        SetupCurrentDp()
    End Sub
    ''' <summary>
    ''' Lnstr indexes moDataTable and becomes the navigator position. pFirmNo picks which result row
    ''' to show by its ExtCustId, and when it is absent or unmatched row 0 is used.
    ''' </summary>
    Public Overloads Sub DisplayRecord(Optional Lnstr As Integer = 0, Optional pFirmNo As String = Nothing)
        ' An empty list leaves the form untouched, which also keeps Rows(Lnstr) from being read on
        ' no rows.
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim lcQuery As String = GetDisplayQuery()
        If gstrCOMPLETE = "1" Then
            ' Only the text before the first "||" is kept, so the Dpid filter can be appended to
            ' plain SQL before it is encrypted again.
            lcQuery = CommonCryptoEngine.DecryptSql(lcQuery, "<SQL_DECRYPT_KEY>")

            Dim arr As String() = Split(lcQuery, "||", , vbTextCompare)
            lcQuery = arr(0)

        End If
        If moDataTable.Rows.Count > 0 Then
            ' Quotes are doubled, so a code O'K becomes 'O''K' inside the filter.
            lcQuery &= " AND Dpid ='" & moDataTable.Rows(Lnstr)("Code").ToString().Replace("'", "''") & "'||"
        End If

        If gstrCOMPLETE = "1" Then
            ' A random value is appended after another "||" separator before the whole string is
            ' encrypted again.
            mcA = Rnd()
            lcQuery = lcQuery & "||" & mcA
            Logger.WriteLog(LogCategory.Debug, "FrmDPBase_DisplayRecord_query before encryption :" & lcQuery)

            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPT_KEY>")

            Logger.WriteLog(LogCategory.Debug, "FrmDPBase_DisplayRecord_query after encryption :" & lcQuery)

        End If
        ' Fields are cleared before the lookup, so a query returning no rows leaves the form blank
        ' rather than showing the previous record.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        Dim objDataTable As DataTable = GetDataTable(lcQuery, gstrCOMPLETE)
        If objDataTable.Rows.Count = 0 Then Exit Sub

        Try
            Dim nPosition As Integer = 0
            Dim lnewValue As List(Of Object)
            If pFirmNo IsNot Nothing Then
                ' The rows are late-bound Objects here, so the ExtCustId comparison is made
                ' case-insensitively under Option Compare Text.
                lnewValue = objDataTable.Rows.Cast(Of Object).Where(Function(value) value.Item("ExtCustId") = pFirmNo).Select(Function(element) element).ToList()
                ' Only the first matching row is used when several rows share the firm number.
                If lnewValue.Count > 0 Then nPosition = objDataTable.Rows.IndexOf(lnewValue(0))
            End If

            ctxtRemissierCode.Text = CStr(GetDbValue(Of String)(objDataTable.Rows(nPosition)("Code")))
            ctxtRemissierName.Text = CStr(GetDbValue(Of String)(objDataTable.Rows(nPosition)(gstrColName)))
            ctxtAdd1.Text = CStr(GetDbValue(Of String)(objDataTable.Rows(nPosition)("Add1")))
            ctxtAdd2.Text = CStr(GetDbValue(Of String)(objDataTable.Rows(nPosition)("Add2")))
            ctxtAdd3.Text = CStr(GetDbValue(Of String)(objDataTable.Rows(nPosition)("Add3")))


            ' The firm details are loaded for the chosen row's firm, not always for row 0.
            FillAndSetDpDetails(CStr(objDataTable.Rows(nPosition)("ExtCustId")))
            SetSelect(objDataTable, grVwFirmDetails)

            If Not pFirmNo Is Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)
            ' Keeps the all-data grid focused on the record now shown in the fields.
            FocusProperRow_GrvAlldata("Code", ctxtRemissierCode.Text, pFirmNo, Nothing, Nothing)
            ' Keeps the navigator in step with the moDataTable index that was displayed.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            Call LogError(ex, Me)
        Finally
            ' The table is released even when filling fails; the fields already hold copies of its
            ' values.
            objDataTable.Dispose()
            objDataTable = Nothing
        End Try
    End Sub

    Public Sub AssignRequiredDp() Implements IMenuDetails.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, GetType(FrmCDSLRemissierMaster))
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me)

    End Sub

    ''' <summary>
    ''' The helper must be created first because AssignDpSpecific and FillDNFillDisplay call into
    ''' it. MoveFirstRow comes last, once the list is loaded. ChangeCurrentDp repeats the whole
    ''' sequence, including building a new helper.
    ''' </summary>
    Private Sub SetupCurrentDp()
        objhelper = New FrmCDSLRemissierMaster_Helper(Me)

        mnuBarAutomate.mnuParentFrm = frmMaster.mnuNSDLRemissier
        AssignDpSpecific()
        FillDNFillDisplay()
        MoveFirstRow(grVwFirmDetails)
    End Sub

    Public Sub ChangeCurrentDp() Implements IMenuDetails.ChangeCurrentDp
        SetupCurrentDp()
    End Sub

    Private Sub AssignDpSpecific()
        'assign the range of controls to be enabled on add as per dp 
        AssignExclusiveControlsOnAdd()
        objhelper.AssignForCodeExists()
        LayCtrlSubFamily.StyleController = StyleController
        FillFirmDetails(Nothing, Nothing)
        clsCustomSort.CustomComboBoxSort(Of CDSLRemissier)(Me)
    End Sub
    ''' <summary>
    ''' Points the base form's generic code, name and select-editor references at this form's
    ''' controls.
    ''' </summary>
    Private Sub AssignExclusiveControlsOnAdd()
        TxtCode = ctxtRemissierCode
        TxtName = ctxtRemissierName
        RepChkEdit = RepChkSelect
    End Sub

    Private Function CallProcedure(ByRef pErrMessage As String) As Boolean
        Return objhelper.CallProcedure_Helper(pErrMessage)
    End Function

    ''' <summary>
    ''' Whitespace-only text counts as empty. The control is late-bound, so any control with a Text
    ''' property can be checked.
    ''' </summary>
    Private Function CheckEmpty(ByVal pControl As Object, ByVal pMessage As String) As Boolean
        If pControl.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pControl, pMessage, SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Checks stop at the first failure, so only one tooltip appears at a time. The firm selection
    ''' is checked before the code-existence test.
    ''' </summary>
    Private Function CheckForValidity() As Boolean
        If Not CheckEmpty(chkCboEditFirmNo, "Please select Firm No") Then Return False
        If Not CheckCodeExist(Nothing) Then Return False
        If Not CheckEmpty(ctxtRemissierCode, "Please enter Beneficiary Code") Then Return False
        If Not CheckEmpty(ctxtRemissierName, "Please enter Beneficiary Name") Then Return False
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Returns String.Empty when GetFirmNumber yields nothing, and otherwise its text unchanged.
    ''' </summary>
    Private Function GetFirmNo() As String
        Dim lcFirmNo As String = GetFirmNumber(",").ToString()
        If lcFirmNo.Equals(String.Empty) Then
            Return String.Empty
        Else
            Return lcFirmNo
        End If
    End Function
    ''' <summary>
    ''' Only 3 selects mode 1 of getNSDLRemissierMaster; every other value, including the default 2,
    ''' selects mode 2.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcQuery As String
        If lnQuerySeq = 3 Then
            lcQuery = objRemPartyMaster.getNSDLRemissierMaster(gcBranchCode, 1, "", "", "", gstrCOMPLETE)

        Else
            lcQuery = objRemPartyMaster.getNSDLRemissierMaster(gcBranchCode, 2, "", "", "", gstrCOMPLETE)

        End If

        Return lcQuery
    End Function
    Public Overrides Function GetOrderBy() As String
        Return "order By Descr"
    End Function

    ''' <summary>
    ''' Builds the same Dpid filter as DisplayRecord from the focused all-data row, with the row's
    ''' firm number passed alongside it.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As FocusedRowChangedEventArgs)
        Dim drOutPut As DataRow = CType(grVWAllData, ColumnView).GetFocusedDataRow()
        Dim lccode As String = drOutPut("Code").ToString()
        Dim lc_panno As String = drOutPut("ExtCustId").ToString
        FindIndex(String.Format("Dpid='{0}'", lccode.Replace("'", "''")), lc_panno, True, True)

    End Sub

    Public Overrides Sub FillDNFillDisplay()
        objhelper.FillDNFillDisplay_Helper()
    End Sub

    Private Sub FrmSubFamily_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub

    Private Sub grVWSubFamily_RowClick(ByVal sender As Object, ByVal e As RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles are not data rows, so clicks on them are ignored.
        If Not e.RowHandle >= 0 Then Exit Sub
        ' Rows whose select column holds "0" do not trigger navigation.
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, gstrColSelect).Equals("0") Then Exit Sub
        If mCucat = "LdSchil" Or mCucat = "LdSchilSelection" Then
            Exit Sub
        End If
        Dim lcFirmNo As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "ExtCustId")
        Dim lcdr As String = ctxtRemissierCode.Text
        ' Uses the remissier code already on screen together with the firm from the clicked row.
        FindIndex(String.Format("Dpid='{0}'", lcdr.Replace("'", "''")), lcFirmNo, False, True)
    End Sub
    ''' <summary>
    ''' Yes validates, saves, reports and refreshes. No refreshes without saving, discarding the
    ''' edits. Cancel leaves the form as it is.
    ''' </summary>
    Private Sub SaveAfterYesOperation()
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If CheckForValidity() = False Then Exit Sub
            Dim lcErrMessage As String = String.Empty
            If CallProcedure(lcErrMessage) = False Then Exit Sub
            ShowMessage(lcErrMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then

        End If
    End Sub

    ''' <summary>
    ''' Clears the firm grid and the firm selector, so a new record starts with no linked firms.
    ''' </summary>
    Sub AddClick()

        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtRemissierCode.Enabled = True
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()


    End Sub
    Sub BrowseClick()
        objhelper.OnBrowse_Helper()
    End Sub

    Sub FindClick()
        objhelper.OnFind_Helper()

    End Sub

    ''' <summary>
    ''' The procedure's message is shown whether the delete succeeded or not, as long as one was
    ''' returned.
    ''' </summary>
    Sub DeleteClick()
        Dim lcErrMessage As String = String.Empty
        If CallProcedure(lcErrMessage) Then

            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lcErrMessage.Equals(String.Empty) Then ShowMessage(lcErrMessage, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
    End Sub

    ''' <summary>
    ''' Code and firm selection are locked because they identify the record; only the name, the
    ''' addresses and the firm grid stay editable.
    ''' </summary>
    Sub EditClick()
        ctxtRemissierCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtRemissierName.Focus()

    End Sub

    Private Sub IZensatroOperation_frmSave() Implements IZensatroOperation.frmSave
        SaveAfterYesOperation()
    End Sub

    Private Sub IZensatroOperation_frmAdd() Implements IZensatroOperation.frmAdd
        AddClick()
    End Sub

    Private Sub IZensatroOperation_frmBrowse() Implements IZensatroOperation.frmBrowse
        BrowseClick()
    End Sub

    Private Sub IZensatroOperation_frmDelete() Implements IZensatroOperation.frmDelete
        DeleteClick()
    End Sub

    Private Sub IZensatroOperation_frmEdit() Implements IZensatroOperation.frmEdit
        EditClick()
    End Sub

    Private Sub IZensatroOperation_frmFind() Implements IZensatroOperation.frmFind
        FindClick()
    End Sub

    Private Sub IZensatroOperation_frmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Private Sub IZensatroOperation_frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Private Sub IZensatroOperation_frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("Remissier", "Syn.LDSchmForm", "Select", Me)
    End Function

    ''' <summary>
    ''' The same menu button that SetupCurrentDp assigns as mnuParentFrm.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMaster.mnuNSDLRemissier
        End Get
    End Property

    Private Sub FrmNSDLRemissierMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
