' Keeps NSDL group records (group code, name and remarks, each tied to one or more firm numbers):
' they are read through a query joining the group table to the company table and written through
' the sp_NSDLGroupMast stored procedure. Menu actions arrive through the IZensatroOperation
' members, which pass straight to the On* routines. DisplayRecord takes a navigator position,
' queries the group at that position again and fills the text boxes and firm grid from it. An
' optional firm number picks which of the group's firm rows is shown. Save and delete both go
' through CallProcedure, which reads the result string the procedure returns.
Option Compare Text
Option Strict Off
Option Explicit On
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' NSDL group master screen. The menu bar calls the IZensatroOperation members, and each one hands
''' off to the matching On* method below.
''' </summary>
Public Class FrmNSDLGroupMaster
    Implements IZensatroOperation, IChangeDepository, IOperationRole, IMenuDetails

#Region "Constructor"

    ''' <summary>
    ''' Builds the form without assigning a current Dp, then runs the shared initialisation.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

        'Initialise common property of base class.
        OnInitialise()
    End Sub

    ''' <summary>
    ''' AssignCurrentDp runs before OnInitialise, so the initialisation steps already have the
    ''' chosen Dp set.
    ''' </summary>
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


        'Current Dp Assigned from A selected Dp Of DpMaster
        AssignCurrentDp(pCurrentDp)
        'Add any initialization after the InitializeComponent() call.

        'Initialise common property of base class.
        OnInitialise()
    End Sub

#End Region

