' Maintains zonal master records: code, name, address, city, pin, state and the firm numbers
' linked to each zone. Menu operations arrive through the IZensatroOperation members and go to the
' matching On* routine. Query text, saving and deleting, and the footer list are handed to a
' helper object that OnInitialise creates, so OnInitialise must run after InitializeComponent.
' Focus changes, row clicks, Browse and Find all build a ZonalCode filter with quotes doubled and
' pass it to FindIndex with a firm number. Option Compare Text makes the string comparisons in
' this file ignore case.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraGrid.Columns
Partial Public Class FrmCDSLZonalmaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IChangeDepository, IOperationRole

    ''' <summary>
    ''' Created in OnInitialise; every query, save and footer-fill call in this file goes through
    ''' it.
    ''' </summary>
    Private moHelper As FrmCDSLZonalmaster_Helper = Nothing

    ''' <summary>
    ''' Constructor of class
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        OnInitialise()
    End Sub
    ''' <summary>
    ''' Parameterised constructor of class
    ''' </summary>
    ''' <param name="pCurrentDp">Currently selected mapping on which  form is opening</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        MyBase.New()
        InitializeComponent()
        ' The selected mapping is assigned before OnInitialise, so it is already in place when
        ' initialisation runs.
        AssignCurrentDp(pCurrentDp)
        OnInitialise()
    End Sub
    ''' <summary>
    ''' Displays records according to selected index of grid at the time of add or edit
    ''' </summary>
    ''' <param name="Lnstr">Selected Index</param>
    ''' <param name="pFirmNo"></param>
    ''' <remarks></remarks>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        ' With an empty list, this returns before the controls are cleared, so whatever is on
        ' screen stays.
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim lcQuery As String
        lcQuery = GetDisplayQuery(2)
        If moDataTable.Rows.Count > 0 Then
            ' Filters by the zonal code of row Lnstr in the loaded list. Single quotes are
            ' doubled, so a code such as O'K becomes 'O''K' in the SQL.
            lcQuery = lcQuery & " where czocode = '" & moDataTable.Rows(Lnstr).Item("ZonalCode").ToString().Replace("'", "''") & "'"
        End If
        ' The controls and the firm checklist are cleared before the query runs. If the query
        ' finds no rows, the form is left blank.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        ClearCheckedListBox(chkCboEditFirmNo)
        Dim dtable As DataTable = GetDataTable(lcQuery)
        Dim Lnindex As Integer
        If dtable.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            Lnindex = 0
            ' One zone can come back as several rows, one per firm. Example: with pFirmNo "F2" and
            ' rows for F1 and F2, Lnindex becomes 1; if no row matches, or no firm is given, row 0
            ' is shown.
            If pFirmNo IsNot Nothing Then
                Dim lcResult As List(Of Object) = (From dtrow In dtable.Rows.Cast(Of Object) Where dtrow.item("FirmNumber") = pFirmNo Select dtrow).ToList
                If lcResult.Count > 0 Then
                    Lnindex = dtable.Rows.IndexOf(lcResult(0))
                End If
            End If
            ctxtZonalCode.Text = CheckForNull(Of String)(dtable.Rows(Lnindex).Item("ZonalCode"))
            ctxtZonalName.Text = CheckForNull(Of String)(dtable.Rows(Lnindex).Item("ZonalName"))
            ctxtAdd1.Text = CheckForNull(Of String)(dtable.Rows(Lnindex).Item("Address1"))
            ctxtAdd2.Text = CheckForNull(Of String)(dtable.Rows(Lnindex).Item("Address2"))
            ctxtAdd3.Text = CheckForNull(Of String)(dtable.Rows(Lnindex).Item("Address3"))
            ctxtCity.Text = CheckForNull(Of String)(dtable.Rows(Lnindex).Item("City"))
            ' The pin code is read as an Integer and then converted to text for the numeric
            ' editor.
            ntxtPinCode.Text = CheckForNull(Of Integer)(dtable.Rows(Lnindex).Item("Pincode"))
            moLocTrio.TxtEditState.Text = CheckForNull(Of String)(dtable.Rows(Lnindex).Item("State"))
            FillAndSetDpDetails(dtable.Rows(Lnindex).Item("FirmNumber"))
            SetSelect(dtable, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)
            FocusProperRow_GrvAlldata("ZonalCode", ctxtZonalCode.Text, pFirmNo, Nothing, Nothing)
            ' The footer list position follows the grid index passed in, not Lnindex.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' The query table is released on every path, including after an exception has been
            ' handled by CatchOperations.
            dtable.Dispose()
            dtable = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' called from New This routine performing the operation when instance of class is created 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OnInitialise()
        ' A new helper and location trio are built on each call, so ChangeCurrentDp starts from
        ' fresh objects.
        moHelper = New FrmCDSLZonalmaster_Helper(Me)
        mnuBarAutomate.mnuParentFrm = frmMenu.mnucdslzonal
        moLocTrio = New LocationTrio(LayCtrlZonal, Nothing, layitemState, Nothing, CCMDPBase.Depository.CDSL)
        SetLocationLength()
        OnInitialiseChild()
        FillDNFillDisplay()
        SetGridFeatures(grVwFirmDetails)
    End Sub
    ''' <summary>
    ''' Routine Consists Of the Code For The  Process Of The Initialize Of The Child Class
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        moHelper.AssignForCodeExists()
        LayCtrlZonal.StyleController = StyleController
        ' Event hook-up and code-exists wiring come before the control info is applied to the
        ' form's controls.
        ControlInfo.AssignControlInfo(Of CDSLZonal)(Me)
    End Sub
    ''' <summary>
    ''' To set Max Length of Location controls on Frm
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetLocationLength()
        moLocTrio.TxtEditState.Properties.MaxLength = 25
    End Sub
    Private Sub AssignForEventHandler()
        ' These shared members are pointed at this form's own controls, so any code that works
        ' through TxtCode, TxtName and RepChkEdit acts on them.
        TxtCode = ctxtZonalCode
        TxtName = ctxtZonalName
        RepChkEdit = RepChkSelect
    End Sub
    ''' <summary>
    ''' This code fires procedure and after succesfull updation fetches the data
    ''' </summary>
    ''' <param name="lcReturnMsg">Tooltip message to be shown after completion of the operation </param>
    ''' <returns>True is save successfully</returns>
    ''' <remarks></remarks>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Return moHelper.CallProcedure_Helper(lcReturnMsg)
    End Function
    ''' <summary>
    ''' Validations on save Common part i.e checking whether blank or not 
    ''' </summary>
    ''' <param name="pControl">Control Which One You Try To Use</param>
    ''' <param name="pcMsg"> Tooltip message</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ValidateOnSave_Common(ByVal pControl As Object, ByVal pcMsg As String) As Boolean
        ' The Text property is read late-bound, so any control with Text can be passed in. Text
        ' that is only whitespace counts as blank.
        If pControl.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pControl, pcMsg, SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Validates controls according to business rule
    ''' </summary>
    ''' <returns>True if validate on save</returns>
    ''' <remarks></remarks>
    Private Function ValidateOnSave() As Boolean
        ' The checks run in order and stop at the first failure, so only one tooltip shows at a
        ' time. The duplicate-code check runs only once the code is known not to be blank.
        If Not ValidateOnSave_Common(chkCboEditFirmNo, "Select Dp Id To Save. ") Then
            Return False
        End If
        If Not ValidateOnSave_Common(ctxtZonalCode, "Zonal Code cannot be blank. ") Then
            Return False
        End If
        If Not CheckCodeExist(Nothing) Then
            Return False
        End If
        If Not ValidateOnSave_Common(ctxtZonalName, "Zonal Name cannot be blank. ") Then
            Return False
        End If
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then
            Return False
        End If
        If Not PinCodeValidation(ntxtPinCode) Then
            Return False
        End If

        Return True 'Procedure will fire if return true
    End Function

    ''' <summary>
    ''' In Modeless Frm this code maybe used to alter Display Query For A Given Mode
    ''' </summary>
    ''' <param name="lnQuerySeq">Mode Of Frm Not Any One Fix Code Change Mode IE For Browse Find Etc </param>
    ''' <returns>SQL Query String To Fill Data In Grid</returns>
    ''' <remarks></remarks>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return moHelper.GetDisplayQuery_Helper(lnQuerySeq)
    End Function

    Public Overrides Function GetOrderBy() As String
        ' The leading space lets this be appended straight after GetDisplayQuery's text.
        Return " order by czocode "
    End Function

    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' Takes the zonal code and firm number from the focused row of the all-data grid and moves
        ' the form to that zone and firm.
        Dim frwHead As DataRow = grVWAllData.GetFocusedDataRow
        Dim ZOCode As String = frwHead.Item("ZonalCode").ToString
        Dim firmnumber As String = frwHead.Item("FirmNumber").ToString
        FindIndex(String.Format("ZonalCode ='{0}'", ZOCode.Replace("'", "''")), firmnumber, True, True)
    End Sub
    ''' <summary>
    ''' This procedure Fills the Combo-Box in the Footer Which Works As note Pad When Form Is Loaded 
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub FillDNFillDisplay()
        moHelper.FillDNFillDisplay_Helper()
    End Sub


    Private Sub FrmCDSLZonalmaster_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub

    Private Sub grVwFirmDetails_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles are not data rows. Rows whose Select cell is "0" are ignored, and
        ' clicks do nothing while mCucat is "I" or "U", so an add or edit in progress is not
        ' replaced.
        If e.RowHandle < 0 Then Exit Sub
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then Exit Sub
        If (mCucat = "I" Or mCucat = "U") Then Exit Sub
        Dim firmnumber = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim ZOCode As String = ctxtZonalCode.Text
        ' The zone comes from the code text box rather than the clicked row; only the firm number
        ' is taken from the row.
        FindIndex(String.Format("ZonalCode ='{0}'", ZOCode.Replace("'", "''")), firmnumber, False, True)
    End Sub
    Private Sub ctxtCity_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtCity.KeyPress
        ' Rejected keystrokes are swallowed through e.Handled, and a tooltip explains why.
        If Not moCcmValidation.ValidateCharacter(e, False, True) Then
            e.Handled = True
            moCcmTooltip.ShowToolTip(sender, "Enter only characters. ", Nothing, CType(8, DevExpress.Utils.ToolTipLocation), True)
        End If
    End Sub
    Private Sub OnSave()
        'основной код для сохранения записей
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            If Not ValidateOnSave() Then Exit Sub
            Dim lcReturnMsg As String = String.Empty
            ' The success message and refresh happen only when the procedure reports success.
            If Not CallProcedure(lcReturnMsg) Then Exit Sub
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then

        End If
    End Sub

    Private Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtZonalCode.Enabled = True
        ' Unbinds the firm-details grid so no firm from the previous record shows for the new one.
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    Private Sub OnBrowse()
        Dim lcQuery As String = GetDisplayQuery() & GetOrderBy()
        Dim lcbrowsefield() As String
        Dim frmBrowse As New FrmCommonBrowse
        Dim lcbrowCol As Object
        Dim lcbrowValue As String
        With frmBrowse
            .pcBrowFormCap = "Browse : " & Me.Text
            .pcColWidth = "80,80,150,100,100,100,80,80,80"
            .Width = 1000
            .pcBrowQuery = lcQuery
            ' The browse returns a comma-separated string: the second field is taken as the zonal
            ' code and the firm number is read from the browse grid's focused row.
            .pcBrowseInputString = "ndpid,czocode,czoname,"
            .mbmultivalue = True
        End With
        ' The handler is attached only while the dialog is open and is removed on both exit paths
        ' before the dialog is disposed.
        AddHandler frmBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        frmBrowse.ShowDialog(Me)
        ' A Nothing return means nothing was chosen, so the current record is kept.
        If frmBrowse.pcBrowRetString Is Nothing Then
            RemoveHandler frmBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            frmBrowse.Dispose()
            Exit Sub
        End If
        lcbrowsefield = Split(frmBrowse.pcBrowRetString, ",")
        If lcbrowsefield.Count > 0 Then
            lcbrowCol = frmBrowse.grvwBrowse.GetRowCellValue(frmBrowse.grvwBrowse.FocusedRowHandle, "FirmNumber")
            lcbrowValue = " ZonalCode = '" & lcbrowsefield(1).Replace("'", "''") & "'"
            FindIndex(lcbrowValue, lcbrowCol, True, False)
        End If
        RemoveHandler frmBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        frmBrowse.Dispose()
        frmBrowse = Nothing
    End Sub

    Private Sub OnFind()
        Dim lcquery = GetDisplayQuery(3)
        Dim lcsearchfield() As String
        Dim frmsearch = New frmCommonSearch
        frmsearch.pcSearchFormCap = "Find :" & Me.Text
        With frmsearch
            .pcColWidth = "80,80,150,80,80,80"
            .Height = 348
            .Width = 850
            .SearchSQL = lcquery
            .OrderBy = GetOrderBy()
            ' Each entry pairs a caption with a table column. Entries are split by ¥ and caption
            ' from column by §.
            .SearchFiledsList = "LD-DPID§tblcompany.ndpid¥LD-Zonal Code§tblzomast.czocode¥LD-Zonal Name§tblzomast.czoname "
        End With
        AddHandler frmsearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        frmsearch.ShowDialog(Me)
        ' The returned string is split on ¥. The second field is used as the zonal code and the
        ' seventh as the firm number.
        lcsearchfield = Split(frmsearch.pcSearchRetString, "¥")
        If lcsearchfield.Count > 1 Then
            Dim lcfindrowval As String = " ZonalCode = '" & lcsearchfield(1).Replace("'", "''") & "'"
            FindIndex(lcfindrowval, lcsearchfield(6), True, False)
        End If
        RemoveHandler frmsearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        frmsearch.Dispose()
        frmsearch = Nothing
    End Sub

    Private Sub OnDelete()
        Dim lcReturnMsg As String = String.Empty
        ' The list is refreshed only on success, but any message the procedure returns is shown
        ' whether or not it succeeded.
        If CallProcedure(lcReturnMsg) Then CommonAfterOperation(grVwFirmDetails)
        If Not lcReturnMsg.Equals(String.Empty) Then ZensatroShowMessage(lcReturnMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
    End Sub

    Private Sub OnEdit()
        ' The zonal code and firm selector are locked during edit, so the record's key cannot
        ' change; only the firm grid and the other fields stay editable.
        ctxtZonalCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtZonalName.Focus()
    End Sub

    Private Sub frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub

    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub

    Private Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Private Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        ' Each line assigns a depository detail to DpShown in turn: LD by form type, then CDSL and
        ' NSDL with this form and a caption.
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.LD, GetType(frmLDZonalmaster))
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me, "CDSL Zonal Master")
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me, "NSDL Zonal Master")
    End Sub
    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        ' Switching depository re-runs the full initialisation.
        OnInitialise()
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Dim lCCMRole As CCMRole
        ' CDSL gets named add, edit and delete role keys; NSDL gets empty keys.
        If CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
            lCCMRole = New CCMRole("CdslZonalmasterAdd", "CdslZonalmasterEdit", "CdslZonalmasterDel", Me)
        ElseIf CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then
            lCCMRole = New CCMRole("", "", "", Me)
        Else

        End If
        Return lCCMRole
    End Function

End Class
