' Maintains CDSL zonal records (code, name, three address lines, city, pin code, state) and the
' firm numbers (CAN_NO) linked to each zone, shown in a details grid. Both constructors build the
' designer controls and then run CompleteInitSetUp, which creates the helper and location control
' and loads the navigation list. Browse, find, grid row clicks and focus changes all call
' FindIndex with a ZONAL_CODE filter and a CAN_NO, and DisplayRecord fills the controls for the
' chosen zone. Save and delete go through the helper's CallProcedure_Helper, show the text it
' returns, and then call CommonAfterOperation. Option Compare Text makes every string comparison
' here case-insensitive, including the CAN_NO match and the DepositoyFlg and mCucat checks.
Option Compare Text

Public Class FrmCDSLZonalmaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IDpForm, IOperationRole
#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Builds the zonal master SQL through gstCDSLZonalMaster: mode 2 with a zonal code gives a
    ''' record's rows, mode 2 or 1 with an empty code gives the browse or find query, and mode 3
    ''' gives the navigation list.
    ''' </summary>
    Private db As New TORVEDOR.clsCDSLMasterdetails
    ''' <summary>
    ''' Stays Nothing until CompleteInitSetUp creates it for this form; validation, save and delete
    ''' all depend on it.
    ''' </summary>
    Dim ObjHelper As FrmCDSLZonalmaster_Helper = Nothing
    Sub New()
        MyBase.New()
        InitializeComponent()
        CompleteInitSetUp()
    End Sub
    ''' <summary>
    ''' The depository is assigned before CompleteInitSetUp runs, so setup and the queries it builds
    ''' see that depository.
    ''' </summary>
    Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        MyBase.New()
        InitializeComponent()

        ' Assign the given depository data to the current depository for this form
        AssignCurrentDp(pCurrentDp)
        CompleteInitSetUp()
    End Sub
    ''' <summary>
    ''' Lnstr is a row index into moDataTable, and pFirmNo picks which firm row fills the fields; if
    ''' the table is empty, nothing is cleared or shown.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        Dim lcQuery As String
        Dim lcLnstr As Object

        If moDataTable.Rows.Count = 0 Then Exit Sub
        lcQuery = GetDisplayQuery()
        If moDataTable.Rows.Count > 0 Then
            ' The zonal code of the navigation row selects which zone's rows the query returns.
            lcLnstr = moDataTable.Rows(Lnstr)("ZONAL_CODE")
            lcQuery = db.gstCDSLZonalMaster(LD_BROW, 2, lcLnstr, DepositoyFlg)
        End If
        ' Controls and the firm selector are cleared first, so an empty result leaves the form
        ' blank rather than showing the previous zone.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        ClearCheckedListBox(Me.chkCboEditFirmNo)
        Dim ldt As DataTable = LD_DBResult(lcQuery, DepositoyFlg)
        If ldt.Rows.Count = 0 Then
            Return
        End If
        Try
            Dim lnRows As Integer = 0
            ' Without pFirmNo, or when no row matches it, row 0 supplies the fields. For example,
            ' with CAN_NO values A, B, C and pFirmNo "b", the case-insensitive match gives lnRows
            ' = 1.
            If Not pFirmNo Is Nothing Then
                Dim data = From zonal In ldt.Rows Where zonal("CAN_NO") = pFirmNo
                Dim data1 = (From zonal In data Select zonal).ToList
                If data1.Count > 0 Then
                    lnRows = ldt.Rows.IndexOf(data1(0))
                End If
            End If
            ctxtZonalCode.Text = ParseString(Of String)(ldt.Rows(lnRows)("ZONAL_CODE"))
            ctxtZonalName.Text = ParseString(Of String)(ldt.Rows(lnRows)("ZONAL_NAME"))
            ctxtAdd1.Text = ParseString(Of String)(ldt.Rows(lnRows)("ADDRESS1"))
            ctxtAdd2.Text = ParseString(Of String)(ldt.Rows(lnRows)("ADDRESS2"))
            ctxtAdd3.Text = ParseString(Of String)(ldt.Rows(lnRows)("ADDRESS3"))
            ctxtCity.Text = ParseString(Of String)(ldt.Rows(lnRows)("City"))
            ' The pin code is parsed as an Integer, unlike the text fields around it.
            Me.ntxtPinCode.Text = ParseString(Of Integer)(ldt.Rows(lnRows)("PIN_CODE"))
            Me.moLocTrio.TxtEditState.Text = ParseString(Of String)(ldt.Rows(lnRows)("State"))
            FillAndSetDpDetails(ldt.Rows(lnRows)("CAN_NO"))

            ' All returned rows go to the firm grid, and the requested firm is then focused in it.
            SetSelect(ldt, grVwFirmDetails)
            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            FocusProperRow_GrvAlldata("ZONAL_CODE", ctxtZonalCode.Text, pFirmNo, Nothing, Nothing)
            ' Keeps the navigation position in step with the displayed row.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            ExceptionHandler(ex, Me)
        Finally
            ' The result table is disposed in Finally, so it is released even when filling fails.
            ldt.Dispose()
            ldt = Nothing
        End Try

    End Sub

