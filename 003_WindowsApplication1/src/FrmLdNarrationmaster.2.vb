' Maintains narration master records (a narration code with four narration lines, held per firm)
' through a remote database link. Startup fills a navigation list with one row per distinct code,
' and DisplayRecord loads every firm row for the chosen code into the text boxes and firm grid.
' Grid focus, row clicks, Find and Browse all build a NarrateCode criterion plus a firm number and
' pass them to the inherited FindIndex. Save and Delete go through CallProcedure, which sends the
' fields, the selected Firms and the action flag mCucat to one stored procedure. With Option
' Compare Text, string comparisons here ignore case, so mCucat = "I" also matches "i".
Option Compare Text
Public Class FrmLdNarrationmaster
    Implements IZensatroOperation, IOperationRole

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because it sets up menu links, grids and lists that need
        ' the controls to exist.
        OnInitialise()
    End Sub

    ''' <summary>
    ''' Escapes single quotes by doubling them, so a code O'NEIL becomes the criterion
    ''' NarrateCode='O''NEIL', then asks FindIndex to show that code for the focused row's firm.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim FocusedDataRow As DataRow = grVWAllData.GetFocusedDataRow()
        Dim narrateCode, firmNoOnFocus As String
        narrateCode = FocusedDataRow("NarrateCode").ToString()
        firmNoOnFocus = FocusedDataRow("FirmNumber").ToString()

        FindIndex(String.Format("NarrateCode='{0}'", Replace(narrateCode, "'", "''")), firmNoOnFocus, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim Query As String
        Dim ColumnNames() As String
        ' GROUP BY gives one navigation row per code however many firms share it, and the join
        ' keeps only codes whose firm appears in the firm table.
        Query = " select  cNarratCode as ""NarrateCode"" from tblnarrationmaster@CMLDLINK " & _
                " inner join TBLFIRMCREATION@CMLDLINK on tblnarrationmaster.cfirmnumber =  " & _
                "                                            TBLFIRMCREATION.CUSERFIRMCODE  " & _
                "group by cNarratCode order by cNarratCode "
        ColumnNames = {"NarrateCode"}
        FillDNFillDisplay(Query, ColumnNames, chkCboEditFirmNo)
    End Sub

    ''' <summary>
    ''' Sorts by code, then by firm, so a code's firm rows sit together. OnBrowse appends this
    ''' clause to its query.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String
        Return " order by cNarratCode,cfirmnumber "
    End Function


    ''' <summary>
    ''' lnQuerySeq is not read. The query has no WHERE clause, so callers such as DisplayRecord
    ''' append their own filter.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return " select   tblnarrationmaster.cfirmnumber as ""FirmNumber"",  tblnarrationmaster.cNarratCode as ""NarrateCode"",  tblnarrationmaster.cnarration1 as ""Narration1"",  tblnarrationmaster.cnarration2 as ""Narration2"",  tblnarrationmaster.cnarration3 as ""Narration3"",  tblnarrationmaster.cnarration4 as ""Narration4""  from tblnarrationmaster@CMLDLINK  inner join TBLFIRMCREATION@CMLDLINK on tblnarrationmaster.cfirmnumber =                                              TBLFIRMCREATION.CUSERFIRMCODE "
    End Function

    Private Sub OnInitialise()
        ' Links the menu entry first, then builds the validator, the child setup and the
        ' navigation list. Any exception goes to CatchOperations instead of stopping the form from
        ' opening.
        Try
            mnuBarAutomate.mnuParentFrm = My.Forms.frmMenu.mnuLDNarrationMaster
            moCcmValidation = New clsValidate
            OnInitialiseChild()
            FillDNFillDisplay()
            generalmodule.SetGridFeatures(grVwFirmDetails)
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub OnInitialiseChild()
        ''Assign for Event Handler
        AssignForEventHandler()
        'Assign for CheckCodeExistHandler
        AssignForCodeExists()
        LayCtrlNarration.StyleController = StyleController
        generalmodule.SetGridFeatures(grVwFirmDetails)
        'To Fill Firm Details
        FillFirmDetails(Nothing, Nothing)
        ' Registers this form's controls under the LDNarrationMaster type through ControlInfo.
        ControlInfo.AssignControlInfo(Of LDNarrationMaster)(Me)
    End Sub

    Private Sub AssignForEventHandler()
        ' Stores the code text box and the select-column check editor in the inherited TxtCode and
        ' RepChkEdit fields.
        TxtCode = ctxtNarrateCode
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub AssignForCodeExists()
        ' Sets the column, table and display label that the inherited moCodeExistStruct holds for
        ' the code-existence check.
        moCodeExistStruct.CodeColumnName = "cNarratCode"
        moCodeExistStruct.TableName = "tblnarrationmaster@CMLDLINK"
        moCodeExistStruct.NameShown = "Narration"
    End Sub


    Private Sub OnLoad_Narration()
        ' The firm grid starts read-only. OnEdit makes it editable.
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub


    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Dim mArrString() As String
        Dim mArrInputData As New ArrayList
        With mArrInputData
            .Add("oresult¥O¥C¥")
            .Add("icFirmnumber¥I¥C¥" & Firms)
            .Add("iCNarratCode¥I¥C¥" & ctxtNarrateCode.Text)
            .Add("iCNARRATION1¥I¥C¥" & ctxtNarrate1.Text)
            .Add("iCNARRATION2¥I¥C¥" & ctxtNarrate2.Text)
            .Add("iCNARRATION3¥I¥C¥" & ctxtNarrate3.Text)
            .Add("iCNARRATION4¥I¥C¥" & ctxtNarrate4.Text)
            .Add("iuact¥I¥C¥" & mCucat)
            .Add("icPurpose¥I¥C¥" & CmbPurposeType.Text)
        End With
        Dim lReturnValue As Object = ModDataCall.LD_ExecProcedure("ZENSATRO.sp_ldNarrationMast", mArrInputData, gcUserId, gcUserPass, gcDataString(0), 1)

        If lReturnValue.Substring(0, 2) = "99" Then
            mArrString = Split(lReturnValue, "~")
            lcReturnMsg = mArrString(1).Trim
        Else
            ' For an error text such as "ORA-20001: Code in use" followed by more lines, only the
            ' first line is kept, and the text after "20001:" (" Code in use") is shown.
            If lReturnValue.Contains("20001") Then
                mArrString = lReturnValue.Split(vbLf)
                lcReturnMsg = mArrString(0).Substring(mArrString(0).IndexOf("20001:") + 6)
                ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Else
                lcReturnMsg = lReturnValue
                ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            End If
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, each showing a tooltip: firm selection,
    ''' then a non-blank code, then CheckCodeExist.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select Firm To Save. ", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If ctxtNarrateCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtNarrateCode, "Narration Code cannot be blank.", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If Not CheckCodeExist(Nothing) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Lnstr indexes the navigation rows in moDataTable, and pFirmNo picks which firm's row fills
    ''' the text boxes. If code ABC exists for firms 01 and 02 and pFirmNo is "02", recordPosition
    ''' becomes 1. Without pFirmNo, row 0 is used.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        Dim QuerySelect As String
        Dim DtView As DataTable
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        QuerySelect = GetDisplayQuery(2)
        If moDataTable.Rows.Count > 0 Then
            QuerySelect = QuerySelect & "  where  cNarratCode = '" & Replace(moDataTable.Rows(Lnstr)("NarrateCode").ToString(), "'", "''") & "'"
        End If
        DtView = GetDataTable(QuerySelect)
        ' Returns before the controls are cleared, so a code with no rows leaves the previous
        ' display in place.
        If DtView.Rows.Count = 0 Then
            Return
        End If
        Try
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            Dim recordPosition As Integer = 0
            If pFirmNo IsNot Nothing Then
                ' Compares the firm number with pFirmNo under Option Compare Text. When no row
                ' matches, recordPosition stays 0.
                Dim ldCommon = (From dtrow In DtView.Rows Where dtrow.item("FirmNumber") = pFirmNo Select dtrow).ToList()
                If ldCommon.Count > 0 Then
                    recordPosition = DtView.Rows.IndexOf(ldCommon(0))
                End If
            End If
            ctxtNarrateCode.Text = CheckForNull(Of String)(DtView.Rows(recordPosition)("NarrateCode"))
            ctxtNarrate1.Text = CheckForNull(Of String)(DtView.Rows(recordPosition)("Narration1"))
            ctxtNarrate2.Text = CheckForNull(Of String)(DtView.Rows(recordPosition)("Narration2"))
            ctxtNarrate3.Text = CheckForNull(Of String)(DtView.Rows(recordPosition)("Narration3"))
            ctxtNarrate4.Text = CheckForNull(Of String)(DtView.Rows(recordPosition)("Narration4"))

            FillAndSetFirmDetails(DtView.Rows(recordPosition)("FirmNumber").ToString.Trim)

            ' Marks the firms holding this code in the firm grid, then focuses the requested
            ' firm's row and the matching row in the all-data grid.
            SetSelect(DtView, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If

            FocusProperRow_GrvAlldata("NarrateCode", ctxtNarrateCode.Text, pFirmNo, Nothing, Nothing)
            ' Moves the navigator to Lnstr so it stays in step with the displayed code.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' Runs on success and on error, so the loaded table is disposed either way.
            DtView.Dispose()
            DtView = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Ignores negative handles (rows that are not data rows), rows whose Select value is "0", and
    ''' clicks during insert or update (mCucat "I" or "U"), so an entry in progress is not replaced.
    ''' Otherwise it shows the current code for the clicked firm.
    ''' </summary>
    Private Sub grVwFirmDetailss_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then
            Exit Sub
        End If
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then
            Exit Sub
        End If
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        Dim gLdIfrmNo As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim gLdcNarrationCode = ctxtNarrateCode.Text
        FindIndex(String.Format("NarrateCode='{0}' ", Replace(gLdcNarrationCode, "'", "''")), gLdIfrmNo, False, True)
    End Sub

    Private Sub FrmLdNarrationmaster_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub

    Private Sub FrmLdNarrationmaster_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            OnLoad_Narration()
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Menu bar commands reach the private handlers through IZensatroOperation.
    ''' </summary>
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

    Private Sub OnAdd()
        ' Enables the controls for a new entry, including the code box and firm picker, and clears
        ' the firm grid and firm selection.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtNarrateCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    Private Sub OnEdit()
        ' Locks the code and firm picker so an edit keeps the same code and firms. Only the
        ' narration lines and firm grid stay editable.
        ctxtNarrateCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtNarrate1.Focus()
    End Sub

    Private Sub OnDelete()
        Dim lcReturnMsg As String = String.Empty
        ' Runs without validation. CallProcedure has already shown any failure message, so this
        ' method just exits on failure. On success the form is reset first, and any returned
        ' message is shown after that.
        If CallProcedure(lcReturnMsg) Then
            CommonAfterOperation(grVwFirmDetails)
        Else
            Exit Sub
        End If
        If Not lcReturnMsg.Equals(String.Empty) Then
            ZensatroShowMessage(lcReturnMsg, Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If
    End Sub

    Private Sub OnSave()
        ' msgBoxResult comes from the menu bar's prompt. Yes validates and saves, No discards the
        ' changes through CommonAfterOperation, and Cancel does nothing, so the form stays in edit
        ' mode.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If Not ValidateOnSave() Then
                Exit Sub
            End If
            Dim lcReturnMsg As String = String.Empty
            If Not CallProcedure(lcReturnMsg) Then
                Exit Sub
            End If
            ' When the procedure returns no text, "Saved Successfully." is shown instead.
            ZensatroShowMessage(IIf(lcReturnMsg.Equals(String.Empty), "Saved Successfully.", lcReturnMsg), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
        End If
    End Sub

    Private Sub OnFind()
        Dim Query As String
        Query = "select cfirmnumber as ""FirmNumber"",       " & _
        " cnarratcode as ""Narration Code"",       " & _
        " cnarration1 as ""Narration1"",       " & _
        " cnarration2 as ""Narration2"",       " & _
        " cnarration3 as ""Narration3"",       " & _
        " cnarration4 as ""Narration4""  " & _
        " from tblnarrationmaster@CMLDLINK "

        Dim lFrmFind As New frmCommonSearch
        With lFrmFind
            .pcSearchFormCap = "Find : LD-Narration Master"
            .pcColWidth = "100,100,120,120,120,120"
            .Height = 348
            .SearchSQL = Query
            .OrderBy = " order by cNarratCode,cfirmnumber "
            ' Each entry is label§column, and entries are separated by ¥.
            .SearchFiledsList = "LD-FirmNumber§cfirmnumber¥" & _
                                "LD-Narration Code§cNarratCode¥" & _
                                "LD-Narration1§cnarration1¥" & _
                                "LD-Narration2§cnarration2¥" & _
                                "LD-Narration3§cnarration3¥" & _
                                "LD-Narration4§cnarration4 "
            .ShowDialog(Me)
        End With
        Dim lsSrchString() As String
        ' The returned string is split on ¥, with the firm at index 0 and the code at index 1. An
        ' empty return splits into a single element, so the Count > 1 test skips navigation.
        lsSrchString = Split(lFrmFind.pcSearchRetString, "¥")
        If lsSrchString.Count > 1 Then
            FindIndex(String.Format("NarrateCode='{0}'", Replace(lsSrchString(1), "'", "''")), lsSrchString(0),
                      True, False)
        End If
    End Sub

    Private Sub OnBrowse()
        Dim Query As String
        Query = "select cfirmnumber as ""FirmNumber"",       " & _
                " cnarratcode as ""Narration Code"",       " & _
                " cnarration1 as ""Narration1"",       " & _
                " cnarration2 as ""Narration2"",       " & _
                " cnarration3 as ""Narration3"",       " & _
                " cnarration4 as ""Narration4""  " & _
                " from tblnarrationmaster@CMLDLINK " & _
                GetOrderBy()
        Dim lFrmBrowse As New FrmCommonBrowse
        With lFrmBrowse
            .pcBrowFormCap = "Browse : " + Me.Text
            .pcColWidth = "100,100,120,120,120,120"
            .pcBrowQuery =
            Query
            .pcBrowseInputString = "cfirmnumber,cNarratCode,cnarration1,cnarration2,cnarration3,cnarration4"
            .mbmultivalue = True
            .ShowDialog(Me)
            ' Nothing means no row was chosen. Otherwise the return is comma-separated in
            ' pcBrowseInputString order, so index 0 is the firm and index 1 the code.
            If .pcBrowRetString Is Nothing Then
                Exit Sub
            End If
        End With

        Dim lsSrchString() As String
        lsSrchString = Split(lFrmBrowse.pcBrowRetString, ",")
        Dim lsCriteria As String

        If lsSrchString.Count > 0 Then
            lsCriteria = "NarrateCode = '" & Replace(lsSrchString(1), "'", "''") & "'"
            FindIndex(lsCriteria, lsSrchString(0), True, False)
        End If
    End Sub


    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Gives the permission names for add, edit and delete that are checked for this form.
        Return New CCMRole("LdNarrationAdd", "LdNarrationEdit", "LdNarrationDel", Me)
    End Function
End Class
