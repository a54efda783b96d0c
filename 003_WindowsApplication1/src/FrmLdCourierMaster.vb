' Runs a courier master screen for the LD depository. The shared menu bar calls the
' IZensatroOperation members, which validate the courier fields, pass them to
' AckMessage.GetAcknowledgement and then reset the form. Navigator rows live in moDataTable, keyed
' by courier code. DisplayRecord queries the detail rows for one code, fills the text boxes and
' the location trio, and positions the firm grid and navigator. Row clicks, focused-row changes
' and browse and find results each reach the record through FindIndex with a filter text and a
' firm number. FinalizeForm must run after InitializeComponent, because it creates
' moNewLocationTrio, which display and validation dereference.
Option Compare Text
Imports CCMService.Common
Imports TORVEDOR
''' <summary>
''' Courier master form for the LD depository; the shared menu bar calls its IZensatroOperation
''' members.
''' </summary>
Public Class FrmLDCourierMaster : Inherits FrmLdBase
    Implements IZensatroOperation, IDpForm, IOperationRole

    ''' <summary>
    ''' Holds the city, state and country editors placed into LayCtrlCourier; it stays Nothing until
    ''' FinalizeForm runs, so any earlier use throws.
    ''' </summary>
    Dim moNewLocationTrio As LocationTrio = Nothing


    Public Sub New()
        InitializeComponent()

        FinalizeForm()
    End Sub

    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        InitializeComponent()

        ' The current depository is recorded before FinalizeForm builds the controls and fills the
        ' navigator data.
        AssignCurrentDp(pCurrentDp)
        FinalizeForm()
    End Sub

    Private Sub FrmCourierMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        
        Finalize()

    End Sub

    Private Sub FrmCourierMaster_Load(Optional ByVal sender As Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles Me.Load

        ' The firm grid starts read-only; only OnEdit makes it editable.
        grVwFirmDetails.OptionsBehavior.Editable = False

    End Sub

    Private Sub grVwFirmDetails_RowClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick

        ' Negative row handles are DevExpress non-data rows such as group rows, so there is
        ' nothing to load.
        If e.RowHandle < 0 Then Exit Sub

        If grVwFirmDetails.GetRowCellValue(e.RowHandle, My.Resources.Resources.StringLiterals.Get(1213572)).Equals(My.Resources.Resources.StringLiterals.Get(38878)) Then Exit Sub

        ' Under Option Compare Text this comparison ignores case; either of the two mCucat values
        ' turns row-click reloading off.
        If mCucat = My.Resources.Resources.StringLiterals.Get(135876) Or mCucat = My.Resources.Resources.StringLiterals.Get(149407) Then Exit Sub

        Dim lcFirmNo As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, My.Resources.Resources.StringLiterals.Get(140202))

        ' Single quotes are doubled so the code can sit inside a quoted filter literal, e.g.
        ' O'Neil becomes O''Neil.
        Dim lcFindText = String.Format(My.Resources.Resources.StringLiterals.Get(37150), ctxtCode.Text.Replace("'", "''"))
        FindIndex(lcFindText, lcFirmNo, False, True)

    End Sub
    ''' <summary>
    ''' Lnstr indexes moDataTable (the navigator position) and pFirmNo picks which detail row to
    ''' show. For example, if the query returns three rows and pFirmNo matches the second,
    ''' lnRowIndex becomes 1; with no pFirmNo or no match, row 0 is shown.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim lcQuery As String = GetDisplayQuery(1)

        If moDataTable.Rows.Count > 0 Then
            lcQuery = lcQuery & My.Resources.Resources.StringLiterals.Get(5227210) & moDataTable.Rows(Lnstr)(My.Resources.Resources.StringLiterals.Get(34742)).ToString.Replace("'", "''") & My.Resources.Resources.StringLiterals.Get(14452)
        End If

        Dim lodatatable As DataTable = moLdCommFun.fill_datatable(lcQuery, Nothing)
        ' With no detail rows the method returns before clearing, so the controls keep whatever
        ' they showed before.
        If lodatatable.Rows.Count = 0 Then Exit Sub

        Try

            ' Controls are cleared first so a value from the previous record cannot remain in a
            ' control this method does not set.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)

            Dim lnRowIndex As Integer = 0
            If pFirmNo IsNot Nothing Then
                ' The rows collection is untyped, so this comparison is late-bound and follows the
                ' file's text compare; the first matching row wins.
                Dim lcObjFInd = (From lc In lodatatable.Rows Where lc(My.Resources.Resources.StringLiterals.Get(140202)) = pFirmNo Select lc).ToList
                If lcObjFInd.Count > 0 Then lnRowIndex = lodatatable.Rows.IndexOf(lcObjFInd(0))
            End If
            ' The code comes from the navigator row, not the detail row, so it matches the key the
            ' query was filtered on.
            ctxtCode.Text = moLdcommFun.PrepareStringForShow(Of String)(moDataTable.Rows(Lnstr)(My.Resources.Resources.StringLiterals.Get(34742)))
            ctxtName.Text = moLdcommFun.PrepareStringForShow(Of String)(lodatatable.Rows(lnRowIndex)(My.Resources.Resources.StringLiterals.Get(130960)))

            ctxtAdd1.Text = moLdcommFun.PrepareStringForShow(Of String)(lodatatable.Rows(lnRowIndex)(My.Resources.Resources.StringLiterals.Get(1444841)))
            ctxtAdd2.Text = moLdcommFun.PrepareStringForShow(Of String)(lodatatable.Rows(lnRowIndex)(My.Resources.Resources.StringLiterals.Get(1444904)))
            ctxtAdd3.Text = moLdcommFun.PrepareStringForShow(Of String)(lodatatable.Rows(lnRowIndex)(My.Resources.Resources.StringLiterals.Get(1444967)))
            ntxtPincode.Text = moLdcommFun.PrepareStringForShow(Of String)(lodatatable.Rows(lnRowIndex)(My.Resources.Resources.StringLiterals.Get(1445068)))

            moNewLocationTrio.TxtEditCity.Text = moLdcommFun.PrepareStringForShow(Of String)(lodatatable.Rows(lnRowIndex)(My.Resources.Resources.StringLiterals.Get(1376237)))
            moNewLocationTrio.TxtEditState.Text = moLdcommFun.PrepareStringForShow(Of String)(lodatatable.Rows(lnRowIndex)(My.Resources.Resources.StringLiterals.Get(1241822)))
            moNewLocationTrio.TxtEditCountry.Text = moLdcommFun.PrepareStringForShow(Of String)(lodatatable.Rows(lnRowIndex)(My.Resources.Resources.StringLiterals.Get(1365405)))


            ' The firm number of the chosen detail row, trimmed, drives the firm grid's contents
            ' and selection.
            FillAndSetFirmDetails(lodatatable.Rows(lnRowIndex)(My.Resources.Resources.StringLiterals.Get(140202)).ToString.Trim)

            SetSelect(lodatatable, grVwFirmDetails)

            If pFirmNo IsNot Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)

            ' Keeps the all-data grid focused on the same code and firm as the fields.
            FocusProperRow_GrvAlldata(My.Resources.Resources.StringLiterals.Get(34742), ctxtCode.Text, pFirmNo, Nothing, Nothing)

            ' The navigator position is set last, after the fields and grids are loaded for Lnstr.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr

        Catch ex As Exception
            SetError(ex, Me)
        Finally
            ' Runs on success and failure alike; the Catch above sends any error to SetError, so
            ' callers never see an exception.
            lodatatable.Dispose()
            lodatatable = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The steps run in order: the validator, then the location trio, whose editors the max-length
    ''' step needs, then the menu link, control info and navigator fill. An exception skips the
    ''' remaining steps and goes to SetError.
    ''' </summary>
    Private Sub FinalizeForm()
        Try
            moCcmValidation = New clsValidate


            ' The trio is always built for the LD depository, whatever depository the constructor
            ' received.
            moNewLocationTrio = New LocationTrio(Me.LayCtrlCourier, Me.layitemCity, Me.layitemState, Me.layitemCountry, CCMDPBase.Depository.LD, Nothing)
            SetLocationTextMaxLength()

            'this is to keep mnuparentFrm of mnuBarAutomate class updated for methods to get controlled
            'from mnubarAutomate
            mnuBarAutomate.mnuParentFrm = PublicCCM.mnuLDCourier
            FinalizeControlInfo()
            ' Loads moDataTable, which DisplayRecord reads by position.
            FillDNFillDisplay()
        Catch ex As Exception
            SetError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Tooltip targets and the code-exist settings are assigned before the shared control info, and
    ''' the firm grid is first filled with no firm selected.
    ''' </summary>
    Private Sub FinalizeControlInfo()


        AssignTxtTooltips2Vars()
        AssignCodeExistStruct()
        '...Assign Control Information
        LayCtrlCourier.StyleController = StyleController
        SetGridViewProperty(grVwFirmDetails)

        FillFirmDetails(Nothing, Nothing)
        ControlInfoHelper.AssignControlInfo(Of LDCourOrIntroOrAnalyst.ControlInfo_Courier)(Me)
    End Sub

    ''' <summary>
    ''' Points the base form's shared TxtCode, TxtName and RepChkEdit references at this form's own
    ''' editors.
    ''' </summary>
    Private Sub AssignTxtTooltips2Vars()
        TxtCode = ctxtCode
        TxtName = ctxtName
        RepChkEdit = RepChkSelect

    End Sub

    ''' <summary>
    ''' Sets the column, table and display name that CheckCodeExist uses during
    ''' BeforeSaveValidation.
    ''' </summary>
    Private Sub AssignCodeExistStruct()
        moCodeExistStruct.CodeColumnName = My.Resources.Resources.StringLiterals.Get(4689254)
        moCodeExistStruct.TableName = My.Resources.Resources.StringLiterals.Get(5227279)
        moCodeExistStruct.NameShown = My.Resources.Resources.StringLiterals.Get(2236144)
    End Sub

    ''' <summary>
    ''' Caps typing at 15 characters for city, 20 for country and 15 for state.
    ''' </summary>
    Private Sub SetLocationTextMaxLength()
        moNewLocationTrio.TxtEditCity.Properties.MaxLength = 15
        moNewLocationTrio.TxtEditCountry.Properties.MaxLength = 20
        moNewLocationTrio.TxtEditState.Properties.MaxLength = 15
    End Sub

    ''' <summary>
    ''' Builds an ordered list of labelled field values: a fixed first entry, then firms, the
    ''' current date, code, name, the three address lines, city, pincode, state, country and mCucat.
    ''' It sends that list for acknowledgement. It returns True only when the member named by a
    ''' literal, read late-bound with arguments 0 and 2, equals the success literal; rCmessage then
    ''' carries the reply text for the caller.
    ''' </summary>
    Private Function BeforeOperationValidation(ByRef rCmessage As String) As Boolean

        Dim lstrstr1 As New ArrayList
        Dim lcMsgParts As String()
        lstrstr1.Add(My.Resources.Resources.StringLiterals.Get(68702))
        lstrstr1.Add(My.Resources.Resources.StringLiterals.Get(752147) & Firms)
        lstrstr1.Add(My.Resources.Resources.StringLiterals.Get(762920) & moLdCommFun.GetCurrentDate)
        lstrstr1.Add(My.Resources.Resources.StringLiterals.Get(747474) & ctxtCode.Text)
        lstrstr1.Add(My.Resources.Resources.StringLiterals.Get(747511) & ctxtName.Text)
        lstrstr1.Add(My.Resources.Resources.StringLiterals.Get(747548) & ctxtAdd1.Text)
        lstrstr1.Add(My.Resources.Resources.StringLiterals.Get(747593) & ctxtAdd2.Text)
        lstrstr1.Add(My.Resources.Resources.StringLiterals.Get(747638) & ctxtAdd3.Text)
        lstrstr1.Add(My.Resources.Resources.StringLiterals.Get(747683) & moNewLocationTrio.TxtEditCity.Text.Trim)
        lstrstr1.Add(My.Resources.Resources.StringLiterals.Get(5227318) & ntxtPincode.Text.Trim)
        lstrstr1.Add(My.Resources.Resources.StringLiterals.Get(747720) & moNewLocationTrio.TxtEditState.Text.Trim)
        lstrstr1.Add(My.Resources.Resources.StringLiterals.Get(747759) & moNewLocationTrio.TxtEditCountry.Text.Trim)
        lstrstr1.Add(My.Resources.Resources.StringLiterals.Get(748119) & mCucat)

        Dim arrMsgTxt As Object

        arrMsgTxt = AckMessage.GetAcknowledgement(My.Resources.Resources.StringLiterals.Get(5227361), lstrstr1, moLdCommFun.LoginUserId, moLdCommFun.LoginUserName, DNDTODate(0), 1)
        If CallByName(arrMsgTxt, My.Resources.Resources.StringLiterals.Get(742805), CallType.Get, 0, 2) = My.Resources.Resources.StringLiterals.Get(2104) Then
            ' The separator is matched without regard to case, and the trimmed text after it is
            ' returned to the caller for display.
            lcMsgParts = Split(CStr(arrMsgTxt), My.Resources.Resources.StringLiterals.Get(742841), Compare:=vbTextCompare)
            rCmessage = lcMsgParts(1).Trim
        ElseIf arrMsgTxt.Contains(My.Resources.Resources.StringLiterals.Get(764288)) Then
            lcMsgParts = CType(CallByName(arrMsgTxt, My.Resources.Resources.StringLiterals.Get(764299), CallType.Get, My.Resources.Resources.StringLiterals.Get(764310)), String())
            rCmessage = lcMsgParts(0).Substring(lcMsgParts(0).IndexOf(My.Resources.Resources.StringLiterals.Get(764313)) + 6)
            Dim lcSerror As DialogResult = ShowMsgBoxError(rCmessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        Else
            ' Any other reply is shown whole and treated as a failure.
            rCmessage = CStr(arrMsgTxt)
            Dim lcSerror As DialogResult = ShowMsgBoxError(rCmessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Stops at the first failing check and shows a tooltip on the offending control. The checks
    ''' run in this order: firm selection, code present, code not already used, name present, code
    ''' and name not starting with a literal, then trimmed city at most 15, state at most 20 and
    ''' country at most 20, address order, and pincode.
    ''' </summary>
    Private Function BeforeSaveValidation() As Boolean

        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, My.Resources.Resources.StringLiterals.Get(4920942), SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            Return False
        End If

        If ctxtCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtCode, My.Resources.Resources.StringLiterals.Get(4689396), SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            Return False
        End If
        If Not CheckCodeExist(Nothing) Then Return False
        If ctxtName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtName, My.Resources.Resources.StringLiterals.Get(4689455), SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            Return False
        End If

        If ctxtCode.Text.StartsWith(My.Resources.Resources.StringLiterals.Get(5403)) Then
            moCcmTooltip.ShowToolTip(ctxtCode, My.Resources.Resources.StringLiterals.Get(4689323), SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            Return False
        End If

        If ctxtName.Text.StartsWith(My.Resources.Resources.StringLiterals.Get(5403)) Then
            moCcmTooltip.ShowToolTip(ctxtName, My.Resources.Resources.StringLiterals.Get(4689514), SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            Return False
        End If
        If moNewLocationTrio.TxtEditCity.Text.Trim.Length > 15 Then
            moCcmTooltip.ShowToolTip(moNewLocationTrio.TxtEditCity, My.Resources.Resources.StringLiterals.Get(5227406), SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            Return False
        End If
        If moNewLocationTrio.TxtEditState.Text.Trim.Length > 20 Then
            moCcmTooltip.ShowToolTip(moNewLocationTrio.TxtEditState, My.Resources.Resources.StringLiterals.Get(5227475), SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            Return False
        End If
        If moNewLocationTrio.TxtEditCountry.Text.Trim.Length > 20 Then
            moCcmTooltip.ShowToolTip(moNewLocationTrio.TxtEditCountry, My.Resources.Resources.StringLiterals.Get(5227546), SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            Return False
        End If
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then Return False
        If Not PinCodeValidation(ntxtPincode) Then Return False

        Return True

    End Function


#Region "OverridenMethods"
    ''' <summary>
    ''' Sequence 3 returns the search query OnFind uses; every other value, including the default 2
    ''' and the 1 from DisplayRecord, returns the display query.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq = 3 Then
            Return My.Resources.Resources.StringLiterals.Get(5227621)
        Else
            Return My.Resources.Resources.StringLiterals.Get(5228175)
        End If
    End Function

    Public Overrides Function GetOrderBy() As String
        Return My.Resources.Resources.StringLiterals.Get(5229007)
    End Function
    ''' <summary>
    ''' Reads the code and firm of the newly focused all-data row and reloads through FindIndex. The
    ''' flags passed differ from those a firm-grid row click uses.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim lodatarow As DataRow = grVWAllData.GetFocusedDataRow()
        Dim lCcode = lodatarow(My.Resources.Resources.StringLiterals.Get(34742)).ToString
        Dim lcFirmNo = lodatarow(My.Resources.Resources.StringLiterals.Get(140202)).ToString

        Dim lcFindText As String = String.Format(My.Resources.Resources.StringLiterals.Get(2812402), lCcode.Replace("'", "''"))
        FindIndex(lcFindText, lcFirmNo, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        ' The navigator is keyed by the code column and linked to the firm picker.
        FillDNFillDisplay(My.Resources.Resources.StringLiterals.Get(5229050), {My.Resources.Resources.StringLiterals.Get(34742)}, chkCboEditFirmNo, Nothing)
    End Sub

#End Region

    ''' <summary>
    ''' Unlocks the code and firm picker, empties the firm grid and focuses the picker. Choosing a
    ''' firm comes first, matching the first check in BeforeSaveValidation.
    ''' </summary>
    Public Sub OnAdd() Implements IZensatroOperation.OnAdd
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub


    ''' <summary>
    ''' Opens a multi-value browse over the display query plus its ordering. A cancelled browse
    ''' leaves pcBrowRetString Nothing and exits.
    ''' </summary>
    Public Sub OnBrowse() Implements IZensatroOperation.OnBrowse
        Dim lcColumnWidth As String = String.Empty
        Dim Qry As String = String.Empty
        Dim lcInputString As String = String.Empty
        Qry = GetDisplayQuery()
        lcColumnWidth = My.Resources.Resources.StringLiterals.Get(746949)
        lcInputString = My.Resources.Resources.StringLiterals.Get(5229258)

        Dim lCFrmBrowRowsNo As New FrmCommonBrowse
        With lCFrmBrowRowsNo
            .pcBrowFormCap = My.Resources.Resources.StringLiterals.Get(4194) & Text
            .pcBrowQuery = Qry & GetOrderBy()
            .pcColWidth = lcColumnWidth
            .pcBrowseInputString = lcInputString
            .mbmultivalue = True
            .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then Exit Sub
        End With

        Dim lcStr As String() = Split(lCFrmBrowRowsNo.pcBrowRetString, My.Resources.Resources.StringLiterals.Get(4386), Compare:=vbTextCompare)

        If lcStr.Count > 0 Then
            ' The second part of the returned string is the code, escaped into the filter, and the
            ' first part is the firm number.
            Dim lcFindText As String = String.Format(My.Resources.Resources.StringLiterals.Get(1117811), lcStr(1).Replace("'", "''"))
            FindIndex(lcFindText, lcStr(0), True, False)
        End If

    End Sub
    ''' <summary>
    ''' Uses the sequence-3 search query; the returned string must split into at least two parts.
    ''' </summary>
    Public Sub OnFind() Implements IZensatroOperation.OnFind
        Dim str1 As String = String.Empty
        Dim Qry As String = String.Empty
        Dim lcrStrFrmSear As String = String.Empty
        Dim lcSearchFieldList As String = String.Empty

        str1 = GetDisplayQuery(3)
        lcSearchFieldList = My.Resources.Resources.StringLiterals.Get(5229335)

        lcrStrFrmSear = My.Resources.Resources.StringLiterals.Get(746899)

        Dim lcOrderByPart As String = GetOrderBy()

        Dim frmCmSear As New frmCommonSearch
        With frmCmSear
            .pcSearchFormCap = My.Resources.Resources.StringLiterals.Get(5226953) & Text
            .Height = 348
            .SearchSQL = str1
            .pcColWidth = lcrStrFrmSear
            .SearchFiledsList = lcSearchFieldList
            Dim dgres As DialogResult = .ShowDialog(Me)
        End With
        Dim words As String() = Split(frmCmSear.pcSearchRetString, My.Resources.Resources.StringLiterals.Get(5304), Compare:=vbTextCompare)
        ' An empty or missing result splits into a single part, so a cancelled search loads
        ' nothing.
        If words.Count > 1 Then
            Dim lcFindText As String = String.Format(My.Resources.Resources.StringLiterals.Get(1117811), words(1).Replace("'", "''"))
            FindIndex(lcFindText, words(0), True, False)

        End If
    End Sub
    ''' <summary>
    ''' Sends the current field values for acknowledgement without running the save checks. On
    ''' success the form is reset, and lcErr holds the acknowledgement text.
    ''' </summary>
    Public Sub OnDelete() Implements IZensatroOperation.OnDelete
        Dim lcErr As String = String.Empty
        If BeforeOperationValidation(lcErr) Then CommonAfterOperation(grVwFirmDetails)
        If Not lcErr.Equals(String.Empty) Then ShowMsgBoxError(lcErr, Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
    End Sub

    Public Sub OnSave() Implements IZensatroOperation.OnSave
        ' The menu bar sets msgBoxResult before calling this. Yes validates, acknowledges and
        ' shows the reply or a default message; No discards through CommonAfterOperation; any
        ' other result leaves the form in its editing state.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then  'YES
            If Not BeforeSaveValidation() Then Exit Sub

            Dim lcErr As String = String.Empty
            If Not BeforeOperationValidation(lcErr) Then Exit Sub

            Dim lcsError = ShowMsgBoxError(IIf(lcErr.Equals(String.Empty), My.Resources.Resources.StringLiterals.Get(4613692), lcErr), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)

            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then  'No
            CommonAfterOperation(grVwFirmDetails)
        End If
    End Sub

    ''' <summary>
    ''' The code and firm picker are locked because they identify the record being edited, while the
    ''' name and the firm grid stay editable.
    ''' </summary>
    Public Sub OnEdit() Implements IZensatroOperation.OnEdit
        ctxtCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtName.Focus()
    End Sub
    Public Sub OnExcel() Implements IZensatroOperation.OnExcel

    End Sub


    Public Sub OnRefresh() Implements IZensatroOperation.OnRefresh

    End Sub

    ''' <summary>
    ''' Each menu-bar frm member forwards to its On counterpart.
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
        OnExcel()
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


    ''' <summary>
    ''' Each assignment pairs a depository with what shows it: this form for LD, and the
    ''' FrmCDSLCourierMaster type for both CDSL and NSDL.
    ''' </summary>
    Public Sub AssignRequiredDp() Implements IDpForm.AssignRequiredDp

        ''Assign respective types of dp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.LD, Me)
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, GetType(FrmCDSLCourierMaster))
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, GetType(FrmCDSLCourierMaster))

    End Sub

    ''' <summary>
    ''' Switching depository reruns FinalizeForm, which recreates the validator and the location
    ''' trio and refills the navigator.
    ''' </summary>
    Public Sub ChangeCurrentDp() Implements IDpForm.ChangeCurrentDp
        FinalizeForm()
    End Sub

    ''' <summary>
    ''' The role is built from three fixed literals together with this form.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetRole
        Return New CCMRole(My.Resources.Resources.StringLiterals.Get(5229567), My.Resources.Resources.StringLiterals.Get(5229592), My.Resources.Resources.StringLiterals.Get(5229619), Me)
    End Function

End Class