#End Region

#Region " --------- Private Variables & constants for class--------- "
    ''' <summary>
    ''' Wraps the state entry used by DisplayRecord and PopulationCombo; it is rebuilt each time
    ''' CompleteInitSetUp runs.
    ''' </summary>
    Public moLocTrio As LocationTrio = Nothing
#End Region

#Region " --------- Private Methods & functions for class--------- "

    ''' <summary>
    ''' Initiates the detail form for zonal maintenance in CDSL depository.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CompleteInitSetUp()
        ' The helper must exist before InitialiseDetails calls AssignForCodeExists, and moLocTrio
        ' must exist before PopulationCombo sets its length limit. ChangeCurrentDp runs this whole
        ' sequence again.
        ObjHelper = New FrmCDSLZonalmaster_Helper(Me)

        mnuBarAutomate.mnuParentFrm = My.Forms.FrmMain.mnuCdslZonal

        moLocTrio = New LocationTrio(LayCtrlZonal, Nothing, Me.layitemState, Nothing, CCMDPBase.Depository.CDSL, Nothing)
        PopulationCombo()
        InitialiseDetails()
        FillDNFillDisplay()
        AddMandatoryCheckLabel(Me.grVwFirmDetails)
    End Sub

    Private Sub PopulationCombo()
        ' Limits state entry to 25 characters.
        moLocTrio.TxtEditState.Properties.MaxLength = 25
    End Sub

    Private Sub InitialiseDetails()
        SetDetailsControlMap()
        ObjHelper.AssignForCodeExists()
        LayCtrlZonal.StyleController = StyleController
        SetUserControlSize(Of CDSLZonal)(Me)
    End Sub

    ''' <summary>
    ''' Points the base form's code, name and check-edit fields at this form's controls; it runs
    ''' ahead of the helper's code-exists wiring.
    ''' </summary>
    Private Sub SetDetailsControlMap()
        TxtCode = ctxtZonalCode
        TxtName = ctxtZonalName
        RepChkEdit = RepChkSelect
    End Sub

    ''' <summary>
    ''' The XML or message text comes back through the ByRef argument, and the result is the
    ''' helper's success flag.
    ''' </summary>
    Private Function CallProcedure(ByRef pcXmlString As String) As Boolean
        CallProcedure = ObjHelper.CallProcedure_Helper(pcXmlString)
    End Function


