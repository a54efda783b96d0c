' Maintains general account codes for either the CDSL or the NSDL depository on one shared form,
' with each account linked to a group code and to one or more firms. Setup runs from
' ChangeCurrentDp, which builds the helper, wires controls, loads the group lookup and fills the
' record navigator. Browse, search, grid focus and firm-row clicks all locate a record through
' FindIndex, and DisplayRecord loads that account's rows into the editors and the firm grid. Save
' and delete both go through the helper after validation, and many choices are made through
' GetProperValue from a CDSL alternative and an NSDL alternative. Option Compare Text makes the
' string equality tests below, such as the FirmNo match in DisplayRecord, ignore case.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FrmCDSLGeneralAccount
    Implements IZensatroOperation
    Implements ICCMDpOperation
    Implements IOperationRole
    ''' <summary>
    ''' Builds every SQL text this form runs. The second argument of getCDSLGeneralaccount selects
    ''' the query: 1 lists or loads accounts, 2 feeds the group lookup, and 3 gives the navigator
    ''' condition.
    ''' </summary>
    Private moDp As TORVEDOR.clsCDSLMasterdetails = New TORVEDOR.clsCDSLMasterdetails     'Object for Class
    ''' <summary>
    ''' Created anew on each ChangeCurrentDp, so it always belongs to the current depository setup.
    ''' Save and delete go through it.
    ''' </summary>
    Private moFrmHlp As FrmCDSLGeneralAccount_Helper = Nothing
    Public mcBranchCode As String = compbranchcode

#Region "Constructor"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ChangeCurrentDp()

    End Sub
    ''' <summary>
    ''' AssignCurrentDp has to run before ChangeCurrentDp, so that the depository-dependent
    ''' captions, tables and lengths follow the passed depository rather than the default one.
    ''' </summary>
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AssignCurrentDp(pCurrentDp)
        ChangeCurrentDp()
    End Sub
#End Region


#Region "Procedures"

    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then Return

        Dim lcQuery As String = GetDisplayQuery(2)
        Dim lodt As DataTable
        Dim lcCodeValue As Object
        If moDataTable.Rows.Count > 0 Then
            ' Lnstr indexes the navigator table, whose AccountNo value is then used to reload
            ' every row of that account through query mode 1.
            lcCodeValue = moDataTable.Rows(Lnstr)(CcmFieldNames.AccountNo)
            lcQuery = moDp.getCDSLGeneralaccount(CompanyCode, 1, lcCodeValue, DpmDPID)
        End If
        ' Clears the editors and the firm checklist first, so that values from the previous record
        ' don't remain if the new one is only partly filled.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        ClearCheckedListBox(chkCboEditFirmNo)
        lodt = GetDatatable(lcQuery, DpmDPID)
        If lodt.Rows.Count = 0 Then Return
        Try

            Dim lnIndex As Integer = 0
            If Not pFirmNo Is Nothing Then
                ' One account can return several rows, one per firm. The row whose FirmNo matches
                ' pFirmNo is the one shown, and the match ignores case because of Option Compare
                ' Text.
                Dim lolsttmp As List(Of Object) = (From x In lodt.Rows Where x("FirmNo") = pFirmNo Select x).ToList
                ' lnIndex stays 0 when pFirmNo is Nothing or has no match, so the first returned
                ' row is shown.
                If lolsttmp.Count > 0 Then lnIndex = lodt.Rows.IndexOf(lolsttmp(0))
            End If

            ctxtAccountCode.Text = CCMString(Of String)(lodt.Rows(lnIndex)(CcmFieldNames.AccountNo))
            ctxtAccountName.Text = CCMString(Of String)(lodt.Rows(lnIndex)(CcmFieldNames.AccountName))
            leGroupCode.EditValue = CCMString(Of String)(lodt.Rows(lnIndex)("ClientNo"))

            FillAndSetDpDetails(lodt.Rows(lnIndex)("FirmNo"))


            ' Marks the returned firms in the firm grid. Focus is then moved to the requested firm
            ' and to the matching row of the all-data grid.
            SetSelect(lodt, grVwFirmDetails)
            grVwFirmDetails.RefreshData()
            If Not pFirmNo Is Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)
            FocusProperRow_GrvAlldata(CcmFieldNames.AccountNo, ctxtAccountCode.Text, pFirmNo, Nothing, Nothing)


            ' Keeps the navigator position in step with the row that was just displayed.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch exp As Exception
            ExceptionMoveToNextControl(exp, Me)
        Finally
            lodt.Dispose()
            lodt = Nothing
        End Try
    End Sub


#End Region

#Region "User Procedures"
    Private Sub ChangeCurrentDp() Implements ICCMDpOperation.ChangeCurrentDp

        ' Picks the main-menu entry to use as parent, passing the CDSL item and the NSDL item as
        ' the alternatives.
        mnuBarAutomate.mnuParentFrm = GetProperValue(Nothing, FrmMain.mnuCDSLGeneralAccount, FrmMain.mnuNSDLGeneralAccount)
        moFrmHlp = New FrmCDSLGeneralAccount_Helper(Me)

        ControlProperty()

        FillDNFillDisplay()
        SetGridViewProperty(grVwFirmDetails)
    End Sub

    Private Sub ControlProperty()
        AssignControlProperty()
        AssignCodeExistStruct()
        ' The order matters. The base-class control references are set first, then the
        ' duplicate-code check settings, then the group lookup, then the configurable controls,
        ' and the code length is applied last.
        LayCtrlGenAcct.StyleController = StyleController
        GetFromOtherTable()

        SetConfigurableControls(Of CDSLGeneralAccount)(Me)

        AssignMaxLength()

    End Sub

    Private Sub AssignMaxLength()
        ' The code length is 16 characters on the CDSL side and 8 on the NSDL side.
        ' IsDistanceValid enforces the same 8-character limit again when saving.
        ctxtAccountCode.Properties.MaxLength = GetProperValue(0, 16, 8)
    End Sub

    Private Sub AssignControlProperty()
        ' Points the base-class code, name and checkbox references at this form's own controls, so
        ' that shared routines work on them.
        TxtCode = ctxtAccountCode
        TxtName = ctxtAccountName
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub AssignCodeExistStruct()
        ' Tells CheckCodeExist which column and table to look in for a duplicate code. The table
        ' depends on the depository, and NameShown is the label used for the field.
        moCodeExistStruct.CodeColumnName = CcmFieldNames.GeneralAccountNo
        moCodeExistStruct.TableName = GetProperValue("", CcmFieldNames.CDSLGeneralAccountTableName, CcmFieldNames.NSDLGeneralAccountTableName)
        moCodeExistStruct.NameShown = CcmFieldNames.GeneralAccountName
    End Sub

    Private Sub SetFirmGridReadOnly()
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    Private Sub GetFromOtherTable()
        ' Query mode 2 with an empty code returns the group list. The old selection is cleared
        ' before the new data source is bound.
        Dim lcstring As String = moDp.getCDSLGeneralaccount(CompanyCode, 2, "", DpmDPID)
        leGroupCode.EditValue = Nothing
        leGroupCode.Properties.DataSource = GetDatatable(lcstring, DpmDPID).AsDataView()
    End Sub
#End Region

#Region "Common Validation"
    ''' <summary>
    ''' The helper performs the save or delete and returns its user message through pcMsg. False
    ''' stops the caller.
    ''' </summary>
    Private Function CallProcedure_Helper(ByRef pcMsg As String) As Boolean
        Return moFrmHlp.CallProcedure_Helper(pcMsg)
    End Function


    ''' <summary>
    ''' The parameter is Object and bound at run time, so every control passed in must expose
    ''' Text.
    ''' </summary>
    Private Function ValidateActiveControl(ByVal pActivecontrol As Object, ByVal pcMsgstring As String) As Boolean
        ' Trimming means a value made only of spaces also counts as blank. The warning tooltip is
        ' shown at the left of the control.
        If CStr(pActivecontrol.Text).Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pActivecontrol, pcMsgstring, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function

    Private Function CommonValidating() As Boolean
        ' Checks run in screen order and stop at the first failure, so only one tooltip shows at a
        ' time. The firms come first, and the duplicate-code check runs only once a code has been
        ' entered.
        If Not ValidateActiveControl(chkCboEditFirmNo, CcmMessages.SelectDetails) Then Return False
        If Not ValidateActiveControl(ctxtAccountCode, CcmMessages.AccountCodeBlank) Then Return False
        If Not CheckCodeExist(Nothing) Then Return False
        If Not ValidateActiveControl(ctxtAccountName, CcmMessages.AccountNameBlank) Then Return False
        If Not ValidateActiveControl(leGroupCode, CcmMessages.GeneralAccountBlank) Then Return False
        If Not IsDistanceValid() Then Return False
        Return True
    End Function

    Private Function IsDistanceValid() As Boolean
        ' Only NSDL codes get a length check. For example, with NSDL the trimmed code "ABCDEFGHI"
        ' has 9 characters, which is more than 8, so validation fails with a tooltip.
        If Not CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then Return True
        If Not Trim(ctxtAccountCode.Text).Length > 8 Then Return True
        moCcmTooltip.ShowToolTip(ctxtAccountCode, CcmMessages.InvalidNSDLGeneralCode, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
        Return False
    End Function

#End Region

#Region "DNFill / Refresh Behaviour"

    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        ' Query mode 1 with an empty account code gives the account list used for browsing and
        ' display.
        Dim lcstring As String = moDp.getCDSLGeneralaccount(CompanyCode, 1, "", DpmDPID)
        Return lcstring
    End Function

    Public Overrides Function GetOrderBy() As String
        Return Nothing
    End Function


    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim ldr As DataRow = grVWAllData.GetFocusedDataRow
        ' Apostrophes are doubled so that the filter stays well formed: the code AB'C becomes the
        ' condition AccountNo='AB''C'. The focused row's firm number is passed along so the same
        ' firm is selected.
        FindIndex(String.Format(CcmFieldNames.AccountNo & "='{0}'", ldr(CcmFieldNames.AccountNo).ToString.Replace("'", "''")), _
                    ldr("FirmNo").ToString, True, True)

    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim lccond As String = moDp.getCDSLGeneralaccount(CompanyCode, 3, "", DpmDPID)
        ' The navigator is keyed on AccountNo, uses the query-mode-3 condition and is linked to
        ' the firm checklist.
        FillDNFillDisplay(lccond, New String() {CcmFieldNames.AccountNo}, chkCboEditFirmNo, DpmDPID)
    End Sub
#End Region


#Region "Events"

    Private Sub FrmCDSLGeneralAccount_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Finalize()
    End Sub

    Private Sub FrmCDSLGeneralAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        Try
            ' The firm grid starts read-only. Only EditMode makes it editable.
            SetFirmGridReadOnly()
        Finally

        End Try
    End Sub

    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative row handles are not data rows, so clicks on them are ignored.
        If e.RowHandle < 0 Then Return

        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals(CcmConstants.UncheckedValue) Then
            Return
        End If

        ' While adding or editing, clicking a firm row must not reload the record over the user's
        ' changes.
        If mCucat = CcmConstants.ModeAdd Or mCucat = CcmConstants.ModeEdit Then Return

        Dim lcFirmvalue As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNo")
        Dim lcAccountCode As String = ctxtAccountCode.Text

        ' Reloads the current account, this time positioned on the firm that was clicked.
        FindIndex(String.Format(CcmFieldNames.AccountNo & "='{0}'", lcAccountCode.Replace("'", "''")), CStr(lcFirmvalue), False, True)

    End Sub

#End Region


#Region "Interface Implementation"

    Private Sub SaveMode() Implements IZensatroOperation.frmSave
        Dim lcMsg As String
        ' msgBoxResult holds the answer from the menu bar's confirmation. Yes validates and saves,
        ' No drops the changes through CommonAfterOperation, and Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            If Not CommonValidating() Then Return

            lcMsg = String.Empty
            If Not CallProcedure_Helper(lcMsg) Then Return
            DisplayMessage(lcMsg, Nothing, this:=Me)

            CommonAfterOperation(grVwFirmDetails)


        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then


        End If
    End Sub

    Private Sub ModeAdd() Implements IZensatroOperation.frmAdd
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtAccountCode.Enabled = True
        leGroupCode.EditValue = Nothing
        leGroupCode.Enabled = True
        ' The old firm links are detached and the checklist is cleared, so that a new account
        ' starts with no firms. Focus goes to the firm list, the first field that validation
        ' checks.
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    Private Sub browseMode() Implements IZensatroOperation.frmBrowse
        Dim lcQuery As String = GetDisplayQuery()
        Dim llfrmcomBrowse As New FrmCommonBrowse

        With llfrmcomBrowse
            .pcBrowFormCap = CcmControlCaptions.BrowseCaption & Me.Text
            .pcColWidth = CcmConstants.BrowseFormWidth
            .pcBrowQuery = lcQuery
            ' The input string for the browse dialog is the depository's firm-number column
            ' followed by the command separator.
            .pcBrowseInputString = GetProperValue("", CcmFieldNames.FirmNo, CcmFieldNames.NSDLFirmNo) & CcmConstants.CommandSeperator
            .mbmultivalue = True
            ' The handler is attached only while the dialog is open and is removed again after the
            ' dialog returns.
            AddHandler .grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)

            If .pcBrowRetString Is Nothing Then
                .Dispose()
                Return
            End If

        End With

        Dim lcArrstring As String() = Split(llfrmcomBrowse.pcBrowRetString, vbCrLf)
        If lcArrstring.Count > 0 Then
            ' The firm and the code are read from the browse grid's focused row, not from the
            ' returned string.
            Dim lcvalue As Object = llfrmcomBrowse.grvwBrowse.GetRowCellValue(llfrmcomBrowse.grvwBrowse.FocusedRowHandle, "FirmNo")
            Dim lcCode As Object = llfrmcomBrowse.grvwBrowse.GetRowCellValue(llfrmcomBrowse.grvwBrowse.FocusedRowHandle, CcmFieldNames.AccountNo)
            Dim lcFindString As Object = CcmFieldNames.AccountNo & "='" & Convert.ToString(lcCode).Replace("'", "''") & "'"
            FindIndex(lcFindString, lcvalue, True, False)
        End If

        RemoveHandler llfrmcomBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        llfrmcomBrowse.Dispose()
        llfrmcomBrowse = Nothing

    End Sub


    Private Sub SearchMode() Implements IZensatroOperation.frmFind
        Dim lcQuery As String = GetDisplayQuery(3)
        ' For the NSDL depository the query is decrypted with the NSDL key, and only the part
        ' before the lock separator is used as search SQL.
        If DpmDPID = CcmConstants.NsdlDpId Then
            lcQuery = CommonCryptoEngine.DecryptSql(lcQuery, CcmConstants.NsdlKey)
            Dim lcarrSql As String() = Split(lcQuery, CcmConstants.LockSeperator)
            lcQuery = lcarrSql(0)
        End If

        Dim lcFindfrm As New frmCommonSearch
        lcFindfrm.pcSearchFormCap = CcmControlCaptions.SearchCaption & Me.Text    'Search Form.
        With lcFindfrm
            .pcColWidth = CcmConstants.BrowseFormWidth
            .Height = 348 : .Width = 850
            .SearchSQL = lcQuery
            .SearchFiledsList = " * "
            AddHandler .grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)

        End With
        ' Fields 2 and 4 of the returned string hold the account code and the firm number. If
        ' nothing was returned, Split gives a single empty element, so no record is looked up.
        Dim lcArrstring As String() = Split(lcFindfrm.pcSearchRetString, CcmConstants.ReportComdLockSeperator)
        If lcArrstring.Count > 1 Then
            Dim lcCondition As String = CcmFieldNames.AccountNo & "='" & lcArrstring(2).Replace("'", "''") & "'"
            FindIndex(lcCondition, lcArrstring(4), True, False)
        End If
        RemoveHandler lcFindfrm.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        lcFindfrm.Dispose()
        lcFindfrm = Nothing
    End Sub

    Private Sub deleteMode() Implements IZensatroOperation.frmDelete
        Dim lcMsg As String = String.Empty
        ' CommonAfterOperation runs only when the delete succeeds, but any message from the helper
        ' is shown either way, with the form text as title.
        If CallProcedure_Helper(lcMsg) Then CommonAfterOperation(grVwFirmDetails)
        If Not lcMsg.Equals(String.Empty) Then
            Dim lcResult As DialogResult = DisplayMessage(lcMsg, Text, this:=Me)
        End If
    End Sub


    Private Sub EditMode() Implements IZensatroOperation.frmEdit
        ' The code, group and firms are locked during an edit, so only the name and the firm grid
        ' can change.
        ctxtAccountCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        leGroupCode.Enabled = False
        chkCboEditFirmNo.Enabled = False
        ctxtAccountName.Focus()
    End Sub

    Private Sub ExcelMode() Implements IZensatroOperation.frmExcel

    End Sub

    Private Sub RefreshMode() Implements IZensatroOperation.frmRefresh

    End Sub

    Private Sub ExitMode() Implements IZensatroOperation.frmExit

    End Sub

    Private Sub AssignRequiredDp() Implements ICCMDpOperation.AssignRequiredDp
        ' Each assignment supplies one depository with the caption the form is shown under for
        ' that depository.
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me, "&General Account")
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me, CcmControlCaptions.NSDLGeneralAccountCaption)
    End Sub

#End Region

#Region "IOperationRole Implementation"

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Dim lcOperationRole As CCMRole = Nothing
        ' The role and its allowed operations follow the current depository. Any other depository
        ' gets Nothing.
        If CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
            lcOperationRole = New CCMRole("CDSL Account Code", CcmConstants.AddEditDeleteFind, CcmControlCaptions.GeneralAccount, Me)
        ElseIf CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then
            lcOperationRole = New CCMRole("NSDL Account Code", CcmConstants.NsdlAddEditDeleteFind, CcmControlCaptions.NsdlGeneralAccount, Me)
        End If
        Return lcOperationRole
    End Function
#End Region

End Class
