' Maintains narration master records, where each record has a narration code, four narration lines
' and a purpose type, stored for one or more firms. The constructor sets up the form and loads its
' lookup list and firm grid. Menu-bar operations arrive through the interface methods and go to
' the matching Proc routine. DisplayRecord fills the controls from the row at a given position.
' Save sends the field values as one SAVE request to CRFn_Execute_SQL_Queries and reads the reply.
' Option Compare Text makes the = string tests case-insensitive, including the "OK" reply check,
' the mCucat checks and the late-bound FIRMNO match.
Option Compare Text
Imports CCMService.Common
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Public Class FrmLdNarrationmaster
    Implements IZensatroOperation
    Implements IOperationRole
#Region "Eventhandler"
    ''' <summary>
    ''' Builds every narration query this form runs; each call passes mConn and mCnStr with it.
    ''' </summary>
    Dim moclsLdMstDetails As New clsLdmasterdetails
#End Region

    Public Sub New()
        InitializeComponent()
        LoadFormData()
    End Sub

    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)

        ' Finds the narration and firm of the row the user moved to in the list grid. Apostrophes
        ' in the code are doubled before it goes into the filter, so a code of A'1 becomes
        ' NARRATIONNO='A''1'.
        Dim objRow As DataRow = CType(grVWAllData, DevExpress.XtraGrid.Views.Grid.GridView).GetFocusedDataRow
        Dim strCode As String = objRow("NARRATIONNO").ToString()
        Dim lcFirmCode As String = objRow("FIRMNO").ToString()
        FindIndex(String.Format("NARRATIONNO='{0}'", Replace(strCode, "'", "''")), lcFirmCode, True, True)
    End Sub
    Public Overrides Sub FillDNFillDisplay()
        Dim lcQueryString As String
        ' Query variant 1 feeds the navigation list, and NARRATIONNO is its only display column.
        ' Variant 2, used everywhere else, is the full detail query.
        lcQueryString = moclsLdMstDetails.getLdNarrationmaster(mConn, 1, "", "", mCnStr)
        Dim strDispColList As String() = {"NARRATIONNO"}
        FillDNFillDisplay(lcQueryString, strDispColList, chkCboEditFirmNo, mCnStr)
    End Sub
    Public Overrides Function GetOrderBy() As String
        Return Nothing
    End Function
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcQueryString As String
        lcQueryString = moclsLdMstDetails.getLdNarrationmaster(mConn, 2, "", "", mCnStr)
        Return (lcQueryString)

    End Function


#Region "Display"

    Private Sub LoadFormData()

        Try
            ' The steps run in order: the menu link and validator are set up first, then InitForm
            ' configures the form and sets moCodeExistStruct, and only then is the list filled.
            mnuBarAutomate.mnuParentFrm = WindowsApplication1.frmMenu.mnuLDNarrationMaster
            moCcmValidation = New clsValidate
            InitForm()
            FillDNFillDisplay()
            FillFirmDetails(grVwFirmDetails)

        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub

    Private Sub InitForm()
        InfStr()
        ClearProc()
        LayCtrlNarration.StyleController = StyleController
        FillFirmDetails(grVwFirmDetails)
        ' Passes an empty checked combo reference to the FillFirmDetails overload.
        Dim lobjCheckedComboBoxtemp As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
        FillFirmDetails(lobjCheckedComboBoxtemp, Nothing)
        InitBaseForm(Of LDNarrationMaster)(Me)
    End Sub

    Private Sub InfStr()

        ' Tells the base form which text box holds the record code and which repository check
        ' editor marks selected firms.
        TxtCode = ctxtNarrateCode
        RepChkEdit = RepChkSelect

    End Sub

    Private Sub ClearProc()
        ' These three values describe the duplicate-code lookup that CheckCodeExist runs during
        ' ValidateData.
        moCodeExistStruct.CodeColumnName = "NARRATIONNO"
        moCodeExistStruct.TableName = "ldnarrationmaster"
        moCodeExistStruct.NameShown = "Narration code"
    End Sub
    Private Sub disableEditing()
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

#End Region

#Region "save"
    Private Function Save(ByRef pStrErrorMessage As String) As Boolean
        ' Each request entry is a KEY=value string, and the first entry, SAVE, names the
        ' operation. Values are added as typed, with no quoting.
        Dim lstrArrExecSql As New ArrayList()
        Dim lobjExecSql As Object
        Dim laryData() As String

        With lstrArrExecSql
            .Add("SAVE")
            .Add("FIRMNO=" & Firms)
            .Add("NARRATIONNO=" & ctxtNarrateCode.Text)
            .Add("NARRATION1=" & ctxtNarrate1.Text)
            .Add("NARRATION2=" & ctxtNarrate2.Text)
            .Add("NARRATION3=" & ctxtNarrate3.Text)
            .Add("NARRATION4=" & ctxtNarrate4.Text)
            .Add("PURPOSEHEADING=" & mCucat)
            .Add("PURPOSETYPE=" & CmbPurposeType.Text)
        End With

        lobjExecSql = CRFn_Execute_SQL_Queries("", lstrArrExecSql, gstrCCMGlobalSchemaName, conConnectionStringFetchedFromServiceReference, gblnEncryptSqlExec(0), 1L)

        ' A reply that starts with "OK" is read as "OK~message", and the text after the first "~"
        ' becomes the message returned to the caller.
        If lobjExecSql.Substring(0, 2) = "OK" Then
            laryData = Split(CStr(lobjExecSql), "~", -1, CompareMethod.Text)
            pStrErrorMessage = laryData(1).Trim()
        Else
            If lobjExecSql.Contains("Error") Then
                ' An error reply is cut at the first "|". If that piece holds "completed!]", only
                ' the text after that marker is shown, so "[...completed!]Duplicate code|..."
                ' shows "Duplicate code".
                laryData = lobjExecSql.Split("|")
                Dim lnMarkerPos As Integer = laryData(0).IndexOf("completed!]")
                pStrErrorMessage = If(lnMarkerPos < 0, laryData(0), laryData(0).Substring(lnMarkerPos + "completed!]".Length))
                ShowMessage(pStrErrorMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
            ' Any other reply that is not OK is shown exactly as received, and the save counts as
            ' failed.
            pStrErrorMessage = CStr(lobjExecSql)
            Dim ldiagResu As DialogResult
            ldiagResu = ShowMessage(pStrErrorMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If

        Return True

    End Function
    Private Function ValidateData() As Boolean
        ' The checks run in order and stop at the first failure: firm selected, code entered, then
        ' the code-exist check. Each failure shows a tooltip on the control at fault rather than a
        ' message box.
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select Firm", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If ctxtNarrateCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtNarrateCode, "Enter Narration No", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If CheckCodeExist(Nothing) = False Then
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Search"

    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        ' Lnstr is a row position in moDataTable. When the table is empty, the form is left
        ' unchanged.
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim lcQueryString As String = GetDisplayQuery(2)
        Dim lobjtempDatatable As DataTable
        If moDataTable.Rows.Count > 0 Then
            Dim obj As Object = moDataTable.Rows(Lnstr)("NARRATIONNO")
            ' The query is narrowed to the code at that position. When the narrowed query returns
            ' no rows, the method returns before any control is cleared.
            lcQueryString = moclsLdMstDetails.getLdNarrationmaster(mConn, 2, CStr(obj), "", mCnStr)
        End If

        lobjtempDatatable = GetDatatable(lcQueryString, mCnStr)
        If lobjtempDatatable.Rows.Count = 0 Then
            Return
        End If
        Try
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            Dim Rowindex As Integer = 0
            ' When a firm is given, the first row for that firm is shown. When none matches, or no
            ' firm is given, row 0 is used.
            If pFirmNo IsNot Nothing Then
                Dim ltempDatatable = (From SingRow In lobjtempDatatable.Rows
                                      Where SingRow.Item("FIRMNO") = pFirmNo
                                      Select SingRow).ToList()
                If ltempDatatable.Count > 0 Then
                    Rowindex = lobjtempDatatable.Rows.IndexOf(ltempDatatable(0))
                End If
            End If

            ctxtNarrateCode.Text = ClsLdCommFunc.ReplaceSpecialChar(Of String)(lobjtempDatatable.Rows(Rowindex).Item("NARRATIONNO"))
            ctxtNarrate1.Text = ClsLdCommFunc.ReplaceSpecialChar(Of String)(lobjtempDatatable.Rows(Rowindex).Item("NARRATION1"))
            ctxtNarrate2.Text = ClsLdCommFunc.ReplaceSpecialChar(Of String)(lobjtempDatatable.Rows(Rowindex).Item("NARRATION2"))
            ctxtNarrate3.Text = ClsLdCommFunc.ReplaceSpecialChar(Of String)(lobjtempDatatable.Rows(Rowindex).Item("NARRATION3"))
            ctxtNarrate4.Text = ClsLdCommFunc.ReplaceSpecialChar(Of String)(lobjtempDatatable.Rows(Rowindex).Item("NARRATION4"))
            CmbPurposeType.Text = ClsLdCommFunc.ReplaceSpecialChar(Of String)(lobjtempDatatable.Rows(Rowindex).Item("PurposeType"))

            FillAndSetFirmDetails(lobjtempDatatable.Rows(Rowindex).Item("FIRMNO").ToString.Trim)
            ' Marks the firms returned for this code in the firm grid. Then both grids are focused
            ' on the shown record, and the navigator is moved to Lnstr.
            SetSelect(lobjtempDatatable, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If

            FocusProperRow_GrvAlldata("NARRATIONNO", ctxtNarrateCode.Text, pFirmNo, Nothing, Nothing)
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            HandleException(ex, Me)
        Finally
            ' The temporary table is disposed even when filling the controls throws.
            lobjtempDatatable.Dispose()
            lobjtempDatatable = Nothing
        End Try
    End Sub

    Private Sub grVwFirmDetails_RowClick(sender As Object, e As RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles are non-data rows such as group or filter rows.
        If e.RowHandle < 0 Then Exit Sub

        ' Rows whose choose cell holds the text "False" are ignored, and so are all rows when
        ' mCucat is CMImport or CMExport. Any other click reloads the current code for the clicked
        ' firm.
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "choose").Equals("False") Then Return
        If mCucat = "CMImport" Or mCucat = "CMExport" Then Return


        Dim lnFirmNo As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FIRMNO")
        Dim lcCode As String = ctxtNarrateCode.Text
        FindIndex(String.Format("NARRATIONNO='{0}'", Replace(lcCode, "'", "''")), CStr(lnFirmNo), False, True)
    End Sub

#End Region

#Region "Form Mothods"

    Private Sub FrmLdNarrationmaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
        GC.Collect()
        GC.SuppressFinalize(Me)
        Me.Dispose(True)
        MyBase.Close()
        mConn.gcConn.Close()
    End Sub

    Private Sub FrmLdNarrationmaster_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' The firm grid starts read-only; only EditProc makes it editable.
            disableEditing()
        Finally
        End Try
    End Sub

#End Region

    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        AddProc()
    End Sub
    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        BrowseProc()
    End Sub
    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        DeleteProc()
    End Sub
    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        EditProc()
    End Sub

    Public Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Public Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

    Public Sub frmFind() Implements IZensatroOperation.frmFind
        FindProc()
    End Sub

    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Public Sub frmSave() Implements IZensatroOperation.frmSave
        SaveProc()
    End Sub

    Private Sub AddProc()

        ' Prepares a blank entry: the code box and firm selector are unlocked, the firm grid is
        ' emptied, and focus goes to the firm selector.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        Me.ctxtNarrateCode.Enabled = True
        Me.grconFirmDetails.DataSource = Nothing

        Me.chkCboEditFirmNo.Enabled = True
        Me.ClearCheckedListBox(chkCboEditFirmNo)
        Dim lblnFocused As Boolean = Me.chkCboEditFirmNo.Focus()

    End Sub

    Private Sub EditProc()
        ' The code and firm selector are locked, so an edit can change only the narration text,
        ' purpose type and firm grid choices.
        Me.ctxtNarrateCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        Me.chkCboEditFirmNo.Enabled = False

        Me.ctxtNarrate1.Focus()
    End Sub

    Private Sub DeleteProc()
        Dim strErrormessage As String = String.Empty
        ' A failed Save has already shown its message.
        If Save(strErrormessage) = False Then Exit Sub
        CommonAfterOperation(grVwFirmDetails)
        If Not strErrormessage.Equals(String.Empty) Then
            ShowMessage(strErrormessage, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If

    End Sub

    Private Sub SaveProc()

        Dim strErrormessage As String
        ' The menu bar's confirmation result chooses the path. Yes validates and saves. No skips
        ' saving but still runs the after-operation step. Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If ValidateData() = False Then Exit Sub
            strErrormessage = String.Empty
            If Save(strErrormessage) = False Then Exit Sub

            ' When the server returns no message text, a default saved notice is shown instead.
            ShowMessage(IIf(strErrormessage.Equals(String.Empty), "[Narration no.] saved ", strErrormessage), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
            Exit Sub
        End If

    End Sub

    Private Sub FindProc()
        Dim lcQueryString As String
        lcQueryString = moclsLdMstDetails.getLdNarrationmaster(mConn, 2, "", "", mCnStr)
        Dim lobjSearch As frmCommonSearch
        Dim strRetArr() As String
        Dim strArr() As String

        ' When mCnStr is "True", the query text arrives encrypted. It is decrypted here, and only
        ' the part before the first "~" is kept as the search SQL.
        If mCnStr = "True" Then
            lcQueryString = CCMService.Common.CommonCryptoEngine.DecryptSql(lcQueryString, "<SQL_DECRYPT_KEY>")

            strArr = Split(lcQueryString, "~", -1, CompareMethod.Text)
            lcQueryString = strArr(0)
        End If
        lobjSearch = New frmCommonSearch
        lobjSearch.pcSearchFormCap = "Search Narration"
        With lobjSearch
            .pcColWidth = "100~300"
            .Height = 348
            .SearchSQL = lcQueryString
            .OrderBy = "narrationno"
            .SearchFiledsList = "narrationno~purposeheading"
            .ShowDialog(Me)
        End With
        ' The search dialog returns "firm|code". Element 0 is the firm and element 1 is the
        ' narration code, so fewer than two parts means nothing was picked.
        strRetArr = Split(lobjSearch.pcSearchRetString, "|", -1, CompareMethod.Text)
        If strRetArr.Count > 1 Then FindIndex(String.Format("NARRATIONNO='{0}'", Replace(strRetArr(1), "'", "''")), strRetArr(0), True, False)
    End Sub

    Private Sub BrowseProc()
        Dim lcQueryString As String
        lcQueryString = moclsLdMstDetails.getLdNarrationmaster(mConn, 2, "", "", mCnStr)
        Dim lobjBrowse As New FrmCommonBrowse
        Dim strRetArr() As String
        With lobjBrowse
            .pcBrowFormCap = "Browse - " & Text
            .pcColWidth = "100~300"
            .pcBrowQuery = lcQueryString
            ' Each column is given as label~column~, and the entries are separated by ^*. This
            ' gives five browse columns, from the narration number through narration 4.
            .pcBrowseInputString = "Narration no~narrationno~^*Narration 1~narration1~^*Narration 2~narration2~^*Narration 3~narration3~^*Narration 4~narration4~"
            .mbmultivalue = True
            Dim ldiagResult As DialogResult = .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then Exit Sub
        End With
        ' The browse reply is "~"-separated, with the firm in element 0 and the narration code in
        ' element 1. A Nothing reply has already exited above.
        strRetArr = Split(lobjBrowse.pcBrowRetString, "~", -1, CompareMethod.Text)
        If strRetArr.Count > 0 Then
            Dim lcCondition As String = "NARRATIONNO='" & Replace(strRetArr(1), "'", "''") & "'"
            FindIndex(lcCondition, strRetArr(0), True, False)
        End If
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole

        ' Reports this form's operation role through three fixed text values, with the form itself
        ' as the last argument.
        Return New CCMRole("CCMCodeTransaction", "Narration Master", "Narration Master Creation", Me)
    End Function

    Private Sub pnlNarrateInfo_Paint(sender As Object, e As PaintEventArgs) Handles pnlNarrateInfo.Paint

    End Sub

End Class