#End Region

    ''' <summary>
    ''' The control is late-bound, so any control with a Text property works. Whitespace-only input
    ''' such as "   " fails, and a tooltip is shown next to the control.
    ''' </summary>
    Private Function CheckEntriesValidation(ByVal lcCntrlName As Object, ByVal lcErrorMessage As String) As Boolean
        If lcCntrlName.TEXT.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(lcCntrlName, lcErrorMessage, Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Checks if the entries are entered in the detail form, warning message is sent if no entry or wrong entry
    ''' is found
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Private Function CheckEntryValidations() As Boolean

        If Not CheckEntriesValidation(chkCboEditFirmNo, "FIRM NO SHOULD BE ENTERED") Then
            Return False
        End If
        If Not CheckEntriesValidation(ctxtZonalCode, "ZONAL CODE SHOULD BE ENTERED") Then
            Return False
        End If
        If CheckCodeExist(Nothing) = False Then
            Exit Function
        End If
        If Not CheckEntriesValidation(ctxtZonalName, "ZONAL NAME SHOULD BE ENTERED") Then
            Return False
        End If
        If CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) = False Then
            Exit Function
        End If
        If PinCodeValidation(ntxtPinCode) = False Then
            Exit Function
        End If
        Return True
    End Function


    ''' <summary>
    ''' Sequence 3 selects mode 1 for the find screen; any other value selects mode 2. Both pass an
    ''' empty zonal code.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq = 3 Then
            Return db.gstCDSLZonalMaster(LD_BROW, 1, "", DepositoyFlg)
        Else
            Return db.gstCDSLZonalMaster(LD_BROW, 2, "", DepositoyFlg)
        End If
    End Function

    ''' <summary>
    ''' Has no body, so it returns Nothing, and frmFind passes that as the search order.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String

    End Function

    ''' <summary>
    ''' Takes the zonal code and CAN_NO from the focused row of the all-data grid and positions the
    ''' form on that record.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim row As DataRow = grVWAllData.GetFocusedDataRow
        Dim FirstRecord As String = row("ZONAL_CODE").ToString
        Dim CAN_No As String = row("CAN_NO").ToString
        FindIndex(String.Format("ZONAL_CODE='{0}'", FirstRecord), CAN_No, True, True)
    End Sub

    ''' <summary>
    ''' The navigation list is keyed by ZONAL_CODE and is loaded together with the firm selector.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim GetSql As String = db.gstCDSLZonalMaster(LD_BROW, 3, "", DepositoyFlg)
        Dim arlFieldList As String() = {"ZONAL_CODE"}

        FillDNFillDisplay(GetSql, arlFieldList, chkCboEditFirmNo, DepositoyFlg)

    End Sub

    Private Sub FrmCDSLZonalmaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub

    ''' <summary>
    ''' Rejects keys that fail the character check by marking them handled, so they never reach the
    ''' city text.
    ''' </summary>
    Private Sub ctxtCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtCity.KeyPress
        If moCcmValidation.ValidateCharacter(e, False, True) = False Then
            e.Handled = True
            moCcmTooltip.ShowToolTip(sender, MSG_ONLY_CHARACTER, Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
        End If
    End Sub

    ''' <summary>
    ''' Negative handles are grid group or special rows, and rows whose edit status is "0" are also
    ''' skipped. When the record is neither deletable nor locked against change, the current zone is
    ''' redisplayed focused on the clicked firm.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If (e.RowHandle < 0) Then
            Return
        End If

        If grVwFirmDetails.GetRowCellValue(e.RowHandle, COL_EDITSTATUS).Equals("0") Then
            Return
        End If

        If mCucat = MSG_DELETABLE Or mCucat = MSG_CAN_NOT_MODIFY Then
            Exit Sub
        Else
            Dim CAN_No As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "CAN_NO")
            Dim FirstRecord As String = ctxtZonalCode.Text
            FindIndex(String.Format("ZONAL_CODE='{0}'", FirstRecord), CStr(CAN_No), False, True)
        End If


    End Sub

#Region " --------- Event handlers for frmEvent interface - MENU --------- "

    ''' <summary>
    ''' This event is generated when save button is clicked. Here the details entered on the details form
    ''' are validated and sent to the backend.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmSave() Implements IZensatroOperation.frmSave
        Dim msgBoxResult As DialogResult

        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If CheckEntryValidations() = False Then
                Exit Sub
            End If

            Dim sXmlString As String = String.Empty
            If CallProcedure(sXmlString) = False Then
                Exit Sub
            End If

            ' The helper's returned text is shown before the form refreshes.
            msgBoxResult = LD_MsgBox(sXmlString, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' This event is generated when Add button is clicked.
    ''' Enables the controls on the detail form for entering a new zonal record.
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        ' Unbinds the firm grid and clears the firm selector, so a new zone starts with no linked
        ' firms.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtZonalCode.Enabled = True
        Me.grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(Me.chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()

    End Sub

    ''' <summary>
    ''' This event is generated when the Browse button is clicked.
    ''' It displays the records in a browse form, where the user sees a list of the available records
    ''' and can select a record for viewing.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        ' Opens the common browse dialog on the display query and hooks this form's data-source
        ' handler to the browse grid while the dialog is open.
        Dim pcBrowQuery As String
        Dim lcCodAndCnt As Object
        Dim larrCodeCnt() As String

        pcBrowQuery = GetDisplayQuery()

        Dim frmBrow As New FrmCommonBrowse
        With frmBrow
            .pcBrowFormCap = MSG_SELECT & CON_LD_TILDA & Me.Text
            .pcColWidth = "00*02*17*16"

            .Width = 1000
            .pcBrowQuery = pcBrowQuery
            .pcBrowseInputString = "FFMS0100"
            .mbmultivalue = True
            AddHandler frmBrow.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged

            Dim ldrOK As DialogResult = .ShowDialog(Me)

            ' No return string means nothing was chosen, so the handler is detached and the dialog
            ' disposed early.
            If .pcBrowRetString Is Nothing Then
                RemoveHandler frmBrow.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
                .Dispose()
                Return
            End If
        End With
        larrCodeCnt = Split(frmBrow.pcBrowRetString, LD_DELIMITER)


        If larrCodeCnt.Count > 0 Then
            ' Element 1 of the returned string is the zonal code, and the CAN_NO comes from the
            ' browse grid's focused row.
            lcCodAndCnt = frmBrow.grvwBrowse.GetRowCellValue(frmBrow.grvwBrowse.FocusedRowHandle, "CAN_NO")
            Dim lcZONAL_CODE As String = "ZONAL_CODE = '" & larrCodeCnt(1) & CON_SIGLE_QUOTE
            FindIndex(lcZONAL_CODE, CStr(lcCodAndCnt), True, False)
        End If
        RemoveHandler frmBrow.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        frmBrow.Dispose()
        frmBrow = Nothing
    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        Dim pcBrowQuery As String = GetDisplayQuery(3)
        Dim larrCodeCnt(), larrRow() As String

        ' For depository flag "1", the query is decrypted with CACHE_KEY and only the text before
        ' the first comma is kept.
        If DepositoyFlg = "1" Then
            pcBrowQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(pcBrowQuery, CACHE_KEY)
            larrRow = Split(pcBrowQuery, ",")
            pcBrowQuery = larrRow(0)
        End If


        Dim FindForm As New frmCommonSearch
        FindForm.pcSearchFormCap = MSG_SELECT & "~" & Text
        With FindForm
            .pcColWidth = "0*2*17*16"
            .Height = 348
            .Width = 850
            .SearchSQL = pcBrowQuery
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "FIRM NO*LD CODE*ZONAL NAME*ADDRESS"
            AddHandler FindForm.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim ldrOK As DialogResult = .ShowDialog(Me)
        End With

        ' The search result is colon-separated: element 1 is the zonal code and element 6 is the
        ' CAN_NO.
        larrCodeCnt = Split(FindForm.pcSearchRetString, CON_COLON)
        If larrCodeCnt.Count > 1 Then
            Dim lcZONAL_CODE As String = "ZONAL_CODE = '" & larrCodeCnt(1) & CON_SIGLE_QUOTE
            FindIndex(lcZONAL_CODE, larrCodeCnt(6), True, False)
        End If
        RemoveHandler FindForm.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        FindForm.Dispose()
        FindForm = Nothing
    End Sub

    ''' <summary>
    ''' This event is generated when the Delete button is clicked. The current record is sent to the backend
    ''' for deletion and the backend message is shown to the user.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        ' The form refreshes only when the helper succeeds, but any non-empty text it returns is
        ' shown either way.
        Dim delBoxResult As DialogResult
        Dim sXmlString As String = String.Empty

        If CallProcedure(sXmlString) Then
            CommonAfterOperation(grVwFirmDetails)
        End If

        If Not sXmlString.Equals(String.Empty) Then
            delBoxResult = LD_MsgBox(sXmlString, Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If

    End Sub

    ''' <summary>
    ''' This event is generated when Edit button is clicked. Here the record being viewed can be
    ''' modified by making the appropriate changes in the details form.
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        ' The zonal code and firm selector are locked, so an edit cannot change the record's key;
        ' only the firm grid becomes editable.
        ctxtZonalCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtZonalName.Focus()
    End Sub


    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Private Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Private Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

#End Region

    ''' <summary>
    ''' Assigns DpShown three times in turn: LD with the frmLDZonalmaster type, then CDSL and NSDL
    ''' with this form and their captions.
    ''' </summary>
    Public Sub AssignRequiredDp()
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.LD, GetType(frmLDZonalmaster))
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me, "CDSL Zone Master")
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me, "NSDL Zone Master")

    End Sub
    ''' <summary>
    ''' Runs the full setup again, so the helper, location control and navigation list are rebuilt
    ''' for the new depository.
    ''' </summary>
    Public Sub ChangeCurrentDp()
        CompleteInitSetUp()
    End Sub

    ''' <summary>
    ''' Provides the current operational role of the form for the current depository.
    ''' </summary>
    ''' <returns>CCMRole</returns>
    ''' <remarks></remarks>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        If CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
            Return (New CCMRole("A/C Status", "Account", "New,Modify,Close,Open,Renew,Remove", Me))
        ElseIf CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then
            Return (New CCMRole("", "", "", Me))
        End If
    End Function

End Class
