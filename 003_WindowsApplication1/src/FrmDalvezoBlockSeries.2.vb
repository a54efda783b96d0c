' Maintains block-series records in tblrgrblockseries, each holding a series code, an option and a
' numeric start and end range. Toolbar actions arrive through the IZensatroOperation methods,
' which forward to the On* handlers. OnSave and OnDelete both send the form's values plus mnId
' through CallProcedure to a single stored procedure, then call CommonAfterOperation. Navigation
' rests on FillDNFillDisplay, which loads the ordered list of ids into moDataTable, and on
' DisplayRecord, which reloads one row by id into the controls. mnId ties the record on screen to
' the id sent on save or delete.
Option Compare Text
Imports CCMDPBase
Imports CCMInterface
Imports CCMService.csclsCall
Imports CCMService.csclsConstants
Imports CCMService
Imports CCMService.CustomDialogCS

Public Class frmDalvezoBlockSeries
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IChangeDepository, IOperationRole


    ''' <summary>
    ''' Id of the record on screen. DisplayRecord sets it and CallProcedure sends it as inid; it
    ''' stays 0 until a record has been displayed.
    ''' </summary>
    Dim mnId As Integer = 0
#Region "      Form Event "
    Public Sub New()
        InitializeComponent()
        OnInitialise()
    End Sub
    Public Sub New(ByVal pCurrentDp As DpDetail)
        InitializeComponent()
        ' The depository is assigned before OnInitialise runs, so initialisation sees it.
        AssignCurrentDp(pCurrentDp)
        OnInitialise()
    End Sub
    Private Sub FrmCDSLCourierMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub
    Private Sub ctxtSeriesCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtSeriesCode.KeyPress
        ' When ValidateCharacter rejects the key, setting Handled drops the keystroke and a
        ' tooltip explains why.
        If Not moCcmValidation.ValidateCharacter(e, False, True) Then
            moCcmTooltip.ShowToolTip(ctxtSeriesCode, "Only Character allowed.", System.Drawing.SystemIcons.Information.ToBitmap, ToolTipLocation.BottomCenter, True)
            e.Handled = True
            Exit Sub
        End If
    End Sub
#End Region

#Region " DisplayRecord "
    ''' <summary>
    ''' Lnstr is a row index into moDataTable (the id list from FillDNFillDisplay), not an id. The
    ''' id at that index becomes a where clause on the display query, and the matching row is copied
    ''' into the controls. The grid focus and the DNFillDisplay position are then moved to match;
    ''' for example, Lnstr = 2 with ids 5, 8, 9 shows record 9.
    ''' </summary>
    Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        ' With no ids loaded there is nothing to show, and the controls are left as they are.
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim lcquery As String = GetDisplayQuery()
        If moDataTable.Rows.Count > 0 Then
            lcquery &= " where tblrgrblockseries.nid = " & moDataTable.Rows(Lnstr)("Id")
        End If
        Dim nDisplayDT As DataTable = GetDataTable(lcquery)
        ' If the id no longer has a row, exit without touching the controls.
        If nDisplayDT.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            ' Controls are cleared before the copy, and CheckForNull converts each column to the
            ' type its control expects.
            moLdcommFunc.LD_ClearControls(Me)
            Dim Ik As Integer = 0
            ctxtSeriesCode.Text = CheckForNull(Of String)(nDisplayDT.Rows(Ik).Item("SeriesCode"))
            cbooption.EditValue = CheckForNull(Of String)(nDisplayDT.Rows(Ik).Item("Option"))
            spnStartRange.Value = CheckForNull(Of Integer)(nDisplayDT.Rows(Ik).Item("StartRange"))
            spnEndRange.Value = CheckForNull(Of Integer)(nDisplayDT.Rows(Ik).Item("EndRange"))
            mnId = CheckForNull(Of Integer)(nDisplayDT.Rows(Ik).Item("Id"))
            ' Keeps the all-data grid selection in step with the id now displayed.
            FocusProperRow_GrvAlldata("Id", mnId, Nothing, Nothing, Nothing)
            DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' The temporary table is disposed whether the copy succeeded or failed.
            nDisplayDT.Dispose()
            nDisplayDT = Nothing
        End Try
    End Sub
#End Region

#Region "  FrmLoad Events"
    ''' <summary>
    ''' Runs from both constructors and from ChangeCurrentDp. It links the menu entry, wires the
    ''' child controls and then reloads the id list.
    ''' </summary>
    Private Sub OnInitialise()
        Try
            mnuParentFrm = frmMenu.mnuDalvezoSeriesBlock
            OnInitialiseChild()
            Call FillDNFillDisplay()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        AssignForCodeExists()
        LayCtrlCourier.StyleController = StyleController
        ControlInfo.AssignControlInfo(Of DalvezoBlockSeries)(Me)
    End Sub
    Private Sub AssignForEventHandler()
        TxtCode = ctxtSeriesCode
    End Sub
    ''' <summary>
    ''' Fills moCodeExistStruct with the column, table and label used for the series code. The
    ''' values keep their surrounding spaces as written.
    ''' </summary>
    Private Sub AssignForCodeExists()
        moCodeExistStruct.CodeColumnName = "cseriescode"
        moCodeExistStruct.TableName = " TBLRGRBLOCKSERIES"
        moCodeExistStruct.NameShown = " Series Code "
    End Sub