#Region "DisplayRecord"

    ''' <summary>
    ''' Lnstr is a row index into moDataTable, and pFirmNo chooses which firm's copy of the group to
    ''' show. With no rows in moDataTable, or none returned by the query, the form is left
    ''' unchanged.
    ''' </summary>
    Public Overloads Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        If Me.moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim lcQuery = GetDisplayQuery()

        If Me.moDataTable.Rows.Count > 0 Then
            ' Single quotes are doubled so a code such as O'K is sent as 'O''K' and stays inside
            ' the SQL literal.
            lcQuery = lcQuery & " where CGROUPCODE = " & "'" & moDataTable.Rows(Lnstr)("GroupCode").ToString().Replace("'", "''") & "'"
        End If
        moLdcommFunc.LD_ClearControls(Me)

        Dim ldt As DataTable = GeneralModule.GetDataTable(lcQuery)

        If ldt.Rows.Count = 0 Then
            Exit Sub
        End If
        Try

            ' Row 0 is shown unless a row's FirmNumber matches pFirmNo, so an unmatched firm
            ' number falls back to the first firm row.
            Dim lnRowInde = 0

            If (pFirmNo IsNot Nothing) Then
                Dim lcll = (From dtrow In ldt.Rows Where dtrow.Item("FirmNumber") = pFirmNo Select dtrow).ToList

                If lcll.Count > 0 Then
                    lnRowInde = ldt.Rows.IndexOf(lcll(0))
                End If

            End If
            ctxtGroupCode.Text = GeneralModule.CheckForNull(Of String)(ldt.Rows(lnRowInde).Item("GroupCode"))
            ctxtGroupName.Text = GeneralModule.CheckForNull(Of String)(ldt.Rows(lnRowInde).Item("GroupName"))
            ctxtRemarks.Text = GeneralModule.CheckForNull(Of String)(ldt.Rows(lnRowInde).Item("Remarks"))
            ' The firm number of the chosen row drives the firm selection and details shown beside
            ' the group.
            FillAndSetDpDetails(CStr(ldt.Rows(lnRowInde).Item("FirmNumber")))
            SetSelect(ldt, grVwFirmDetails)

            If (pFirmNo IsNot Nothing) Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            FocusProperRow_GrvAlldata("GroupCode", ctxtGroupCode.Text, pFirmNo, Nothing, Nothing)
            ' Keeps the navigator position in step with the record just displayed.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            GeneralModule.CatchOperations(ex, Me)
        Finally
            ldt.Dispose()
            ldt = Nothing
        End Try
    End Sub

#End Region

#Region " Methods [Initialise,Validate,Save,Add,Browse,Delete,Edit,Find]"

    ''' <summary>
    ''' The order matters: the menu parent is set first, then handler and code-check setup, the firm
    ''' list, the navigator list, and finally the grid features. ChangeCurrentDp calls this again
    ''' after a Dp switch.
    ''' </summary>
    Private Sub OnInitialise()
        mnuBarAutomate.mnuParentFrm = frmMenu.mnuNSDLGroupMaster
        OnInitialiseChild()
        FillDNFillDisplay()
        SetGridFeatures(Me.grVwFirmDetails)
    End Sub

    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        AssignForCodeExists()

        Me.LayCtrlSubFamily.StyleController = StyleController
        Me.FillFirmDetails(Nothing, Nothing)
        ControlInfo.AssignControlInfo(Of CDSLGroup)(Me)
    End Sub

    ''' <summary>
    ''' Assigns the control for event handler.
    ''' </summary>
    Private Sub AssignForEventHandler()
        ' Passes the code box, name box and select check editor to the inherited fields.
        TxtCode = ctxtGroupCode
        TxtName = ctxtGroupName

        RepChkEdit = RepChkSelect

    End Sub

    Private Sub AssignForCodeExists()
        ' Column, table and caption used by CheckCodeExist when ValidateOnSave tests whether the
        ' group code is already taken.
        moCodeExistStruct.CodeColumnName = "CGROUPCODE "
        moCodeExistStruct.TableName = "tblgroup@cmnsdllink "
        moCodeExistStruct.NameShown = "Group"

    End Sub

    Private Sub OnLoad_NSDLGroup()
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean

        Dim lnaLdSpParamList As New ArrayList
        Dim lnaSpResult As Object
        Dim lcaResponseArray As String()

        With lnaLdSpParamList
            .Add("oresult¥O¥C¥")
            .Add("icfirmnumber¥I¥C¥" & Firms)
            .Add("icgroupcode¥I¥C¥" & ctxtGroupCode.Text)
            .Add("icgroupname¥I¥C¥" & ctxtGroupName.Text)
            .Add("icgroupRemark¥I¥C¥" & ctxtRemarks.Text.Trim)
            .Add("iuact¥I¥C¥" & mCucat)
        End With

        lnaSpResult = LD_ExecProcedure("Zensatro.sp_NSDLGroupMast", _
                                          lnaLdSpParamList, gcUserId, gcUserPass, _
                                         gcDataString(0), 1)

        lcaResponseArray = Split(lnaSpResult, "~")

        If lnaSpResult.Substring(0, 2) = "99" Then
            lcaResponseArray = Split(lnaSpResult, "~")
            lcReturnMsg = lcaResponseArray(1).Trim()
        Else
            lcReturnMsg = lnaSpResult
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        lcReturnMsg = lcaResponseArray(1).Trim()
        Return True
    End Function

#Region "Validations"


    ''' <summary>
    ''' pControl is late-bound, so any control with a Text property works. Text made only of spaces
    ''' counts as blank and puts a warning tooltip on that control.
    ''' </summary>
    Private Function ValidateOnSave_Common(ByVal pControl As Object, ByVal pcMsg As String) As Boolean
        If pControl.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pControl, pcMsg, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The checks run in on-screen order and stop at the first failure, so only one tooltip shows
    ''' at a time. The code-existence check runs only once the code is non-blank.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean

        If Not ValidateOnSave_Common(chkCboEditFirmNo, "Select Dp Id To Save. ") Then Return False

        If Not ValidateOnSave_Common(ctxtGroupCode, "Group Code cannot be blank. ") Then Return False

        If Not CheckCodeExist(Nothing) Then Return False

        If Not ValidateOnSave_Common(ctxtGroupName, "Group Name cannot be blank. ") Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Cuts the list at its last comma, so "1,2," becomes "1,2".
    ''' </summary>
    Private Function GetFirmNumber_RegionMast() As String
        Dim FirmNumbList As String = GetFirmNumber(",", mCucat)
        If FirmNumbList.Equals(String.Empty) Then Return String.Empty

        FirmNumbList = FirmNumbList.Substring(0, FirmNumbList.LastIndexOf(","))
        Return FirmNumbList
    End Function

    ''' <summary>
    ''' Same blank test as ValidateOnSave_Common but with a different message and no icon.
    ''' </summary>
    Private Function CheckDpId_Blank() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select DpId(s) First for Zonal selection. ", Nothing, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            Return False
        End If
        Return True
    End Function

