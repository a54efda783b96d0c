' Manages region master records in a Windows Forms screen with DevExpress grids and editors.
' Navigation, display, find and browse all draw on region queries built by moDs, and save and
' delete go through the helper object's procedure. Construction runs InitialiseHelperObject, which
' creates the helper, wires validation and firm details, and fills the navigation list.
' ChangeCurrentDp repeats that whole sequence. A firm must be chosen before a zone, and the zone
' lookup is reloaded whenever the firm selection or the displayed record changes. Option Compare
' Text makes every string comparison here case-insensitive, including the mCucat, gstrNCFL and
' Select Case tag checks.
Option Compare Text

Imports DevExpress
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR

Public Class frmLDRegionmaster
    Inherits FrmLdBase
    Implements IOperationRole, IZensatroOperation, IFirmExistence, IChangeDepository

    ''' <summary>
    ''' Builds every query this form runs: getLDRegionMaster with mode 2 for the navigation list and
    ''' mode 1 for display, find and browse, and getLDZonalMaster for the zone lookup.
    ''' </summary>
    Private moDs As TORVEDOR.clsLdmasterdetails = New clsLdmasterdetails

#Region "Helper object"
    ''' <summary>
    ''' Created in InitialiseHelperObject with this form passed in, and replaced on each depository
    ''' change; it stays Nothing until that method runs.
    ''' </summary>
    Dim LdFirmRegionHelper As frmLDRegionmaster_Helper = Nothing

#End Region


#Region "Notification when the firm exists in different depositories in CDSL"
    ''' <summary>
    ''' Assigned in InitialiseForm_CurrentDp; GetFirmExistence returns Nothing until initialisation
    ''' has reached that step.
    ''' </summary>
    Private moFirmExistenceCdsl As FirmExistence = Nothing

    ''' <summary>
    ''' Returns an instance of FirmExistence class, used to check whether a firm existes in different depository in CDSL
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property GetFirmExistence() As FirmExistence Implements IFirmExistence.GetFirmExistence
        Get
            Return moFirmExistenceCdsl
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Does not call AssignCurrentDp, so initialisation runs with whatever depository the base form
    ''' already holds.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Call InitialiseHelperObject()
    End Sub

    ''' <summary>
    ''' Creates the form for the given depository.
    ''' </summary>
    ''' <param name="pCurrentDp"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        ' The depository is assigned before InitialiseHelperObject, so any step of initialisation
        ' that reads CurrentDp sees the requested one.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        AssignCurrentDp(pCurrentDp)

        Call InitialiseHelperObject()
    End Sub

    ''' <summary>
    ''' Re-locates the record from the focused all-data row, e.g. REGIONCODE R01 with firm 3 gives
    ''' FindIndex("regioncode='R01'", "3", True, True).
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim drCurrent As DataRow
        drCurrent = Me.grVWAllData.GetFocusedDataRow
        Dim lcFirmCode As String = drCurrent("firm").ToString
        Dim lcRegionCode As String = drCurrent("REGIONCODE").ToString

        ' The record is located by the focused row's region code, with its firm as the value.
        FindIndex(String.Format("regioncode='{0}'", lcRegionCode), lcFirmCode, True, True)
    End Sub


    Public Overrides Sub FillDNFillDisplay()
        Dim lcquery As String

        ' Mode 2 with empty filter arguments supplies the list that drives record navigation.
        lcquery = moDs.getLDRegionMaster(gstrPartyCode, 2, "", "", gstrNCFL)

        Dim larrComboFields As String()

        ' The firm column is the only field passed as a combo field, and it is bound to the firm
        ' checked combo.
        larrComboFields = New String() {"firm"}

        FillDNFillDisplay(lcquery, larrComboFields, chkCboEditFirmNo, gstrNCFL)
    End Sub

    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As GridView)
        MyBase.ClearForm(e, grVwFirmDetails)

        ' e must be a CcmKeyEventArgs, or the cast throws; with Ctrl3 set, the zone popup is also
        ' closed after the base clear.
        If CType(e, CcmKeyEventArgs).Ctrl3 Then
            leZoneCode.ClosePopup()
        End If
    End Sub

    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        ' Runs after the base load so the column exists; HideGrvwColumn acts only for the CDSL
        ' depository.
        HideGrvwColumn(grVWAllData, "CDSLPartyCode")
    End Sub

    Public Overrides Function GetOrderBy() As String

    End Function


    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcquery As String
        ' Always mode 1 with empty filters; DisplayRecord, Find and Browse all start from this
        ' query.
        lcquery = moDs.getLDRegionMaster(gstrPartyCode, 1, "", "", gstrNCFL)
        Return (lcquery)
    End Function


    Private Sub LoadZoneCodeMaster()

        ' The data source is cleared first so the lookup rebinds to a fresh zone table.
        leZoneCode.Properties.DataSource = Nothing
        leZoneCode.Properties.DataSource = GetDataTable(GetQueryRegion(), gstrNCFL).AsDataView()
        ' Clears the chosen zone, so callers that need a zone must set EditValue after this call,
        ' as DisplayRecord does.
        leZoneCode.EditValue = String.Empty

    End Sub


    Private Sub frmLDRegionmaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Makes the firm grid read-only on load; EditRecord turns editing back on.
            initialiseGridView()
        Finally

        End Try
    End Sub