#End Region

#Region "Operations"
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Dim pcArgList As New ArrayList
        With pcArgList
            .Add("oresult¥O¥C¥")
            .Add("icuact¥I¥C¥" + mCucat)
            .Add("icseriescode¥I¥C¥" + ctxtSeriesCode.Text)
            .Add("icoption¥I¥C¥" & cbooption.EditValue)
            .Add("inStartrange¥I¥N¥" + CStr((spnStartRange.Value)))
            .Add("inendrange¥I¥N¥" + CStr((spnEndRange.Value)))
            .Add("inid¥I¥N¥" + CStr(mnId))
        End With
        Dim lcResult As Object = LD_ExecProcedure("ZENSATRO.sp_RGRBlockSeries", pcArgList, gcUserId, gcUserPass, gcDataString(0), 1L)
        If lcResult.Substring(0, 2) = "99" Then
            lcReturnMsg = lcResult.Substring(2, lcResult.Length - 2).Trim()
        Else
            lcReturnMsg = lcResult
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' pControl is late-bound, so any control with a Text property works; text made only of
    ''' whitespace counts as blank.
    ''' </summary>
    Private Function ValidateOnSave_Common(ByVal pControl As Object, ByVal pcMsg As String) As Boolean
        If pControl.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pControl, pcMsg, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.BottomCenter, True)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Checks run in order and stop at the first failure, so only one tooltip appears: blank code,
    ''' duplicate code, blank option, then range. Equal start and end values pass, for example 10 to
    ''' 10.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        If Not ValidateOnSave_Common(ctxtSeriesCode, "Series Code cannot be blank.") Then Return False
        If Not CheckCodeExist(Nothing) Then Return False
        If Not ValidateOnSave_Common(cbooption, "Option Name cannot be blank.") Then Return False
        If (spnStartRange.Value > spnEndRange.Value) Then
            moCcmTooltip.ShowToolTip(spnStartRange, "Startrange cannot be greater than Endrange.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.BottomCenter, True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The query has no where or order by clause, so callers append their own: DisplayRecord adds
    ''' the id filter and OnBrowse adds GetOrderBy.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return "select nid         as ""Id"",        " + _
                "coption     as ""Option"",        " + _
                "cseriescode as ""SeriesCode"",       " + _
                "NSTARTRANGE as ""StartRange"",       " + _
                "NENDRANGE   as ""EndRange""   " + _
                "from tblrgrblockseries "
    End Function
    Public Overrides Function GetOrderBy() As String
        Return "order by nid"
    End Function
    ''' <summary>
    ''' Maps the focused grid row back to its record by id, so selecting a row moves the form to
    ''' that record.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim dr As DataRow
        dr = grVWAllData.GetFocusedDataRow()
        Dim pCID As String
        pCID = dr("Id").ToString
        FindIndex(String.Format("Id={0}", pCID), Nothing, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim lcQuery As String
        ' Only ids are loaded, in nid order; DisplayRecord fetches the full row once an index is
        ' shown.
        lcQuery = " Select nid as ""Id""  from tblrgrblockseries " & GetOrderBy()
        Dim lcColumnNames() As String = {"Id"}
        FillDNFillDisplay(lcQuery, lcColumnNames, Nothing)
    End Sub
#End Region

#Region " Frm Events  ( Add ,Find ,Browse ,First ,Previous ,Next,Last ,Save, Delete  ) "
    Public Sub OnAdd()
        ' New records start with the option set to INV.
        cbooption.EditValue = "INV"
        ctxtSeriesCode.Focus()
    End Sub
    Public Sub OnEdit()
        ' The code and both range boxes are locked during edit, so only the option can change.
        ctxtSeriesCode.Enabled = False
        spnStartRange.Enabled = False
        spnEndRange.Enabled = False
        cbooption.Focus()
    End Sub
    Public Sub OnBrowse()
        Dim lcQuery As String = GetDisplayQuery() + GetOrderBy()
        Dim pcBrowFrm As New FrmCommonBrowse
        With pcBrowFrm
            .pcBrowFormCap = "Browse : " + Text
            .pcColWidth = "80,80"
            .Width = 1000
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "cseriescode,coption,nid"
            .mbmultivalue = True
        End With
        AddHandler pcBrowFrm.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        pcBrowFrm.ShowDialog(Me)
        With pcBrowFrm
            ' Nothing means the browse closed without a choice, so the handler is detached and the
            ' dialog disposed before leaving.
            If .pcBrowRetString Is Nothing Then
                RemoveHandler .grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
                .Dispose()
                Exit Sub
            End If
        End With
        ' The return string is comma-separated, and its first field is looked up as Id.
        Dim lcBrowsecode() As String = Split(pcBrowFrm.pcBrowRetString, ",")
        If lcBrowsecode.Count > 0 Then
            Dim pcSerch As String = " Id =" & lcBrowsecode(0)
            Call FindIndex(pcSerch, Nothing, True, False)
        End If
        RemoveHandler pcBrowFrm.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        pcBrowFrm.Dispose()
        pcBrowFrm = Nothing
    End Sub

    Public Sub OnFind()
        Dim lcQuery As String = GetDisplayQuery(3)
        Dim pcSerchFrm As New frmCommonSearch
        pcSerchFrm.pcSearchFormCap = "Find :" + Me.Text
        With pcSerchFrm
            .pcColWidth = "80,80,80"
            .Height = 348
            .Width = 850
            .SearchSQL = lcQuery
            .OrderBy = GetOrderBy()
            ' Each search field is written as caption§column, with entries separated by ¥.
            .SearchFiledsList = "Id§TBLRGRBLOCKSERIES.nid¥Series Code§TBLRGRBLOCKSERIES.CSERIESCODE¥Option §TBLRGRBLOCKSERIES.COPTION "
            AddHandler pcSerchFrm.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)
        End With
        Dim lcSearchCode() As String = Split(pcSerchFrm.pcSearchRetString, "¥")

        ' The result is split on ¥, and at least two parts are needed before the first is used as
        ' the Id, so an empty return does nothing.
        If lcSearchCode.Count > 1 Then
            Dim pcSearch As String = " Id =" & lcSearchCode(0)
            Call FindIndex(pcSearch, Nothing, True, False)
        End If
        RemoveHandler pcSerchFrm.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        pcSerchFrm.Dispose()
        pcSerchFrm = Nothing
    End Sub
    Public Sub OnDelete()
        Dim lcReturnMsg As String = String.Empty
        ' CallProcedure reports its own failures. On success CommonAfterOperation runs first, and
        ' then any returned message is shown.
        If Not CallProcedure(lcReturnMsg) Then Exit Sub
        CommonAfterOperation(Nothing)
        If Not lcReturnMsg.Equals(String.Empty) Then
            ZensatroShowMessage(lcReturnMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If
    End Sub

    Public Sub OnSave()
        ' msgBoxResult is set outside this method. Yes validates and saves; No skips saving but
        ' still runs CommonAfterOperation; any other value does nothing.
        If msgBoxResult = Windows.Forms.DialogResult.Yes Then
            If Not ValidateOnSave() Then Exit Sub
            Dim lcReturnMsg As String = String.Empty
            If Not CallProcedure(lcReturnMsg) Then Exit Sub
            ' An empty message from the procedure falls back to the default success text.
            ZensatroShowMessage(IIf(lcReturnMsg.Equals(String.Empty), "Saved Successfully.", lcReturnMsg), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            CommonAfterOperation(Nothing)
        ElseIf msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(Nothing)
        End If
    End Sub
    Public Sub OnExcel()
    End Sub
    Public Sub OnRefresh()
    End Sub
#End Region

#Region "Implementation for ILDCCMOperation"

    ''' <summary>
    ''' Each interface member forwards to its On* handler, except frmExit and frmRefresh, whose
    ''' bodies are empty.
    ''' </summary>
    Public Overloads Sub frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub
    Public Overloads Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub
    Public Overloads Sub frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub
    Public Overloads Sub frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub
    Public Overloads Sub frmExcel() Implements IZensatroOperation.frmExcel
        OnExcel()
    End Sub
    Public Overloads Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub
    Public Overloads Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub
    Public Overloads Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub
    Public Overloads Sub frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

#End Region

#Region "Implementation for IChangeDepository"

    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        ' Builds a DpDetail for CDSL bound to this form and one for NSDL bound to FrmNSDLCompany,
        ' assigning each in turn to DpShown.
        DpShown = New DpDetail(Depository.CDSL, Me)
        DpShown = New DpDetail(Depository.NSDL, GetType(FrmNSDLCompany))
    End Sub

    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        ' Re-runs the full initialisation, including the id-list reload, after the depository
        ' changes.
        OnInitialise()
    End Sub

#End Region

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Supplies the add, edit and delete role names for this screen.
        Return New CCMService.CCMRole("DalvezoBlockSeriesAdd", "DalvezoBlockSeriesEdit", "DalvezoBlockSeriesDel", Me)

    End Function
End Class
