' Maintains remissier master records for the CDSL depository: it shows one remissier with its
' branch and address, lets the user pick DP firms and a branch, and validates and saves or deletes
' through a helper object. Both constructors build the designer controls and then run
' OnInitialise, which creates moHelper before anything that delegates to it. Navigation goes
' through DisplayRecord and FindIndex. The current mode in mCucat decides whether branch checks
' run and whether grid clicks move to another record. Option Compare Text makes string comparisons
' in this file case-insensitive.
Option Compare Text

Imports CCMDPBase

Public Class FrmCDSLRemissierMaster
    Implements IZensatroOperation, IChangeDepository, IOperationRole
    ''' <summary>
    ''' Shows the branch-lookup messages and fills the branch code and name boxes for
    ''' CodeExitsInFirm_Common.
    ''' </summary>
    Private moFirmExists As FirmExistence
    ''' <summary>
    ''' Receives this form in OnInitialise and supplies the display query, navigator fill, browse,
    ''' find and save/delete procedure call.
    ''' </summary>
    Private moHelper As FrmCDSLRemissierMaster_Helper = Nothing

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        OnInitialise()
    End Sub

    ''' <summary>
    ''' Assigns the depository before OnInitialise so initialisation works against pCurrentDp.
    ''' </summary>
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        ' This call is required by the designer. 
        InitializeComponent()
        AssignCurrentDp(pCurrentDp)
        OnInitialise()
    End Sub

    ''' <summary>
    ''' Lnstr is the row of moDataTable to show, and also the navigator position set at the end.
    ''' pFirmNo chooses which firm's row of that remissier fills the fields. Without it, or with no
    ''' match, the first returned row is used.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim lcdisplayQuery As String = GetDisplayQuery(2)
        If moDataTable.Rows.Count > 0 Then
            ' Doubling single quotes keeps a code such as O'NEIL from ending the SQL literal.
            lcdisplayQuery = lcdisplayQuery & " where cremissiercode = '" & moDataTable.Rows(Lnstr).Item("RemissierCode").ToString.Replace("'", "''") & "'"
        End If

        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        Dim lodt As DataTable = GetDataTable(lcdisplayQuery)
        If lodt.Rows.Count = 0 Then Exit Sub
        'select firm no based on search filter for grid
        Try
            Dim lointRow As Integer = 0
            If Not pFirmNo Is Nothing Then
                ' For example, if the query returns rows for firms 10 and 20 and pFirmNo is "20",
                ' lointRow becomes 1.
                Dim olPositions = (From dtrow In lodt.Rows.Cast(Of Object)()
                                   Where dtrow.item("FirmNumber") = pFirmNo
                                   Select dtrow).ToList()
                If olPositions.Count > 0 Then lointRow = lodt.Rows.IndexOf(olPositions(0))
            End If

            ctxtBranchCode.Text = CheckForNull(Of String)(lodt.Rows(lointRow)("BranchCode"))
            ctxtBranchName.Text = CheckForNull(Of String)(lodt.Rows(lointRow)("BranchName"))
            ctxtRemissierCode.Text = CheckForNull(Of String)(lodt.Rows(lointRow)("RemissierCode"))
            ctxtRemissierName.Text = CheckForNull(Of String)(lodt.Rows(lointRow)("RemissierName"))

            ctxtAdd1.Text = CheckForNull(Of String)(lodt.Rows(lointRow)("Address1"))
            ctxtAdd2.Text = CheckForNull(Of String)(lodt.Rows(lointRow)("Address2"))
            ctxtAdd3.Text = CheckForNull(Of String)(lodt.Rows(lointRow)("Address3"))
            ' The firm number from the chosen row drives the DP selection and the firm grid that
            ' SetSelect then marks.
            FillAndSetDpDetails(lodt.Rows(lointRow)("FirmNumber"))
            SetSelect(lodt, grVwFirmDetails)
            If Not pFirmNo Is Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)
            FocusProperRow_GrvAlldata("RemissierCode", ctxtRemissierCode.Text, pFirmNo, Nothing, Nothing)
            ' The navigator is moved last, after the fields and both grids show the chosen record.
            DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            lodt.Dispose()
            lodt = Nothing
        End Try

    End Sub

    Private Sub OnInitialise()
        ' Must come first, because FillDNFillDisplay and the query overrides all call moHelper.
        moHelper = New FrmCDSLRemissierMaster_Helper(Me)
        moFirmExists = New FirmExistence(Me)
        mnuBarAutomate.mnuParentFrm = frmMenu.mnuCDSLRemissier
        OnInitialiseChild()
        FillDNFillDisplay()
        SetGridFeatures(grVwFirmDetails)
    End Sub

    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        AssignForCodeExists()
        LayCtrlSubFamily.StyleController = StyleController
        FillFirmDetails(Nothing, Nothing)
        ControlInfo.AssignControlInfo(Of CDSLRemissier)(Me)
    End Sub

    Private Sub AssignForEventHandler()
        TxtCode = ctxtRemissierCode
        TxtName = ctxtRemissierName
        RepChkEdit = RepChkSelect
    End Sub

    ''' <summary>
    ''' These settings feed CheckCodeExist during save: the column, the linked table and the label
    ''' used in its message.
    ''' </summary>
    Private Sub AssignForCodeExists()
        moCodeExistStruct.CodeColumnName = "CREMISSIERCODE "
        moCodeExistStruct.TableName = "tblremimast@" & GetProperValue("", "cmcdsllink", "cmnsdllink")
        moCodeExistStruct.NameShown = "Remissier"
    End Sub

    ''' <summary>
    ''' Opens a branch picker only for F2 pressed inside the branch-code box, while a mode is active
    ''' and at least one DP firm is selected.
    ''' </summary>
    Private Sub BranchSearch(ByVal e As System.Windows.Forms.KeyEventArgs)
        If Not e.KeyCode.Equals(Keys.F2) Then Exit Sub
        If Not ctxtBranchCode.ContainsFocus Then Exit Sub
        If mCucat = "" Then Exit Sub
        If Not CheckDpId_Blank() Then Exit Sub
        Dim lcFirmNum As String = GetFirmNumber_Remissier()
        If lcFirmNum.Equals(String.Empty) Then Exit Sub
        ' The HAVING clause keeps only branches found in every selected firm. For example, with
        ' firms "10,20" the count must be 2, so a branch that exists only under firm 10 is left
        ' out.
        Dim lcBranchQuery As String = " select CBRANCHCODE as ""BranchCode"",CBRANCHNAME as ""BranchName"" FROM " _
                                      & "tblbrmast@" & GetDBLinkName() & "  where  nFirmNumber in (" _
                                      & lcFirmNum & ") group by CBRANCHCODE,CBRANCHNAME  having count(CBRANCHCODE) = " _
                                      & lcFirmNum.Split(CChar(",")).Count.ToString
        Dim loBranchFrm As New frmCommonSearch
        With loBranchFrm
            .pcSearchFormCap = "Find : Branch Code"
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = lcBranchQuery
            .OrderBy = " order by CBRANCHCODE "
            .SearchFiledsList = "CDSL-Branch Code§tblbrmast.CBRANCHCODE¥CDSL-Branch Name§tblbrmast.CBRANCHNAME "
            .ShowDialog(Me)
        End With
        ' The picker returns code and name joined by "¥". A cancelled pick gives fewer than two
        ' parts, so the boxes are left as they were.
        Dim Crt() As String = Split(loBranchFrm.pcSearchRetString, "¥")
        If Crt.Count > 1 Then
            ctxtBranchCode.Text = Crt(0).ToString
            ctxtBranchName.Text = Crt(1).ToString
        End If
        loBranchFrm = Nothing
    End Sub
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Return moHelper.CallProcedure_Helper(lcReturnMsg)
    End Function

    ''' <summary>
    ''' Late-bound: pControl only needs a Text property. A blank or whitespace-only value shows the
    ''' message as a tooltip beside the control and fails.
    ''' </summary>
    Private Function ValidateOnSave_Common(ByVal pControl As Object, ByVal pcMsg As String) As Boolean
        If pControl.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pControl, pcMsg, System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Checks run in this order and stop at the first failure, so only one tooltip shows. The DP
    ''' and branch are checked before the branch is matched against the selected firms.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        If Not ValidateOnSave_Common(chkCboEditFirmNo, "Select Dp Id To Save. ") Then Return False
        If Not ValidateOnSave_Common(ctxtBranchCode, "Branch code cannot be blank. ") Then Return False
        If Not CheckCodeExist(Nothing) Then Return False
        If Not CodeExitsInFirm_Common(ctxtBranchCode.Text, ctxtBranchName.Text, ctxtBranchCode) Then Return False
        If Not ValidateOnSave_Common(ctxtRemissierCode, "Remissier Code cannot be blank. ") Then Return False
        If Not ValidateOnSave_Common(ctxtRemissierName, "Remissier Name cannot be blank. ") Then Return False
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then Return False
        Return True

    End Function

    Private Function CodeExitsInFirm_Common(ByRef pcCode As Object, ByRef pcName As Object, ByVal pcControl As Object) As Boolean
        Dim llInsert As Integer
        If mCucat.Equals("I") OrElse mCucat.Equals("U") Then
            llInsert = 0
        Else
            llInsert = 1
        End If

        If llInsert Then Exit Function
        If pcCode.Trim.Equals(String.Empty) Then
            pcName = String.Empty
            Return False
        End If
        If Not CheckDpId_Blank() Then
            moFirmExists.SetTxt(pcCode, pcName, Nothing, Nothing, pcControl)
            Return False
        End If
        ' A comma-separated list of firm numbers, used below both to filter the rows and to count
        ' them.
        Dim lcFirmNos As String = GetFirmNumber_Remissier().ToString
        Dim lcQuery As String = " select cbranchcode, cbranchname, nfirmNumber  FROM " _
                                & "tblbrmast@" & GetDBLinkName() & " where trim(cbranchcode) = '"
        lcQuery &= pcCode.Trim.Replace("'", "''") & "'"
        Dim lodt As DataTable = GetDataTable(lcQuery)
        If lodt.Rows.Count = 0 Then
            moFirmExists.CodeExitsInFirm_ShowMessage(pcCode, pcName, pcControl, " Branch Code doesn't exist. ")
            Return False
        ElseIf lodt.Rows.Count > 0 Then
            ''check if the Code selected is present in the selected Dp Id
            Dim loRows = From row In lodt.Rows.Cast(Of Object)()
                         Where lcFirmNos.Split(CChar(",")).Contains(row.item("NFIRMNUMBER"))
                         Select row
            ' Every selected firm must have the branch. For example, firms "10,20" with rows for
            ' 10, 20 and 30 give 2 matches, which equals 2 and passes. Rows for 10 alone give 1
            ' and fail.
            If loRows.Count <> lcFirmNos.Split(CChar(",")).Count Then
                moFirmExists.CodeExitsInFirm_ShowMessage(pcCode, pcName, pcControl, " Branch Code not present for selected DP Id(s). ")
                Return False
            Else
                moFirmExists.SetTxt(pcCode, pcName, loRows(0)("CBRANCHCODE"), loRows(0)("CBRANCHNAME"), pcControl)
            End If
        End If
        Return True
    End Function

    Private Function GetFirmNumber_Remissier() As String
        Dim lcFirmNumber As String = GetFirmNumber(",").ToString
        If lcFirmNumber.Equals(String.Empty) Then Return String.Empty
        Return lcFirmNumber
    End Function
    ''' <summary>
    ''' Only tests whether any firm is selected, so the separator passed does not matter here.
    ''' </summary>
    Private Function CheckDpId_Blank() As Boolean
        Dim lcFirmNumber As String = GetFirmNumber("~")
        If lcFirmNumber.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select DpId First for Branch selection.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function

    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        'lnQuerySeq - use this argument if you use same function to get query at multiple places
        Return moHelper.GetDisplayQuery_Helper(lnQuerySeq)
    End Function

    Public Overrides Function GetOrderBy() As String
        Return " order by cremissiercode "
    End Function

    ''' <summary>
    ''' Keeps the detail view in step with the all-data grid by searching for the focused row's
    ''' remissier code and firm.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim dr As DataRow = grVWAllData.GetFocusedDataRow
        Dim lcRemissierSubCode As String = dr("RemissierCode").ToString
        Dim lcFirmNumber As String = dr("FirmNumber").ToString
        FindIndex(String.Format("RemissierCode ='{0}'", lcRemissierSubCode.Replace("'", "''")), lcFirmNumber, True, True)
    End Sub


    Public Overrides Sub FillDNFillDisplay()
        moHelper.FillDNFillDisplay_Helper()
    End Sub

    Private Sub FrmCDSLRemissiermaster_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub FrmCSDLRemissierMaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        BranchSearch(e)
    End Sub

    ''' <summary>
    ''' Skips negative handles (rows that are not data rows), firms not marked as selected, and
    ''' insert or update mode, so a click does not replace a record being edited.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then Exit Sub
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim lcFirmNo As Object = (grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber"))
        Dim lcRemissierCode As String = ctxtRemissierCode.Text
        FindIndex(String.Format("RemissierCode ='{0}'", lcRemissierCode.Replace("'", "''")), lcFirmNo, False, True)
    End Sub

    ''' <summary>
    ''' Changing the DP selection can make the entered branch invalid, so it is checked again when
    ''' the dropdown closes.
    ''' </summary>
    Private Sub chkCboEditDPID_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        CodeExitsInFirm_Common(ctxtBranchCode.Text, ctxtBranchName.Text, ctxtBranchCode)
    End Sub

    Private Sub ctxtBranchCode_Leave(sender As Object, e As EventArgs) Handles ctxtBranchCode.Leave
        CodeExitsInFirm_Common(ctxtBranchCode.Text, ctxtBranchName.Text, ctxtBranchCode)
    End Sub


    ''' <summary>
    ''' msgBoxResult is set before this runs. Yes validates and saves, No ends the operation without
    ''' saving, and Cancel leaves the form in its current state.
    ''' </summary>
    Private Sub OnSave()
        If msgBoxResult = DialogResult.Yes Then
            If Not ValidateOnSave() Then Exit Sub
            Dim lcReturnMsg As String = String.Empty
            If Not CallProcedure(lcReturnMsg) Then Exit Sub
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf msgBoxResult = DialogResult.Cancel Then
            'msgboxResult = Cancel would come for 2 cases while saving and for any other case when any of the dialogbox is cancelled during process
        End If
    End Sub

    ''' <summary>
    ''' Clears the firm grid and DP selection and focuses the DP box first, because the branch
    ''' checks refuse to run until a DP is selected. The branch name stays disabled because it is
    ''' filled from the branch code.
    ''' </summary>
    Private Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtRemissierCode.Enabled = True
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        ctxtBranchName.Enabled = False
    End Sub

    Private Sub OnBrowse()
        moHelper.OnBrowse_Helper()
    End Sub
    Private Sub OnFind()
        moHelper.OnFind_Helper()
    End Sub

    ''' <summary>
    ''' The form is reset only when the procedure succeeds, but any returned message is shown either
    ''' way.
    ''' </summary>
    Private Sub OnDelete()
        Dim lcReturnMsg As String = String.Empty
        If CallProcedure(lcReturnMsg) Then CommonAfterOperation(grVwFirmDetails)
        If Not lcReturnMsg.Equals(String.Empty) Then
            ZensatroShowMessage(lcReturnMsg, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    ''' <summary>
    ''' The remissier code, DP and branch are locked in edit mode, leaving the name, address and
    ''' firm grid open for change.
    ''' </summary>
    Private Sub OnEdit()
        ctxtRemissierCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtBranchCode.Enabled = False
        ctxtBranchName.Enabled = False

        ctxtRemissierName.Focus()
    End Sub

    ''' <summary>
    ''' Menu-bar save, add, browse, delete, edit and find arrive through these interface members and
    ''' forward to the matching On routine.
    ''' </summary>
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

    ''' <summary>
    ''' Sets DpShown first to a CDSL detail bound to this form instance, then to an NSDL detail that
    ''' names FrmNSDLRemissierMaster by type.
    ''' </summary>
    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(Depository.CDSL, Me)
        DpShown = New CCMDPBase.DpDetail(Depository.NSDL, GetType(FrmNSDLRemissierMaster))
    End Sub

    ''' <summary>
    ''' Running OnInitialise again rebuilds the helper, the firm-existence object, the firm details
    ''' and the navigator for the newly selected depository.
    ''' </summary>
    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        OnInitialise()
    End Sub

    ''' <summary>
    ''' Supplies the add, edit and delete permission keys that apply to this form.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("cdslRemissierMasterAdd", "cdslRemissierMasterEdit", "cdslRemissierMasterDel", Me)
    End Function
End Class
