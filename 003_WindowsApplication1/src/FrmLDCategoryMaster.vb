' Maintains category master records, each keyed by category code, subgroup code and scheme code,
' with rows held per firm, on a form built over FrmLdBase. The interface methods at the bottom
' each forward to one record handler. Saving validates the inputs, sends the field values to
' SP_LDCategorymaster and shows its reply, while browse, find, grid focus and firm-row clicks all
' build a filter on the three codes and pass it to FindIndex. DisplayRecord reads the three codes
' of a position from moDataTable, re-queries that record and fills the text boxes and firm grid
' from one of its rows. mCucat is compared with "ADD" and "EDIT" to decide whether the
' subgroup-mapping check and firm-row navigation run.
Option Compare Text

Imports CCMService.Common
Imports TORVEDOR

Partial Public Class FrmLDCategoryMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Builds the query text for every lookup on this form; the second argument picks the query: 1
    ''' for a record or the full display list, 2 for the navigator fill, 3 for the subgroup-mapping
    ''' count.
    ''' </summary>
    Dim moDTMaster As clsLdmasterdetails = New clsLdmasterdetails

    Public Sub New()
        InitializeComponent()
        InitForm()
    End Sub

    ''' <summary>
    ''' Shows the record at position Lnstr of moDataTable, with -1 treated as the first row. When
    ''' pFirmNo is given, that firm's row is chosen among the record's rows; otherwise the first row
    ''' is used. The navigator position is set to Lnstr at the end.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        ' With no rows loaded there is nothing to show, so the method returns before touching any
        ' control.
        If Not moDataTable.Rows.Count > 0 Then
            Exit Sub
        End If

        Dim lcCategorycode As String
        Dim lcSubCategorycode As String
        Dim lcSchemeCode As String
        Dim lcQuery As String = GetDisplayQuery()

        If Lnstr.Equals(-1) Then
            Lnstr = 0
        End If

        If moDataTable.Rows.Count > 0 Then
            lcCategorycode = moDataTable.Rows(Lnstr)("CCATEGORYCODE")
            lcSubCategorycode = moDataTable.Rows(Lnstr)("CSUBCODE")
            lcSchemeCode = moDataTable.Rows(Lnstr)("CSCHEMECODE")
        End If

        ' Query type 1 with the three codes returns the rows of this code combination; if none
        ' come back, the controls keep their current values.
        lcQuery = moDTMaster.getLDCategoryMaster(PubConnection, 1, lcCategorycode, lcSubCategorycode, lcSchemeCode, "", gVT)
        Dim ldt As DataTable = ExeDataTable(lcQuery, gVT)

        If Not ldt.Rows.Count > 0 Then
            Exit Sub
        End If
        Try
            ' Controls and the firm check list are cleared before filling, so values from the
            ' previous record never remain.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)

            Dim liRowNo As Integer = 0
            If Not pFirmNo Is Nothing Then
                ' Picks the first row whose CFIRMNO equals pFirmNo; if no row matches, liRowNo
                ' stays 0 and the first row is shown.
                Dim listCategoryCode = (From dr In ldt.Rows.Cast(Of Object) _
                            Where dr.Item("CFIRMNO") = pFirmNo _
                            Select dr).ToList()

                If listCategoryCode.Count > 0 Then
                    liRowNo = ldt.Rows.IndexOf(listCategoryCode(0))

                End If

            End If

            ctxtCategoryCode.Text = CheckForEncrypt(Of String)(ldt.Rows(liRowNo)("CCATEGORYCODE"))
            ctxtSubCategoryCode.Text = CheckForEncrypt(Of String)(ldt.Rows(liRowNo)("CSUBCODE"))
            ctxtSchemeCode.Text = CheckForEncrypt(Of String)(ldt.Rows(liRowNo)("CSCHEMECODE"))
            ctxtDescp.Text = CheckForEncrypt(Of String)(ldt.Rows(liRowNo)("CDESCRIPTION"))
            ' The trimmed firm number of the chosen row fills the firm list, and SetSelect then
            ' marks the firm grid from the record's result table.
            FillAndSetFirmDetails(ldt.Rows(liRowNo)("CFIRMNO").ToString().Trim())
            SetSelect(ldt, grVwFirmDetails)
            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            ' Focuses the matching row in the all-data grid using the codes just shown and
            ' pFirmNo.
            FocusProperRow_GrvAlldata("CCATEGORYCODE", ctxtCategoryCode.Text, pFirmNo, "CSUBCODE", ctxtSubCategoryCode.Text)
            ' Setting the navigator position last keeps it aligned with the record now on screen.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr

        Catch ex As Exception
            CheckForError(ex, Me)
        Finally
            ' The finally block disposes the result table whether filling succeeded or
            ' CheckForError handled an exception.
            ldt.Dispose()
            ldt = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Runs after InitializeComponent, so the controls used by SetupControls and FillDNFillDisplay
    ''' already exist.
    ''' </summary>
    Private Sub InitForm()
        mnuBarAutomate.mnuParentFrm = CCMApplicationMast.frmMainMenu.LdMasterDetailsMenu.mnuLdCategoryMaster
        SetupControls()
        FillDNFillDisplay()
    End Sub

    Private Sub SetupControls()
        SetCommonControls()
        LayCtrlSubGroup.StyleController = StyleController
        SetGridAttributes(grVwFirmDetails)
        NavControlHandler(Of LDCategoryMaster)(Me)
    End Sub

    ''' <summary>
    ''' The base form's TxtName slot receives the description box, since this form has no separate
    ''' name field.
    ''' </summary>
    Private Sub SetCommonControls()
        Me.TxtCode = ctxtCategoryCode
        Me.TxtName = ctxtDescp
        Me.RepChkEdit = RepChkSelect
    End Sub

    ''' <summary>
    ''' Keeps the firm grid read-only on load; DisableEditableControls turns grid editing back on
    ''' for edit mode.
    ''' </summary>
    Private Sub SetGrvFirmDetailNoEditable()
        mnuBarAutomate.moFormLayCtrl = LayCtrlSubGroup
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

#Region "Validations - Bussiness Logic of not allowing same categorycode to different subgroup-schemecodes"

    ''' <summary>
    ''' Sends the current field values to SP_LDCategorymaster and reports whether it accepted them.
    ''' Each parameter after the leading "0" is a NAME||value pair. MYEAR takes the first four
    ''' characters of CurrentYear, and UCAT carries mCucat, so the same call serves both save and
    ''' delete.
    ''' </summary>
    Private Function GetValueOutofXml(ByRef pFirmNo As String) As Boolean

        Dim alPara As New ArrayList
        alPara.Add("0")
        alPara.Add("FIRMNO||" & Firms)
        alPara.Add("CCATEGORYCODE||" & ctxtCategoryCode.Text)
        alPara.Add("CSUBCODE||" & ctxtSubCategoryCode.Text)
        alPara.Add("CSCHEMECODE||" & ctxtSchemeCode.Text)
        alPara.Add("CDESCRIPTION||" & ctxtDescp.Text.Trim)
        alPara.Add("MYEAR||" & CurrentYear.Trim.Substring(0, 4))
        alPara.Add("UCAT||" & mCucat)

        Dim loRes As Object, larrResult() As String
        loRes = ExecuteSqlStdProcdure("SP_LDCategorymaster", alPara, gstrCONNECTIONSTRING, cnCallSCMType, cnparameter(0), 1)

        larrResult = Split(loRes, gcRowDelim, , CompareMethod.Text)
        ' A reply starting with "0-" counts as success. For example, "0-" followed by gcRowDelim
        ' and a text puts that trimmed text in pFirmNo for the caller to show. Any other reply is
        ' shown here as is, and pFirmNo is left unchanged.
        If loRes.Substring(0, 2) <> ("0-") Then
            ShowMessage(loRes, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            pFirmNo = larrResult(1).Trim
            Return True
        End If

    End Function

    ''' <summary>
    ''' Returns False and shows an exclamation tooltip beside ctrl when its text is empty or only
    ''' spaces; ctrl is late-bound, so any control with a Text property works.
    ''' </summary>
    Private Function mShowTooltip(ByVal ctrl As Object, ByVal msg As String) As Boolean
        If ctrl.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctrl, msg, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks run in screen order and stop at the first failure, so only one tooltip shows at a
    ''' time. The subgroup-mapping check runs last, only after every required field has text.
    ''' </summary>
    Private Function ValidateAdd() As Boolean

        If Not mShowTooltip(chkCboEditFirmNo, "Firm is mandatory.Select atleast one firm") Then Return False

        If Not mShowTooltip(ctxtCategoryCode, "Category Code is mandatory") Then Return False

        If Not mShowTooltip(ctxtSubCategoryCode, "SubGroup Code is mandatory") Then Return False

        If Not mShowTooltip(ctxtSchemeCode, "Scheme Code is mandatory") Then Return False

        If Not mShowTooltip(ctxtDescp, "Description is mandatory") Then Return False

        If Not CheckInOtherSubGroupExist() Then Return False

        Return True

    End Function

    Private Function CheckInOtherSubGroupExist() As Boolean

        ' The sub-group mapping check runs only in ADD mode. Option Compare Text makes this
        ' comparison case-insensitive.
        If mCucat <> "ADD" Then Return True
        ' Query type 3 receives the three codes and the firms from GetFirmNumber. The first column
        ' of the first row is read as a count of existing mappings, and any value above zero
        ' blocks the add.
        Dim lcQuery As String = moDTMaster.getLDCategoryMaster(PubConnection, 3, ctxtCategoryCode.Text, ctxtSubCategoryCode.Text, ctxtSchemeCode.Text, GetFirmNumber("FIRMNO"), gVT)
        Dim ladt As DataTable = ExeDataTable(lcQuery, gVT)
        If Not ladt Is Nothing And ladt.Rows.Count > 0 Then
            If (ladt.Rows(0)(0)) > 0 Then
                moCcmTooltip.ShowToolTip(ctxtCategoryCode, "Category Code Alreadt Mapped with Other SubGroup", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Return False
            End If
        End If
        Return True
    End Function

#End Region

#Region " Form Functions:Events "

    ''' <summary>
    ''' lnQuerySeq is not used: the same full listing (type 1 with empty codes) is returned,
    ''' including for FindRecord's call with 3.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String

        Return moDTMaster.getLDCategoryMaster(PubConnection, 1, "", "", "", "", gVT)

    End Function

    ''' <summary>
    ''' Returns Nothing, so the find dialog receives no order-by text.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String
    End Function

    ''' <summary>
    ''' Navigates to the record behind the focused all-data grid row. Single quotes in the codes are
    ''' doubled so the filter string stays valid; for example, a code O'K becomes O''K.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim ldr As DataRow = grVWAllData.GetFocusedDataRow
        Dim lcCategorycode As String = ldr("CCATEGORYCODE").ToString
        Dim lcSubCategorycode As String = ldr("CSUBCODE").ToString
        Dim lcSchemeCode As String = ldr("CSCHEMECODE").ToString
        Dim lcFirmno As String = ldr("CFIRMNO").ToString
        Dim lcFindStr As String

        lcFindStr = String.Format("CCATEGORYCODE = '{0}' AND CSUBCODE='{1}' AND CSCHEMECODE='{2}'", lcCategorycode.Replace("'", "''"), lcSubCategorycode.Replace("'", "''"), lcSchemeCode.Replace("'", "''"))

        FindIndex(lcFindStr, lcFirmno, True, True)
    End Sub

    ''' <summary>
    ''' Loads the navigator data with query type 2. The four listed columns identify a position, and
    ''' the firm check list is passed along with them.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim lcQuery As String = ""
        lcQuery = moDTMaster.getLDCategoryMaster(PubConnection, 2, "", "", "", "", gVT)
        Dim loColFilldisp() As String = {"CCATEGORYCODE", "CSUBCODE", "CSCHEMECODE", "CFIRMNO"}
        FillDNFillDisplay(lcQuery, loColFilldisp, Me.chkCboEditFirmNo, gVT)
    End Sub