#End Region

#Region "Query"

    ''' <summary>
    ''' Returns the same SQL for any lnQuerySeq, so OnFind's 3 and the default 2 give identical
    ''' text. Callers append their own where or order by clause. The join gives one row per group
    ''' and firm pair.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String

        Return " select tblcompany.cdpid        as ""DpId"", " & _
                "       tblgroup.cgroupcode     as ""GroupCode"", " & _
                "       tblgroup.cgroupname     as ""GroupName"", " & _
                "       tblgroup.CREMARKS       as ""Remarks"", " & _
                "       tblgroup.nfirmnumber    as ""FirmNumber"" " & _
                "  from tblgroup@cmnsdllink  inner join " & _
                "tblcompany@cmnsdllink on tblgroup.nfirmnumber = " & _
                "                                     tblcompany.nfirmnumber "
    End Function

    Public Overrides Function GetOrderBy() As String
        Return " order by cgroupcode "
    End Function

    ''' <summary>
    ''' Reads the group code and firm number from the focused summary-grid row and locates that
    ''' record through FindIndex.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As FocusedRowChangedEventArgs)

        Dim ldatarow As DataRow = CType(grVWAllData, ColumnView).GetFocusedDataRow

        Dim pclgroupName As String = ldatarow("GroupCode").ToString
        Dim pclfirmnumber As String = ldatarow("FirmNumber").ToString
        FindIndex(String.Format("GroupCode ='{0}'", pclgroupName), pclfirmnumber, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()

        ' Grouping by code gives one navigator entry per group code even when the code exists
        ' under several firms.
        Dim lcFillDNViewQuery = " select CGROUPCODE as ""GroupCode"" from tblgroup@cmnsdllink  group by CGROUPCODE  order by CGROUPCODE "


        Dim lcaColumnNames() As String = {"GroupCode"}

        Me.FillDNFillDisplay(lcFillDNViewQuery, lcaColumnNames, chkCboEditFirmNo)


    End Sub

#End Region

#End Region

#Region "Events"

    Private Sub FrmNSDLRegionmaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    ''' <summary>
    ''' The firm grid starts read-only, and OnEdit switches editing on.
    ''' </summary>
    Private Sub FrmNSDLRegionmaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.OnLoad_NSDLGroup()
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Negative row handles are not data rows and are ignored. Rows whose Select cell is "0", and
    ''' clicks during add or edit, are also ignored. Otherwise the current group is shown again for
    ''' the clicked firm.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then Exit Sub


        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then Exit Sub
        If IsInAddOrEditMode() Then Exit Sub

        Dim lcfirmno As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim lcGroupcodeSelected As String = ctxtGroupCode.Text
        FindIndex(String.Format("GroupCode ='{0}'", lcGroupcodeSelected), CStr(lcfirmno), False, True)


    End Sub

#End Region

