' Maintains family records for the current depository (CDSL or NSDL): code, name, address,
' city/state/country, pincode, branch and the firms the family belongs to. Both constructors end
' in OnInitialise, which builds the helper and location controls and then fills the navigation
' source. DisplayRecord loads the family at a navigation position into the controls and the firm
' grid. Toolbar actions arrive through the IZensatroOperation members, and save and delete both
' run the helper's procedure. Option Compare Text makes every = and <> on strings in this file
' ignore case, such as the mCucat tests and the FirmNumber match.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication

Public Class FrmCDSLFamilymaster
    Inherits WindowsApplication1.FrmCDSLBase
    Implements IZensatroOperation, IChangeDepository, IOperationRole
    ''' <summary>
    ''' Created in OnInitialise with this form. It supplies the display query, the save/delete
    ''' procedure, the code-exists hookup and the navigation fill.
    ''' </summary>
    Private moHelper As FrmCDSLFamilymaster_Helper = Nothing
    ''' <summary>
    ''' Wraps the city, state and country editors inside LayCtrlZonal. It only exists after
    ''' OnInitialise, so DisplayRecord and SetLocationLength depend on that having run.
    ''' </summary>
    Friend moLocTrio As LocationTrio = Nothing

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        OnInitialise()

    End Sub

    ''' <summary>
    ''' The depository is assigned before OnInitialise because SetControlInfo and GetOperationRole
    ''' branch on CurrentDp.
    ''' </summary>
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        AssignCurrentDp(pCurrentDp)
        OnInitialise()

    End Sub

    ''' <summary>
    ''' Lnstr is a row index into moDataTable, and pFirmNo picks among the display rows returned for
    ''' that family. When pFirmNo is Nothing or not found, the first row (index 0) is shown.
    ''' Controls are cleared before the query, so an empty result leaves the form blank rather than
    ''' showing the previous family.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim lcQuery As String = GetDisplayQuery(2)
        If moDataTable.Rows.Count > 0 Then
            ' Single quotes in the code are doubled for the SQL literal, so O'K becomes 'O''K'.
            lcQuery &= " where cfamilycode = '" & moDataTable.Rows(Lnstr)("FamilyCode").ToString().Replace("'", "''") & "'"
        End If
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        ClearCheckedListBox(chkCboEditFirmNo)
        Dim ldDtDisplay As DataTable = GetDataTable(lcQuery)
        If ldDtDisplay.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            Dim lnIndex As Integer = 0
            If pFirmNo IsNot Nothing Then
                ' The = here follows Option Compare Text, so the firm number is matched without
                ' regard to case.
                Dim ldDtIndex = (From dtrow In ldDtDisplay.Rows Where dtrow("FirmNumber") = pFirmNo Select dtrow).ToList
                If ldDtIndex.Count > 0 Then
                    lnIndex = ldDtDisplay.Rows.IndexOf(ldDtIndex(0))
                End If
            End If

            ctxtFamilyCode.Text = CheckForNull(Of String)(ldDtDisplay.Rows(lnIndex)("FamilyCode"))
            ctxtFamilyName.Text = CheckForNull(Of String)(ldDtDisplay.Rows(lnIndex)("FamilyName"))
            ctxtAdd1.Text = CheckForNull(Of String)(ldDtDisplay.Rows(lnIndex)("Address1"))
            ctxtAdd2.Text = CheckForNull(Of String)(ldDtDisplay.Rows(lnIndex)("Address2"))
            ctxtAdd3.Text = CheckForNull(Of String)(ldDtDisplay.Rows(lnIndex)("Address3"))
            moLocTrio.TxtEditCity.Text = CheckForNull(Of String)(ldDtDisplay.Rows(lnIndex)("City"))
            ntxtPinCode.Text = CheckForNull(Of Integer)(ldDtDisplay.Rows(lnIndex)("Pincode"))

            moLocTrio.TxtEditState.Text = CheckForNull(Of String)(ldDtDisplay.Rows(lnIndex)("State"))
            moLocTrio.TxtEditCountry.Text = CheckForNull(Of String)(ldDtDisplay.Rows(lnIndex)("Country"))
            ' Firm selection is set before FillBranchCode because that method reads the selected
            ' firms. The branch value is assigned afterwards because FillBranchCode resets
            ' EditValue to Nothing.
            FillAndSetDpDetails(ldDtDisplay.Rows(lnIndex)("FirmNumber"))
            FillBranchCode()
            leBranch.EditValue = CheckForNull(Of String)(ldDtDisplay.Rows(lnIndex)("BranchCode"))
            SetSelect(ldDtDisplay, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If

            ' Keeps the all-data grid focused on this family and firm, then moves the navigator to
            ' the same position.
            FocusProperRow_GrvAlldata("FamilyCode", ctxtFamilyCode.Text, pFirmNo)
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' Runs on success or error, after every read from the table is finished.
            ldDtDisplay.Dispose()
            ldDtDisplay = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Order matters: the helper must exist before OnInitialiseChild calls AssignForCodeExists, and
    ''' moLocTrio before SetLocationLength. ChangeCurrentDp reruns this whole method, replacing both
    ''' objects.
    ''' </summary>
    Private Sub OnInitialise()
        moHelper = New FrmCDSLFamilymaster_Helper(Me)
        mnuBarAutomate.mnuParentFrm = GetProperValue(Nothing, frmMenu.mnuCDSLFamily, frmMenu.mnunsdlfamily)
        moLocTrio = New LocationTrio(LayCtrlZonal, layitemCity, layitemState, layitemCountry, CCMDPBase.Depository.CDSL)
        SetLocationLength()
        OnInitialiseChild()
        FillDNFillDisplay()
        SetGridFeatures(grVwFirmDetails)
    End Sub

    Private Sub OnInitialiseChild()

        AssignForEventHandler()
        moHelper.AssignForCodeExists()
        LayCtrlZonal.StyleController = StyleController
        SetControlInfo()
    End Sub

    ''' <summary>
    ''' Picks the help metadata for the depository. Any other CurrentDp value assigns no control
    ''' info.
    ''' </summary>
    Private Sub SetControlInfo()
        If CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
            ControlInfo.AssignControlInfo(Of CDSLFamily, CDSLFamily_Help)(Me)
        ElseIf CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then
            ControlInfo.AssignControlInfo(Of CDSLFamily, NSDLFamily_Help)(Me)
        End If
    End Sub

    Private Sub SetLocationLength()
        ' City, state and country are each capped at 25 characters.
        moLocTrio.TxtEditCity.Properties.MaxLength = 25
        moLocTrio.TxtEditState.Properties.MaxLength = 25
        moLocTrio.TxtEditCountry.Properties.MaxLength = 25
    End Sub

    Private Sub AssignForEventHandler()
        ' Points base-class fields at this form's name box and grid checkbox editor.
        TxtName = ctxtFamilyName
        RepChkEdit = RepChkSelect
    End Sub

    ''' <summary>
    ''' Lists branches common to all selected firms by grouping by branch and keeping groups whose
    ''' row count equals the number of firms. For example, firms "101,102" split into 2 parts, so
    ''' HAVING count(*) = 2. With no firm selected there is no filter and every branch is listed.
    ''' The current branch value is cleared before rebinding.
    ''' </summary>
    Private Sub FillBranchCode(Optional pcFirm As String = Nothing)
        Dim lcQuery As String = " select  cbranchcode as ""BranchCode"" ,cbranchname as ""BranchName""  " & _
                                "  from tblbrmast@" & GetDBLinkName() & "  "
        Dim lcFirmNumber As String = String.Empty
        If pcFirm IsNot Nothing Then
            lcFirmNumber = pcFirm
        Else

            lcFirmNumber = GetFirmNumber_Family()

        End If

        If Not lcFirmNumber.Equals(String.Empty) Then
            lcQuery &= " where nfirmnumber in  (" & lcFirmNumber & ") "
        End If
        lcQuery &= " group by cbranchcode, cbranchname "
        If Not lcFirmNumber.Equals(String.Empty) Then
            lcQuery &= " having count(*) = " & lcFirmNumber.Split(",").Count.ToString
        End If
        leBranch.EditValue = Nothing
        leBranch.Properties.DataSource = GetDataTable(lcQuery)
    End Sub

    ''' <summary>
    ''' lcReturnMsg is filled by the helper and is later shown to the user by OnSave and OnDelete.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean

        'Function to Inset or Update data in table
        Return moHelper.CallProcedure_Helper(lcReturnMsg)
    End Function

    ''' <summary>
    ''' pControl is late-bound, so any control with a Text property works. Blank or whitespace-only
    ''' text shows the message as a tooltip at the control's left and fails.
    ''' </summary>
    Private Function ValidateOnSave_Common(ByVal pControl As Object, ByVal pcMsg As String) As Boolean
        If pControl.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pControl, pcMsg, System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True

        End If
    End Function

    ''' <summary>
    ''' Checks stop at the first failure, so only one tooltip shows. The code-exists check comes
    ''' only after the code is known to be non-blank.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean

        If Not ValidateOnSave_Common(chkCboEditFirmNo, "Select Dp Id To Save. ") Then
            Return False
        End If
        If Not ValidateOnSave_Common(leBranch, "Branch Name cannot be blank. ") Then
            Return False
        End If
        If Not ValidateOnSave_Common(ctxtFamilyCode, "Family Code cannot be blank. ") Then
            Return False
        End If

        If Not CheckCodeExist(Nothing) Then
            Return False
        End If
        If Not ValidateOnSave_Common(ctxtFamilyName, "Family Name cannot be blank. ") Then
            Return False
        End If
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then
            Return False
        End If
        If Not PinCodeValidation(ntxtPinCode) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Used by the branch lookup's popup, key and wheel handlers so a branch cannot be picked
    ''' before firms are chosen.
    ''' </summary>
    Private Function CheckDpId_Blank() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select DpId(s) First for Branch selection. ", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True


    End Function

    ''' <summary>
    ''' GetFirmNumber returns a list ending in a comma, which is cut off here; for example
    ''' "101,102," becomes "101,102". An empty result returns empty, which means no firm filter in
    ''' FillBranchCode.
    ''' </summary>
    Private Function GetFirmNumber_Family() As String
        Dim lcFirmNumber As String = GetFirmNumber(",", mCucat)
        If lcFirmNumber.Equals(String.Empty) Then
            Return String.Empty
        End If
        lcFirmNumber = lcFirmNumber.Substring(0, lcFirmNumber.LastIndexOf(","))
        Return lcFirmNumber
    End Function

    ''' <summary>
    ''' Sequence 2 is the display query used by DisplayRecord and Browse. Find passes 3.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return moHelper.GetDisplayQuery_Helper(lnQuerySeq)
    End Function

    Public Overrides Function GetOrderBy() As String
        Return " order by cfamilycode "
    End Function

    ''' <summary>
    ''' Reads the family code and firm number from the newly focused all-data row and navigates to
    ''' that exact family/firm record.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim ldrTest1 As DataRow = grVWAllData.GetFocusedDataRow()

        Dim lcFamilyCode As String = ldrTest1("FamilyCode").ToString()
        Dim lcFirmNo As String = ldrTest1("FirmNumber").ToString()
        FindIndex(String.Format("FamilyCode ='{0}'", lcFamilyCode), lcFirmNo, True, True)
    End Sub
    Public Overrides Sub FillDNFillDisplay()
        moHelper.FillDNFillDisplay_Helper()
    End Sub

#Region "Grid Control Events"


    Private Sub FrmCDSLZonalmaster_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub


    Private Sub grVwFirmDetails_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick

        ' Negative handles are not data rows, so there is nothing to read.
        If e.RowHandle < 0 Then Exit Sub

        ' Rows whose Select cell is "0" are ignored.
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then Exit Sub

        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        Dim lcFirmNo As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim lcFamilyCode As String = ctxtFamilyCode.Text
        FindIndex(String.Format("FamilyCode ='{0}'", lcFamilyCode), lcFirmNo, False, True)




    End Sub
#End Region

#Region "Control Events"

    ''' <summary>
    ''' The branch list is rebuilt each time the firm picker closes, so it matches the new
    ''' selection.
    ''' </summary>
    Private Sub chkCboEditDPID_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        FillBranchCode()
    End Sub
    Private Sub leBranch_Popup(sender As Object, e As EventArgs) Handles leBranch.Popup
        CheckDpId_Blank()
    End Sub

    Private Sub leBranch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles leBranch.KeyDown
        ' Up and Down always pass through. Any other key is swallowed when no firm is selected.
        If e.KeyCode <> Keys.Up AndAlso e.KeyCode <> Keys.Down Then

            If Not CheckDpId_Blank() Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' While the popup is open the wheel scrolls it freely. Otherwise the wheel is blocked until a
    ''' firm is selected.
    ''' </summary>
    Private Sub leBranch_Properties_MouseWheel(sender As Object, e As MouseEventArgs) Handles leBranch.Properties.MouseWheel
        If leBranch.IsPopupOpen Then
            Exit Sub
        End If

        If Not CheckDpId_Blank() Then
            DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
        End If

    End Sub

    Private Sub ctxtFamilyCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtFamilyCode.KeyPress
        ' Space, quote and the listed symbols are rejected for the family code.
        Dim lcSpecialChars As String = "!@#$%^&*()_+=,<>/?'"";:[]{}|\`~ "
        moCcmValidation.ValidateSpecialChars(e, lcSpecialChars, True, False)
    End Sub
#End Region

#Region "Button Functions "

    Private Sub OnSave()
        ' msgBoxResult is set by the menu bar before this runs. Yes validates and saves, No ends
        ' the operation without saving, and Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            If Not ValidateOnSave() Then
                Exit Sub
            End If
            Dim lcReturnMsg As String = String.Empty
            If Not CallProcedure(lcReturnMsg) Then
                Exit Sub
            End If
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then

        End If
    End Sub


    ''' <summary>
    ''' Clears the firm grid and firm selection and enables the firm picker so a new family starts
    ''' with no firms.
    ''' </summary>
    Private Sub OnAdd()

        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    ''' <summary>
    ''' Uses the same procedure as save. The returned message is shown whenever it is non-empty,
    ''' even when the call fails.
    ''' </summary>
    Private Sub OnDelete()
        Dim lcReturnMsg As String = String.Empty
        If CallProcedure(lcReturnMsg) Then
            CommonAfterOperation(grVwFirmDetails)

        End If
        If Not lcReturnMsg.Equals(String.Empty) Then
            ZensatroShowMessage(lcReturnMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If
    End Sub

    ''' <summary>
    ''' The family code and firm selection are locked while editing. Only the other fields and the
    ''' firm grid can change.
    ''' </summary>
    Private Sub OnEdit()
        ctxtFamilyCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtFamilyName.Focus()
    End Sub


    Private Sub OnBrowse()


        ' The browse grid lists the display query ordered by family code.
        Dim lcQueryStr As String = Me.GetDisplayQuery() & GetOrderBy()

        Dim browseForm As New FrmCommonBrowse
        With browseForm

            .pcBrowFormCap = "Browse : " & Me.Text
            .pcColWidth = "80,80,80,80,80,80,80,80,80,80,80,80"
            .Width = 1000
            .pcBrowQuery = lcQueryStr

            ' The first input column depends on the depository, followed by family code and name.
            .pcBrowseInputString = GetProperValue("", "ndpid", "cdpid") & ",cfamilycode,cfamilyname,"
            .mbmultivalue = True
            ' The handler is attached only while the dialog is open and is removed after
            ' navigation.
            AddHandler browseForm.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then
                .Dispose()
                Exit Sub
            Else

            End If

        End With
        Dim acSplitRetString() As String = Split(browseForm.pcBrowRetString, ",")
        If acSplitRetString.Count > 0 Then
            ' The dialog's focused row supplies the firm and family, so the form lands on that
            ' exact record rather than the family's first firm.
            Dim lcFirmNumber As Object = browseForm.grvwBrowse.GetRowCellValue(browseForm.grvwBrowse.FocusedRowHandle, "FirmNumber")
            Dim lcFamilyCode As Object = browseForm.grvwBrowse.GetRowCellValue(browseForm.grvwBrowse.FocusedRowHandle, "FamilyCode")
            Dim lcColToFind As Object = " FamilyCode = '" & lcFamilyCode & "'"
            FindIndex(lcColToFind, lcFirmNumber, True, False)
        End If

        RemoveHandler browseForm.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        browseForm.Dispose()
        browseForm = Nothing
    End Sub

    Private Sub OnFind()


        ' Sequence 3 gives the search query, ordered the same way as browse.
        Dim lcQuery As String = Me.GetDisplayQuery(3)

        Dim SearchForm As New frmCommonSearch
        With SearchForm
            .pcSearchFormCap = "Find :" & Me.Text
            .pcColWidth = "80,80,80,80,80"
            .Height = 348
            .Width = 850
            .SearchSQL = lcQuery
            .OrderBy = GetOrderBy()
            ' Each entry is a caption and a table column joined by §, and entries are separated by
            ' ¥.
            .SearchFiledsList = "LD-DPID§tblcompany." & GetProperValue("", "ndpid", "cdpid") & "¥" & _
                            "LD-Branch Code§tblbrmast.cbranchcode¥" & _
                            "LD-Branch Name§tblbrmast.cbranchname¥" & _
                            "LD-Family Code§TBLFAMILY.cfamilycode¥" & _
                            "LD-Family Name§TBLFAMILY.cfamilyname "
            AddHandler SearchForm.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)
            Dim acSplitRetString() As String = Split(SearchForm.pcSearchRetString, "¥")
            ' A result with more than one ¥-separated part means a row was chosen. The focused row
            ' then supplies the firm and family to navigate to.
            If acSplitRetString.Count > 1 Then
                Dim lcFirmNumber As Object = SearchForm.grvwSearch.GetRowCellValue(SearchForm.grvwSearch.FocusedRowHandle, "FirmNumber")
                Dim lcFamilyCode As Object = SearchForm.grvwSearch.GetRowCellValue(SearchForm.grvwSearch.FocusedRowHandle, "FamilyCode")
                Dim lcColToFind As Object = " FamilyCode = '" & lcFamilyCode & "'"
                FindIndex(lcColToFind, lcFirmNumber, True, False)
            End If
        End With
        RemoveHandler SearchForm.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        SearchForm.Dispose()
        SearchForm = Nothing
    End Sub

#End Region


#Region "interface Implementation"

    Private Sub ilZensatroOperation_frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

    Private Sub IZensatroOperation_frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub


    Private Sub IZensatroOperation_frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Private Sub IZensatroOperation_frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub

    Private Sub IZensatroOperation_frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub

    Private Sub IZensatroOperation_frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub

    Private Sub IZensatroOperation_frmExcel() Implements IZensatroOperation.frmExcel

    End Sub
    Private Sub IZensatroOperation_frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub


    Private Sub IZensatroOperation_frmExit() Implements IZensatroOperation.frmExit

    End Sub

#End Region

#Region "Interface IChangeDepository Member"
    ''' <summary>
    ''' Builds a DpDetail for each depository, CDSL and then NSDL, each with its own caption.
    ''' </summary>
    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me, "CDSL Family Master")
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me, "NSDL Family Master")

    End Sub
    ''' <summary>
    ''' Rerunning the full initialisation rebinds help info, the parent menu and navigation data for
    ''' the new depository.
    ''' </summary>
    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        OnInitialise()
    End Sub
#End Region

#Region "interface Implementation"

    ''' <summary>
    ''' Returns the add/edit/delete role names for the current depository. For any other value the
    ''' role stays Nothing.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Dim lcCcmRole As CCMRole
        If CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
            lcCcmRole = New CCMRole("Cdslfamilyadd", "Cdslfamilyedit", "Cdslfamilydel", Me)
        ElseIf CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then
            lcCcmRole = New CCMRole("Nsdlfamilyadd", "Nsdlfamilyedit", "Nsdlfamilydel", Me)
        Else
        End If
        Return lcCcmRole
    End Function

#End Region

End Class