#Region "Notification when the firm exists in different depositories in CDSL"

    ''' <summary>
    ''' Object of frmLDRegionmaster_Helper assigned in this method and the form initialised
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitialiseHelperObject()
        ' The helper must exist before InitialiseForm_CurrentDp, which calls its
        ' AssignForCodeExists, and moCcmValidation is needed by the region-name key filter. Any
        ' exception is reported through MessageHandler, so a constructor never throws from here.
        Try
            LdFirmRegionHelper = New frmLDRegionmaster_Helper(Me)
            mnuBarAutomate.mnuParentFrm = CcmMenu.ParentForms.LdForms.mnuldregion
            moCcmValidation = New clsValidate
            InitialiseForm_CurrentDp()
            FillDNFillDisplay()
            SetGridViewDefaults(grVwFirmDetails)
        Catch ex As Exception
            MessageHandler(ex, Me)
        End Try
    End Sub
#End Region

    Private Sub InitialiseForm_CurrentDp()
        ' Points the base form's TxtCode and RepChkEdit at this form's region-code box and
        ' select-check repository before the helper setup that follows.
        AssignRequiredObjects()

        LdFirmRegionHelper.AssignForCodeExists()

        LayCtrlNarration.StyleController = StyleController

        Dim lcDefaultFirm As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
        ' Passes a Nothing default firm, so no firm is preselected when firm details are filled.
        FillFirmDetails(lcDefaultFirm, Nothing)

        ' Created after the firm details are filled and exposed through GetFirmExistence.
        moFirmExistenceCdsl = New FirmExistence(Me)
        AssignDefaultFont(Of LDRegionMaster)(Me)
        AssignPropertiesAsPerDp()
    End Sub


    Private Sub AssignPropertiesAsPerDp()
        HeightAsPerDpForFirmGrid()
        AssignFontSizeAsPerDp()
        AssignHeightAsPerDp()
    End Sub
    ''' <summary>
    ''' Description: To change the height of  entities kept in a group
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub HeightAsPerDpForFirmGrid()
        ' GetProperValue picks among the candidate sizes 347x28, 158x28 and Nothing, and the
        ' result is cast to Size; the firm group itself is fixed at 273x233.
        LayoutControlItem2.Size = CType(GetProperValue(New Size(347, 28), New Size(158, 28), Nothing), Size)
        layCtrlGrpFirm.Size = New Size(273, 233)
    End Sub

    Private Sub AssignFontSizeAsPerDp()
        ' The group caption is chosen the same way, from "FirmDetails", "Firm Details" or an empty
        ' string.
        Me.layCtrlGrpFirm.Text = CType(GetProperValue("FirmDetails", "Firm Details", ""), String)
    End Sub

    Private Sub AssignHeightAsPerDp()
        ' BeginInit and EndInit bracket the label change so the layout control applies it in one
        ' pass.
        LayCtrlNarration.BeginInit()
        lblFirm.Text = CType(GetProperValue("Firm No", "Firm No", ""), String)
        LayCtrlNarration.EndInit()
    End Sub

    Private Sub AssignRequiredObjects()
        TxtCode = ctxtRegionCode
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub initialiseGridView()
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    Private Function GetQueryRegion() As String
        Dim lcquery As String = String.Empty

        ' Despite the method name, this builds the zonal master query in mode 1; its rows feed the
        ' zone lookup.
        lcquery = moDs.getLDZonalMaster(gstrPartyCode, 1, "", "", gstrNCFL)
        Return lcquery
    End Function

    Private Function CallProcedure(ByRef lcErr As String) As Boolean

        ' Save and delete both go through here; lcErr comes back by reference with any message the
        ' helper sets.
        Return LdFirmRegionHelper.CallProcedure_Helper(lcErr)

    End Function

    ''' <summary>
    ''' Shows a tooltip on the control and returns False when its text is empty
    ''' </summary>
    ''' <param name="pControl"></param>
    ''' <param name="pcMessage"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DoValidate(ByVal pControl As Object, ByVal pcMessage As String) As Boolean
        ' pControl is typed Object, so Text is resolved late-bound and any control with a Text
        ' property works. Text of only spaces counts as empty, e.g. "  " trims to "", shows the
        ' tooltip and returns False.
        If pControl.Text.Trim.Equals(String.Empty) Then
            MoCcmTooltip.ShowToolTip(pControl, pcMessage, SystemIcons.Exclamation.ToBitmap())
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Do Validations
    ''' Validations to be done apart from Mandatory Checks on Field
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DoValidationsOnSave() As Boolean

        'Validate FirmNo should be selected
        If Not DoValidate(chkCboEditFirmNo, "FirmNo.") Then Return False

        'Validate ZoneCode should be selected
        If Not DoValidate(leZoneCode, "ZoneCode.") Then Return False

        'Validate Region Code should be entered
        If Not DoValidate(ctxtRegionCode, "Region Code.") Then Return False

        ' Stops at the first failing field so only one tooltip shows. The code-exists check runs
        ' after firm, zone and code are filled and before the name and address checks.
        If Not CheckCodeExist(Nothing) Then Return False

        'Validate RegionName
        If Not DoValidate(ctxtRegionName, "Region Name.") Then Return False

        'Validate Add1
        If Not DoValidate(ctxtAdd1, "Region Address1.") Then Return False

        'Validate Add2
        If Not DoValidate(ctxtAdd2, "Region Address2.") Then Return False

        'Validate Add3
        If Not DoValidate(ctxtAdd3, "Region Address3.") Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Checks that a firm is selected before the zone code is used
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DoValidateOnZoneCode() As Boolean
        'Validate FirmNo should be selected
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            ' Shared guard for opening, scrolling or arrowing through the zone lookup while no
            ' firm is chosen.
            MoCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Please select the Firm-No.")
            Return False
        End If
        Return True
    End Function

    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        Dim lcquery As String
        Dim dtr As DataTable
        ' Lnstr indexes moDataTable, so an empty list leaves the form as it is.
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        lcquery = GetDisplayQuery()
        If moDataTable.Rows.Count > 0 Then
            Dim pCode As Object = moDataTable.Rows(Lnstr)("firm")
            ' Requeries in mode 1 filtered by the firm in row Lnstr of the navigation list.
            lcquery = moDs.getLDRegionMaster(gstrPartyCode, 1, pCode, "", gstrNCFL)
        End If
        dtr = GetDataTable(lcquery, gstrNCFL)
        ' When the filtered query returns no rows, the grid and editors keep their previous
        ' contents.
        If dtr.Rows.Count = 0 Then Exit Sub
        grConAllData.DataSource = dtr.DefaultView
        grVWAllData.BestFitColumns()
        Try
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)

            Dim lnRow As Integer = 0
            Dim lcFocusedFirmNo As List(Of Object)

            If pFirmNo IsNot Nothing Then
                ' Picks the row whose firm equals pFirmNo, falling back to row 0. For example,
                ' with rows for firms 2 and 5 and pFirmNo "5", lnRow becomes 1; the
                ' Object-to-String compare is late-bound and case-insensitive.
                lcFocusedFirmNo = (From lnRowIdx In dtr.Rows
                        Where lnRowIdx.Item("firm") = pFirmNo).Select(Function(loRow) loRow).ToList()
                If lcFocusedFirmNo.Count > 0 Then
                    lnRow = dtr.Rows.IndexOf(lcFocusedFirmNo(0))
                End If
            End If

            ctxtRegionCode.Text = GetValueFromDRV(Of String)(dtr.Rows(lnRow)("regioncode"))
            ctxtRegionName.Text = GetValueFromDRV(Of String)(dtr.Rows(lnRow)("regionname"))
            ctxtAdd1.Text = GetValueFromDRV(Of String)(dtr.Rows(lnRow)("add1"))
            ctxtAdd2.Text = GetValueFromDRV(Of String)(dtr.Rows(lnRow)("add2"))
            ctxtAdd3.Text = GetValueFromDRV(Of String)(dtr.Rows(lnRow)("add3"))
            ' Firm details are loaded from the trimmed grpcode of the chosen row.
            FillAndSetFirmDetails(dtr.Rows(lnRow)("grpcode").ToString.Trim)
            ' Loading the zones resets EditValue, so it must come before the zone value is set on
            ' the next line.
            LoadZoneCodeMaster()
            leZoneCode.EditValue = GetValueFromDRV(Of String)(dtr.Rows(lnRow)("ZONECODE"))
            SetSelect(dtr, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)

            FocusProperRow_GrvAlldata("firm", ctxtRegionCode.Text, pFirmNo, Nothing, Nothing)
            ' Keeps the navigator position in step with the row that was shown.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            MessageHandler(ex, Me)
        Finally
            dtr.Dispose()
            dtr = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' This procedure hides columns that are not required like - DP ID/CDSL PArty Code/CDSL Grpcode
    ''' for CDSL Depository
    ''' </summary>
    ''' <param name="pGrview"></param>
    ''' <remarks></remarks>
    Public Overloads Sub HideGrvwColumn(ByRef pGrview As DevExpress.XtraGrid.Views.Grid.GridView, Optional ByVal pcFirmColFieldName As String = "FirmNumber")

        ' Acts only when the current depository is CDSL; for every other depository the grid is
        ' left unchanged.
        If Not CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
            Exit Sub
        End If

        ' The column is looked up by field name and checked against the collection before it is
        ' touched.
        If Not pGrview.Columns.Contains(pGrview.Columns.Item(pcFirmColFieldName)) Then Exit Sub

        ' A column that is already hidden is left alone.
        If Not pGrview.Columns.Item(pcFirmColFieldName).Visible Then Exit Sub

        pGrview.Columns.Item(pcFirmColFieldName).Visible = False
    End Sub

    Public Sub grConFirmDetails_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender is expected to be a GridControl; this handler is attached to the search and
        ' browse grids so the CDSLPartyCode column is hidden whenever their data changes.
        Dim lcGrConFirmDetails As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
        Dim lcGrVw As GridView = lcGrConFirmDetails.MainView
        Call HideGrvwColumn(lcGrVw, "CDSLPartyCode")
        lcGrConFirmDetails.MainView = lcGrVw
    End Sub

    Private Sub chkCboEditFirmNo_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        ' Closing the firm combo reloads the zones, which also clears any zone chosen earlier.
        LoadZoneCodeMaster()
    End Sub


    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative row handles are not data rows, so clicks on them are ignored.
        If e.RowHandle < 0 Then Exit Sub

        'To avoid the unnecessary search when the row is not selected
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals(False) Then
            Exit Sub
        End If

        'To avoid duplicate search
        If mCucat = "PNVL" Or mCucat = "PNVR" Then
            Exit Sub
        End If

        Dim lnFirmNo As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim lcRegionCode As String = ctxtRegionCode.Text
        ' Locates the record by the current region code and the clicked firm number, passing False
        ' where FocusRowChanged passes True.
        FindIndex(String.Format("regioncode='{0}'", lcRegionCode), CStr(lnFirmNo), False, True)
    End Sub


    Private Sub frmLDRegionmaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Finalize()
        System.GC.Collect()
        System.GC.SuppressFinalize(Me)
        Me.Dispose()
        Me.Close()
        gcConn.Close()
    End Sub

    Private Sub frmLDRegionmaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape disables the zone lookup; F1 opens the Region Master help topic.
        If e.KeyCode.Equals(Keys.Escape) Then
            leZoneCode.Enabled = False
        End If


        If e.KeyCode = Windows.Forms.Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath + "\Helpfile\CKYC.chm", HelpNavigator.TopicId, "Region Master")
        End If

    End Sub

    ''' <summary>
    ''' Shared by seven editors; every listed Tag opens the same help topic, and a sender with any
    ''' other Tag does nothing.
    ''' </summary>
    Private Sub chkCboEditFirmNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkCboEditFirmNo.KeyDown, leZoneCode.KeyDown, ctxtRegionCode.KeyDown, ctxtRegionName.KeyDown, ctxtAdd1.KeyDown, ctxtAdd3.KeyDown, ctxtAdd2.KeyDown
        If e.KeyCode = Keys.F1 Then
            Select Case sender.Tag
                Case "chkCboEditFirmNo"
                    Help.ShowHelp(Me, Application.StartupPath + "\Helpfile\CKYC.chm", HelpNavigator.TopicId, "Region Master")
                Case "leZoneCode"
                    Help.ShowHelp(Me, Application.StartupPath + "\Helpfile\CKYC.chm", HelpNavigator.TopicId, "Region Master")
                Case "ctxtRegionCode"
                    Help.ShowHelp(Me, Application.StartupPath + "\Helpfile\CKYC.chm", HelpNavigator.TopicId, "Region Master")
                Case "ctxtRegionName"
                    Help.ShowHelp(Me, Application.StartupPath + "\Helpfile\CKYC.chm", HelpNavigator.TopicId, "Region Master")
                Case "ctxtAdd1"
                    Help.ShowHelp(Me, Application.StartupPath + "\Helpfile\CKYC.chm", HelpNavigator.TopicId, "Region Master")
                Case "ctxtAdd2"
                    Help.ShowHelp(Me, Application.StartupPath + "\Helpfile\CKYC.chm", HelpNavigator.TopicId, "Region Master")
                Case "ctxtAdd3"
                    Help.ShowHelp(Me, Application.StartupPath + "\Helpfile\CKYC.chm", HelpNavigator.TopicId, "Region Master")
            End Select
        End If

    End Sub


    Private Sub ctxtRegionName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtRegionName.KeyPress
        Dim lcExclCharForCDSL As String = "`"
        ' Code for Check only Numeric Values.
        If Not moCcmValidation.ValidateCharacter(e, False, False) AndAlso Not moCcmValidation.ValidateNumber(e, False, False) AndAlso Not moCcmValidation.ValidateSpecialChars(e, lcExclCharForCDSL, False, False) Then
            MoCcmTooltip.ShowToolTip(sender, "Invalid Entry!")
            e.Handled = True
        End If
    End Sub