#Region "Menu Handling"

    ''' <summary>
    ''' msgBoxResult decides the outcome: Yes validates and saves, No ends the operation without
    ''' saving, and Cancel leaves the form in its current mode.
    ''' </summary>
    Private Sub OnSave()

        If msgBoxResult = Windows.Forms.DialogResult.Yes Then

            If Not ValidateOnSave() Then Exit Sub

            Dim lcErrmsg As String = String.Empty

            If Not CallProcedure(lcErrmsg) Then
                Exit Sub
            End If

            ZensatroShowMessage(lcErrmsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf msgBoxResult = Windows.Forms.DialogResult.Cancel Then

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Clears the firm grid and the Dp checklist and focuses the firm selection, which is the first
    ''' field ValidateOnSave checks.
    ''' </summary>
    Private Sub OnAdd()

        moLdcommFunc.LD_EnableChange(Me, True)
        ctxtGroupCode.Enabled = True
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    ''' <summary>
    ''' The browse input string lists Cdpid then cgroupcode, so element 1 of the comma-split return
    ''' is the group code. For "D1,G01" the filter becomes GroupCode = 'G01'. The firm number comes
    ''' from the browse grid's focused row.
    ''' </summary>
    Private Sub OnBrowse()

        Dim lcQuery As String = GetDisplayQuery() & GetOrderBy()

        Dim lcWhereClause() As String

        Dim frmNSDLRegionBrow As New FrmCommonBrowse

        With frmNSDLRegionBrow
            .pcBrowFormCap = "Browse : " & Me.Text
            .pcColWidth = "80,80,80,80"
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "Cdpid,cgroupcode"
            .mbmultivalue = True
            ' The handler stays attached only while the browse dialog is open.
            AddHandler frmNSDLRegionBrow.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)


            If .pcBrowRetString Is Nothing Then .Dispose() : Exit Sub

        End With
        Dim lnGroupCode As Object
        Dim lcEmpCode As String
        lcWhereClause = Split(frmNSDLRegionBrow.pcBrowRetString, ",")

        If lcWhereClause.Count > 0 Then
            lnGroupCode = frmNSDLRegionBrow.grvwBrowse.GetRowCellValue(frmNSDLRegionBrow.grvwBrowse.FocusedRowHandle, "FirmNumber")
            lcEmpCode = " GroupCode = '" & lcWhereClause(1) & "'"
            FindIndex(lcEmpCode, CStr(lnGroupCode), True, False)
        End If

        RemoveHandler frmNSDLRegionBrow.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        frmNSDLRegionBrow.Dispose()
        frmNSDLRegionBrow = Nothing
    End Sub

    ''' <summary>
    ''' Each search field is written as caption§column, with entries separated by ¥. The ¥-split
    ''' return string is read at index 1 and index 4, which line up with GroupCode and FirmNumber in
    ''' GetDisplayQuery's select list.
    ''' </summary>
    Private Sub OnFind()

        Dim lcQuery As String = GetDisplayQuery(3)
        Dim lcWhereClause() As String
        Dim frmNSDLRegionSearch As New frmCommonSearch

        frmNSDLRegionSearch.pcSearchFormCap = "Find :" & Me.Text
        Dim lcEmpCode As String

        With frmNSDLRegionSearch
            .pcColWidth = "80,80,80,80"
            .Height = 348
            .Width = 850
            .SearchSQL = lcQuery
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "LD-DP ID§tblcompany.cdpid¥" & _
                                "LD-Group Code§tblgroup.cgroupcode¥" & _
                                "LD-Group Name§tblgroup.cgroupname¥" & _
                                "LD-Group Remarks§tblgroup.cremarks "
            AddHandler frmNSDLRegionSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged

            .ShowDialog(Me)
        End With

        lcWhereClause = Split(frmNSDLRegionSearch.pcSearchRetString, "¥")

        If lcWhereClause.Count > 1 Then
            lcEmpCode = " GroupCode = '" & lcWhereClause(1) & "'"
            FindIndex(lcEmpCode, lcWhereClause(4), True, False)
        End If

        RemoveHandler frmNSDLRegionSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        frmNSDLRegionSearch.Dispose()
        frmNSDLRegionSearch = Nothing
    End Sub

    ''' <summary>
    ''' When the procedure fails it has already shown its message. On success the screen is reset,
    ''' and any returned text is then shown.
    ''' </summary>
    Private Sub OnDelete()
        Dim pcErrMsg As String = String.Empty

        If CallProcedure(pcErrMsg) Then
            CommonAfterOperation(grVwFirmDetails)
        Else
            Exit Sub
        End If

        If Not pcErrMsg.Equals(String.Empty) Then

            ZensatroShowMessage(pcErrMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    ''' <summary>
    ''' Code and firm selection are locked because they identify the record, while the name, remarks
    ''' and firm grid stay editable.
    ''' </summary>
    Private Sub OnEdit()
        ctxtGroupCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False

        ctxtGroupName.Focus()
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

#End Region

#Region "Interfaces"

    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp

        Me.DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, GetType(FrmCDSLGroupMaster), "CDSL Group Master")
        Me.DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me, "NSDL Group Master")

    End Sub

    ''' <summary>
    ''' Runs the full initialisation again so the navigator list and firm details reload for the new
    ''' Dp.
    ''' </summary>
    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        OnInitialise()
    End Sub

    ''' <summary>
    ''' Names the add, edit and delete rights checked for this screen.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Dim lcCcmRole As New CCMRole("NSDLGroupMasterAdd", "NSDLGroupMasterEdit", "NSDLGroupMasterDel", Me)
        Return lcCcmRole
    End Function


    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuNSDLGroupMaster
        End Get
    End Property

#End Region

End Class