#End Region

#Region " Form Event "

    ''' <summary>
    ''' On close, the form releases its resources and disposes the connection object
    ''' PubConnection.gcConn.
    ''' </summary>
    Private Sub FrmCategoryMaster_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Finalize()
        GC.Collect()
        GC.SuppressFinalize(Me)
        Dispose(True)
        PubConnection.gcConn.Dispose()
        Me.Close()
    End Sub

    Private Sub FrmCategoryMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' TopMost keeps the form above other windows, and the firm grid then starts read-only.
        Me.TopMost = True
        Try
            SetGrvFirmDetailNoEditable()
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Clicking a firm row shows the same record for that firm. Negative row handles, rows whose
    ''' CFlags is "0", and clicks during ADD or EDIT are ignored, so entered values are not replaced
    ''' by navigation.
    ''' </summary>
    Private Sub GrVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then Exit Sub
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "CFlags").Equals("0") Then Exit Sub
        If mCucat = "EDIT" Or mCucat = "ADD" Then Exit Sub

        Dim lcFirmno As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "CFIRMNO")
        Dim lcCategorycode As String = ctxtCategoryCode.Text
        Dim lcSubcategorycode As String = ctxtSubCategoryCode.Text
        Dim lcSchemecode As String = ctxtSchemeCode.Text
        Dim lcFindStr As String
        lcFindStr = String.Format("CCATEGORYCODE = '{0}' AND CSUBCODE='{1}' AND CSCHEMECODE='{2}'", lcCategorycode.Replace("'", "''"), lcSubcategorycode.Replace("'", "''"), lcSchemecode.Replace("'", "''"))
        FindIndex(lcFindStr, lcFirmno, False, True)

    End Sub
#End Region

#Region "Record Handlers"

    ''' <summary>
    ''' Acts on the answer already stored in mnuBarAutomate.msgBoxResult. Yes validates and saves,
    ''' No skips saving and runs CommonAfterOperation, and Cancel leaves the form as is. A failed
    ''' validation or a rejected save returns early, so the entered values stay on screen.
    ''' </summary>
    Private Sub SaveRecord()
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then

            If Not ValidateAdd() Then Exit Sub
            Dim lcFirmNo As String = String.Empty
            If Not Me.GetValueOutofXml(lcFirmNo) Then Exit Sub
            ShowMessage(lcFirmNo, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Clears the firm grid's data source and the check list so a new record starts with no firms;
    ''' focus goes to the firm list because a firm is the first required field.
    ''' </summary>
    Private Sub AddNewRecord()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtCategoryCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub


    ''' <summary>
    ''' The returned message is shown only when the call succeeded, because on failure
    ''' GetValueOutofXml has already shown the reply and lcFirmNo stays empty.
    ''' </summary>
    Private Sub DeleteRecord()
        Dim lcFirmNo As String = String.Empty
        If GetValueOutofXml(lcFirmNo) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lcFirmNo.Equals(String.Empty) Then
            Dim loRes As DialogResult = ShowMessage(lcFirmNo, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

        End If
    End Sub

    ''' <summary>
    ''' In edit mode the three key codes and the firm list are locked, leaving the description and
    ''' the firm grid editable.
    ''' </summary>
    Private Sub DisableEditableControls()
        ctxtCategoryCode.Enabled = False
        ctxtSubCategoryCode.Enabled = False
        ctxtSchemeCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtDescp.Focus()
    End Sub

    Private Sub EditedRecord()
        DisableEditableControls()

    End Sub

    ''' <summary>
    ''' Opens the multi-value browse dialog over the full display query; closing it without a
    ''' selection leaves pcBrowRetString as Nothing, and nothing changes. Otherwise the codes come
    ''' from the dialog grid's focused row, and the firm comes from the first ||-separated part of
    ''' the returned string.
    ''' </summary>
    Private Sub BrowseRecord()
        Dim lcQuery As String = GetDisplayQuery()

        Dim loCommonBrowse As New FrmCommonBrowse()
        With loCommonBrowse
            .pcBrowFormCap = "Browse - " & Me.Text
            .pcColWidth = BROWSE_COLWIDTH
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = ""
            .mbmultivalue = True
            Dim loDRes As DialogResult = .ShowDialog(Me)

            If .pcBrowRetString Is Nothing Then
                Exit Sub
            End If
        End With

        Dim larrBrowseResult() As String
        larrBrowseResult = Split(loCommonBrowse.pcBrowRetString, "||")
        If larrBrowseResult.Count > 0 Then
            Dim lcFirmNo = loCommonBrowse.grvwBrowse.GetRowCellValue(loCommonBrowse.grvwBrowse.FocusedRowHandle, "CFIRMNO")
            Dim lcCategorycode = loCommonBrowse.grvwBrowse.GetRowCellValue(loCommonBrowse.grvwBrowse.FocusedRowHandle, "CCATEGORYCODE")
            Dim lcSubcategorycode = loCommonBrowse.grvwBrowse.GetRowCellValue(loCommonBrowse.grvwBrowse.FocusedRowHandle, "CSUBCODE")
            Dim lcSchemecode = loCommonBrowse.grvwBrowse.GetRowCellValue(loCommonBrowse.grvwBrowse.FocusedRowHandle, "CSCHEMECODE")

            Dim LcFindstr As String
            LcFindstr = String.Format("CCATEGORYCODE = '{0}' AND CSUBCODE='{1}' AND CSCHEMECODE='{2}'", lcCategorycode, lcSubcategorycode, lcSchemecode)
            FindIndex(LcFindstr, larrBrowseResult(0), True, False)
        End If
    End Sub

    Private Sub FindRecord()
        Dim lcQuery As String = GetDisplayQuery(3)

        ' When gVT is "1", the query is decrypted, and only the part before the first |-|
        ' separator is given to the search dialog.
        If gVT = "1" Then
            lcQuery = CommonCryptoEngine.DecryptSql(lcQuery, "<sql-decrypt-key>")
            Dim larrResult() As String = Split(lcQuery, "|-|")
            lcQuery = larrResult(0)
        End If

        Dim loFindObj As New frmCommonSearch
        With loFindObj
            .pcSearchFormCap = "Find - " & Me.Text
            .pcColWidth = BROWSE_COLWIDTH
            .Height = 348
            .SearchSQL = lcQuery
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "CCATEGORYCODE|CSUBCODE|CSCHEMECODE"
            Dim loDRes As DialogResult = .ShowDialog(Me)
        End With
        Dim larrFindResult() As String
        ' The search reply is split on ^ into firm, category code, subgroup code and scheme code.
        ' An empty or Nothing reply yields a single part, so no navigation happens.
        larrFindResult = Split(loFindObj.pcSearchRetString, "^")
        If larrFindResult.Count > 1 Then
            Dim lcCategorycode = larrFindResult(1)
            Dim lcSubcategorycode = larrFindResult(2)
            Dim lcSchemecode = larrFindResult(3)
            Dim lcFindStr = String.Format("CCATEGORYCODE = '{0}' AND CSUBCODE='{1}' AND CSCHEMECODE='{2}'", lcCategorycode, lcSubcategorycode, lcSchemecode)
            FindIndex(lcFindStr, larrFindResult(0), True, False)

        End If
    End Sub

#End Region

#Region "IOperation Implementation"

    ''' <summary>
    ''' Each interface method below forwards to one record handler; Excel, Refresh and Exit have
    ''' empty bodies.
    ''' </summary>
    Private Sub Save() Implements IZensatroOperation.frmSave
        SaveRecord()
    End Sub

    Private Sub Add() Implements IZensatroOperation.frmAdd
        AddNewRecord()
    End Sub

    Private Sub Find() Implements IZensatroOperation.frmFind
        FindRecord()
    End Sub

    Private Sub Browse() Implements IZensatroOperation.frmBrowse
        BrowseRecord()
    End Sub

    Private Sub Delete() Implements IZensatroOperation.frmDelete
        DeleteRecord()
    End Sub

    Private Sub Edit() Implements IZensatroOperation.frmEdit
        EditedRecord()
    End Sub

    Private Sub Excel() Implements IZensatroOperation.frmExcel
    End Sub

    Private Sub Refresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Private Sub [Exit]() Implements IZensatroOperation.frmExit


    End Sub

    ''' <summary>
    ''' Builds a new CCMRole on each call, with the LD_Category key and the Category Master caption.
    ''' </summary>
    Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("LD_Category", "LD_Category", "Category Master", Me) 'To allow user wise functionality
    End Function

#End Region
End Class