#Region "FORM OPERATION"

    ''' <summary>
    ''' Maps the menu bar's operations onto this form; Excel, Exit and Refresh have no body here.
    ''' </summary>
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        AddRecord()
    End Sub
    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        Browse()
    End Sub
    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        DeleteRecord()
    End Sub
    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        EditRecord()
    End Sub
    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub
    Public Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub
    Public Sub frmFind() Implements IZensatroOperation.frmFind
        Find()
    End Sub
    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub
    Public Sub frmSave() Implements IZensatroOperation.frmSave
        SaveRecord()
    End Sub
#End Region

    ''' <summary>
    ''' Called when the Add button has been pressed
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddRecord()
        ' Enables the editors and clears the firm grid binding, the zone list and the firm
        ' selection, then focuses the firm combo because a firm must be chosen before a zone.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)

        ctxtRegionCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        LoadZoneCodeMaster()
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    Private Sub EditRecord()
        ' Locks code, firm and zone, leaving the name, addresses and firm grid editable.
        ctxtRegionCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        leZoneCode.Enabled = False
        ctxtRegionName.Focus()
    End Sub

    Private Sub DeleteRecord()
        Dim lcErr As String = String.Empty
        ' Calls the helper procedure directly, and any returned message is shown whether or not
        ' the call succeeded.
        If CallProcedure(lcErr) Then
            CommonAfterOperation(Me.grVwFirmDetails)
        End If
        If Not lcErr.Equals(String.Empty) Then
            Dim ldResult As DialogResult = ShowMessageBox(lcErr, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    Private Sub SaveRecord()
        ' Branches on the answer the menu bar stored. Yes validates and saves, No resets through
        ' CommonAfterOperation without saving, and Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Yes Then
            If Not DoValidationsOnSave() Then Exit Sub
            Dim Str As String = String.Empty
            If CallProcedure(Str) Then
                ' The helper's message replaces the default success text when it is not empty.
                ShowMessageBox(IIf(Str.Equals(String.Empty), "Record saved successfully ", Str), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

                CommonAfterOperation(Me.grVwFirmDetails)

            End If

        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.No Then

            CommonAfterOperation(Me.grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Cancel Then
        End If
    End Sub


    Private Sub Find()
        '  -----------------------------------------------------------------------
        '  This sub called when find button is  pressed
        '  -----------------------------------------------------------------------

        Dim lcquery As String
        lcquery = GetDisplayQuery()
        ' In this mode the display query is decrypted and cut at the separator, and only its first
        ' part is searched.
        If gstrNCFL = "NCFL_FLAG" Then
            lcquery = CCMService.Common.CommonCryptoEngine.DecryptSql(lcquery, "SQL_KEY_PLACEHOLDER")
            Dim lcSplit() As String
            lcSplit = Split(lcquery, "QUERY_SEPARATOR", -1, CompareMethod.Text)
            lcquery = lcSplit(0)
        End If

        Dim loSearch As New frmCommonSearch
        loSearch.pcSearchFormCap = "Region Master"
        With loSearch
            ' Eight widths line up with the eight field names; only the first two columns get a
            ' width.
            .pcColWidth = "397,400,0,0,0,0,0,0"
            .Height = 348
            .SearchSQL = (lcquery)
            .SearchFiledsList = "Region Code|Region Name|Zone|Address 1|Address 2|Address 3|RegCode|GroupCode"
            AddHandler loSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged

            Dim lDResult As DialogResult = .ShowDialog(Me)
        End With

        Dim lcretarray As String()
        ' The return string is split on "?", and at least two parts are needed. For example
        ' "A?B?C?D" gives FindIndex("regioncode='D'", "A", True, False).
        lcretarray = Split(loSearch.pcSearchRetString, "?", -1, CompareMethod.Text)

        If lcretarray.Count > 1 Then
            FindIndex(String.Format("regioncode='{0}'", lcretarray(3)), lcretarray(0), True, False)
        End If
        ' Detached before disposing so the search grid keeps no reference to this form's handler.
        RemoveHandler loSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        loSearch.Dispose()
        loSearch = Nothing
    End Sub


    Private Sub Browse()
        Dim lcquery As String

        lcquery = GetDisplayQuery()

        Dim frmBrowse As New FrmCommonBrowse

        With frmBrowse
            .pcBrowFormCap = "Browse" & " " & Me.Text
            ' All eight widths are zero, and multi-value return is enabled.
            .pcColWidth = "0,0,0,0,0,0,0,0"
            .pcBrowQuery = lcquery
            .pcBrowseInputString = "Firm No||||||||"
            .mbmultivalue = True
            AddHandler frmBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim lDResult As DialogResult = .ShowDialog(Me)


            ' A Nothing return string ends the browse after detaching the handler and disposing
            ' the dialog.
            If .pcBrowRetString Is Nothing Then
                RemoveHandler frmBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
                .Dispose()
                Exit Sub
            End If
        End With

        Dim lcRetArray As String()
        lcRetArray = Split(frmBrowse.pcBrowRetString, Chr(15), -1, CompareMethod.Text)
        If lcRetArray.Count > 0 Then
            ' Despite its name, lcFocusedFirmNo holds the regioncode cell of the browse grid's
            ' focused row.
            Dim lcFocusedFirmNo As Object = frmBrowse.grvwBrowse.GetRowCellValue(frmBrowse.grvwBrowse.FocusedRowHandle, frmBrowse.grvwBrowse.Columns("regioncode"))
            Dim lcFocusedRegionCode = "REGIONCODE='" & lcFocusedFirmNo & "' AND FIRM='"

            ' The filter ends with an open FIRM=' clause and is passed with the first
            ' Chr(15)-separated return value. For example, region R01 with a return of "7" gives
            ' FindIndex("REGIONCODE='R01' AND FIRM='", "7", True, False).
            FindIndex(lcFocusedRegionCode, lcRetArray(0), True, False)
        End If
        RemoveHandler frmBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        frmBrowse.Dispose()
        frmBrowse = Nothing
    End Sub

    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
    End Sub

    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        ' Reruns the whole initialisation, so a fresh helper and FirmExistence replace the old
        ' ones.
        InitialiseHelperObject()
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Returns a new role object on each call, built from three fixed role strings and this
        ' form.
        Return New CCMRole("REGION_ROLE_1", "REGION_ROLE_2", "REGION_ROLE_3", Me)
    End Function

    Private Sub ctxtAdd2_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtAdd2.EditValueChanged
    End Sub

    Private Sub leZoneCode_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles leZoneCode.Popup
        ' The popup calls the shared guard, which shows the firm tooltip when no firm is chosen.
        Dim lbValid As Boolean = DoValidateOnZoneCode()
    End Sub

    Private Sub leZoneCode_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles leZoneCode.MouseWheel
        ' Wheel scrolling over a closed lookup would change the zone, so it is blocked by marking
        ' the DevExpress mouse args handled when no firm is chosen.
        If leZoneCode.IsPopupOpen Then Exit Sub
        If Not DoValidateOnZoneCode() Then DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
    End Sub

    Private Sub leZoneCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leZoneCode.KeyDown
        ' Up and Down step through zones in a closed lookup, so they are swallowed the same way
        ' until a firm is chosen.
        If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
            If Not DoValidateOnZoneCode() Then
                e.Handled = True
            End If
        End If
    End Sub
End Class
