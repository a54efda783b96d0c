' Maintains courier records for the LD depository. Each courier code can have a row per firm, with
' name, address, city, pincode, state and country. Both constructors run OnInitialise, which sets
' up the location editors, the shared base fields and the code list. Grid clicks, focus changes,
' Browse and Find all pass a Code filter and a firm number to FindIndex. DisplayRecord fills the
' controls. Save and Delete both go through CallProcedure, which sends the shared mode flag mCucat
' along with the field values. With Option Compare Text, string comparisons with = in this file
' ignore case, so mCucat = "I" also matches "i".
Option Compare Text

Public Class FrmLDCourierMaster
    Implements IZensatroOperation, IChangeDepository, IOperationRole
    ''' <summary>
    ''' Holds the city, state and country editors used by display, validation and save. It stays
    ''' Nothing until OnInitialise creates it, and each later OnInitialise call replaces it.
    ''' </summary>
    Private moLocCombo As LocationTrio = Nothing

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        OnInitialise()
    End Sub

    ''' <summary>
    ''' The depository is assigned before OnInitialise so that initialisation already sees it.
    ''' </summary>
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        InitializeComponent()
        AssignCurrentDp(pCurrentDp)
        OnInitialise()
    End Sub
#End Region

#Region "form events"
    Private Sub FrmLDCourierMaster_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub FrmLDCourierMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The firm grid stays read-only until OnEdit makes it editable.
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    Private Sub grVwFirmDetails_RowClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' A negative handle is not a data row, so there is nothing to look up.
        If e.RowHandle < 0 Then Exit Sub
        'Select the firm only if it is selected in grid.This is done to prevent firm selection in Add and edit mode
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then Exit Sub
        'Check for edit and add mode, if we are in edit/add mode exit from here
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        ' Looks up the current code together with the clicked firm number. Quotes are doubled so
        ' that a code such as O'Neil becomes Code='O''Neil' and keeps the filter expression valid.
        Dim lcFirmNumber As Object, lcFindStr As String
        lcFirmNumber = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        lcFindStr = String.Format("Code='{0}'", ctxtCode.Text.Replace("'", "''"))
        FindIndex(lcFindStr, lcFirmNumber, False, True)
    End Sub


#End Region


#Region "Override methods"

    ''' <summary>
    ''' Lnstr indexes moDataTable, which supplies the courier code. All firm rows for that code are
    ''' then loaded, and the row whose FirmNumber equals pFirmNo is shown; otherwise the first row
    ''' is shown. For example, if firm 02 comes back as the second row and pFirmNo is "02", Lnindex
    ''' becomes 1.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim lcQuery As String
        Dim ldtAltdatatable As DataTable
        Dim Lnindex As Integer
        Dim dtrows As List(Of Object)
        ' Any sequence other than 3 returns the full column list, which the City, Pincode, State
        ' and Country reads below need.
        lcQuery = GetDisplayQuery(1)
        If moDataTable.Rows.Count > 0 Then
            lcQuery = lcQuery & " where tblcourier.CCOURIERCODE = '" & moDataTable.Rows(Lnstr).Item("Code").ToString().Replace("'", "''") & "' "
        End If

        ldtAltdatatable = GetDataTable(lcQuery)
        ' With no rows for the code, the controls keep their previous contents.
        If ldtAltdatatable.Rows.Count = 0 Then Exit Sub
        Try
            ' Clearing first means fields missing from the new record do not keep values from the
            ' previous one.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            Lnindex = 0
            ' When no firm is given, or none matches, Lnindex stays 0 and the first row is shown.
            If Not pFirmNo Is Nothing Then
                dtrows = (From dtrow In ldtAltdatatable.Rows
                          Where dtrow.item("FirmNumber") = pFirmNo
                          Select dtrow).ToList()
                If dtrows.Count > 0 Then
                    Lnindex = ldtAltdatatable.Rows.IndexOf(dtrows(0))
                End If
            End If
            ' The code comes from moDataTable and every other field from the firm-specific row.
            ctxtCode.Text = CheckForNull(Of String)(moDataTable.Rows(Lnstr).Item("Code"))
            ctxtName.Text = CheckForNull(Of String)(ldtAltdatatable.Rows(Lnindex).Item("Name"))
            ctxtAdd1.Text = CheckForNull(Of String)(ldtAltdatatable.Rows(Lnindex).Item("Address1"))
            ctxtAdd2.Text = CheckForNull(Of String)(ldtAltdatatable.Rows(Lnindex).Item("Address2"))
            ctxtAdd3.Text = CheckForNull(Of String)(ldtAltdatatable.Rows(Lnindex).Item("Address3"))
            ntxtPincode.Text = CheckForNull(Of String)(ldtAltdatatable.Rows(Lnindex).Item("Pincode"))
            moLocCombo.TxtEditCity.Text = CheckForNull(Of String)(ldtAltdatatable.Rows(Lnindex).Item("City"))
            moLocCombo.TxtEditState.Text = CheckForNull(Of String)(ldtAltdatatable.Rows(Lnindex).Item("State"))
            moLocCombo.TxtEditCountry.Text = CheckForNull(Of String)(ldtAltdatatable.Rows(Lnindex).Item("Country"))

            ' Loads the firm grid for the chosen firm, then marks in it the firms that appear in
            ' the query result.
            FillAndSetFirmDetails(ldtAltdatatable.Rows(Lnindex).Item("FirmNumber").ToString.Trim)
            SetSelect(ldtAltdatatable, grVwFirmDetails)
            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            ' Keeps the all-data grid focused on this code and firm, and the navigator position in
            ' step with Lnstr.
            FocusProperRow_GrvAlldata("Code", ctxtCode.Text, pFirmNo)
            mnuBarAutomate.DNFillDisplay.Position = Lnstr

        Catch ex As Exception
            ' The exception is passed as Object by reference so that CatchOperations may replace
            ' it, and the result is copied back.
            Dim argCtrl As System.Object
            argCtrl = ex
            CatchOperations(argCtrl, Me)
            ex = argCtrl
        Finally
            ldtAltdatatable.Dispose()
            ldtAltdatatable = Nothing
        End Try
    End Sub

#End Region

#Region "Private methods"
    ''' <summary>
    ''' The order matters: the location trio must exist before SetLocationLength touches its
    ''' editors, and the code list is filled only after the child setup. ChangeCurrentDp reruns this
    ''' whole sequence.
    ''' </summary>
    Private Sub OnInitialise()
        Try
            moCcmValidation = New clsValidate
            moLocCombo = New LocationTrio(Me.LayCtrlCourier, Me.layitemCity, Me.layitemState, Me.layitemCountry, CCMDPBase.Depository.LD)
            SetLocationLength()
            mnuBarAutomate.mnuParentFrm = frmMenu.mnuLDCourier
            OnInitialiseChild()
            FillDNFillDisplay()
        Catch ex As Exception
            Dim argCtrl As System.Object
            argCtrl = ex
            CatchOperations(argCtrl, Me)
            ex = argCtrl
        End Try
    End Sub

    ''' <summary>
    ''' Wires the shared members, sets the code-exists lookup, styles the grid and loads firm
    ''' details with no filter before control info is applied.
    ''' </summary>
    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        AssignForCodeExists()
        LayCtrlCourier.StyleController = StyleController
        SetGridFeatures(grVwFirmDetails)
        FillFirmDetails(Nothing, Nothing)
        ControlInfo.AssignControlInfo(Of LDCourOrIntroOrAnalyst.ControlInfo_Courier)(Me)
    End Sub

    ''' <summary>
    ''' Points the shared TxtCode, TxtName and RepChkEdit members at this form's controls, so that
    ''' common handlers work on them.
    ''' </summary>
    Private Sub AssignForEventHandler()
        TxtCode = ctxtCode
        TxtName = ctxtName
        RepChkEdit = RepChkSelect
    End Sub

    ''' <summary>
    ''' These settings drive CheckCodeExist in ValidateOnSave: the column and the linked table to
    ''' search, and the name used in its messages.
    ''' </summary>
    Private Sub AssignForCodeExists()
        moCodeExistStruct.CodeColumnName = "ccouriercode"
        moCodeExistStruct.TableName = "tblcourier@cmldlink"
        moCodeExistStruct.NameShown = "Courier"
    End Sub

    ''' <summary>
    ''' These caps are 15 for city, 20 for country and 15 for state.
    ''' </summary>
    Private Sub SetLocationLength()
        moLocCombo.TxtEditCity.Properties.MaxLength = 15
        moLocCombo.TxtEditCountry.Properties.MaxLength = 20
        moLocCombo.TxtEditState.Properties.MaxLength = 15

    End Sub
    ''' <summary>
    ''' Each parameter string has the form name¥direction¥type¥value, and the first entry is the
    ''' output result. icuact carries mCucat, so one procedure serves every change mode. A result
    ''' starting with "99" counts as success, and its message is the text after the first "~":
    ''' "99~Done" gives "Done" and returns True. A result containing "20001" keeps the text after
    ''' "20001:" on the first line, so "X-20001: Duplicate" gives " Duplicate". Both that case and
    ''' any other text are shown to the user and return False.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Dim lcError() As String
        Dim oArrayList As ArrayList

        oArrayList = New ArrayList
        With oArrayList
            .Add("oresult¥O¥C¥")
            .Add("icfirmnumber¥I¥C¥" & Firms)
            .Add("icfinancialyear¥I¥C¥" & gcFinancialyear)
            .Add("iccouriercode¥I¥C¥" & ctxtCode.Text)
            .Add("iccouriername¥I¥C¥" & ctxtName.Text)
            .Add("iccourieraddress1¥I¥C¥" & ctxtAdd1.Text)
            .Add("iccourieraddress2¥I¥C¥" & ctxtAdd2.Text)
            .Add("iccourieraddress3¥I¥C¥" & ctxtAdd3.Text)
            .Add("iccouriercity¥I¥C¥" & moLocCombo.TxtEditCity.Text.Trim)
            .Add("incourierpincode¥I¥C¥" & ntxtPincode.Text.Trim)
            .Add("iccourierstate¥I¥C¥" & moLocCombo.TxtEditState.Text.Trim)
            .Add("iccouriercountry¥I¥C¥" & moLocCombo.TxtEditCountry.Text.Trim)
            .Add("icuact¥I¥C¥" & mCucat)
        End With
        Dim obj As Object
        obj = LD_ExecProcedure("Zensatro.sp_Ldcouriermast", oArrayList, gcUserId, gcUserPass, gcDataString(0), 1)

        If obj.Substring(0, 2) = "99" Then
            lcError = Split(obj, "~")
            lcReturnMsg = lcError(1).Trim
        ElseIf obj.Contains("20001") Then
            lcError = obj.Split(vbLf)
            lcReturnMsg = lcError(0).Substring(lcError(0).IndexOf("20001:") + 6)
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            lcReturnMsg = obj
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, with a tooltip on the offending control.
    ''' The blank checks use Trim, so a code made only of spaces is reported as blank. The
    ''' leading-space checks catch values such as " ABC". The existence check runs only once the
    ''' code is known to be non-blank.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        'Check at least one firm select
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select Firm To Save.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If ctxtCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtCode, "Courier Code cannot be blank.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If Not CheckCodeExist(Nothing) Then Return False
        If ctxtName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtName, "Courier Name cannot be blank.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If ctxtCode.Text.StartsWith(" ") Then
            moCcmTooltip.ShowToolTip(ctxtCode, "Courier code can't start with space.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If ctxtName.Text.StartsWith(" ") Then
            moCcmTooltip.ShowToolTip(ctxtName, "Courier Name can't start with space.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If moLocCombo.TxtEditCity.Text.Trim.Length > 15 Then
            moCcmTooltip.ShowToolTip(moLocCombo.TxtEditCity, "Length of city is greater than 15.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If moLocCombo.TxtEditState.Text.Trim.Length > 20 Then
            moCcmTooltip.ShowToolTip(moLocCombo.TxtEditState, "Length of state is greater than 20.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If moLocCombo.TxtEditCountry.Text.Trim.Length > 20 Then
            moCcmTooltip.ShowToolTip(moLocCombo.TxtEditCountry, "Length of country is greater than 20.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        ' The address-order and pincode checks come last, after all the text and length rules have
        ' passed.
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then Return False
        If Not PinCodeValidation(ntxtPincode) Then Return False

        Return True
    End Function
#End Region

#Region " Interface implementation "

#Region " ILDccmOperation Implementations"
    ''' <summary>
    ''' Sequence 3 returns only firm, code, name and the three address columns, which is what Find
    ''' searches. Every other value, including the default 2, adds city, pincode, state and country.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq = 3 Then
            Return "select tblcourier.cfirmnumber as ""FirmNumber"",        ccouriercode as ""Code"",        trim(ccouriername) as ""Name"",        trim(ccourieraddress1) as ""Address1"",        trim(ccourieraddress2) as ""Address2"",        trim(ccourieraddress3) as ""Address3""   from tblcourier@cmldlink "
        Else
            Return "select tblcourier.cfirmnumber as ""FirmNumber"",        ccouriercode as ""Code"",        trim(ccouriername) as ""Name"",        trim(ccourieraddress1) as ""Address1"",        trim(ccourieraddress2) as ""Address2"",        trim(ccourieraddress3) as ""Address3"",        ccouriercity as ""City"",        ncourierpincode as ""Pincode"",       ccourierstate  as ""State""  ,       ccouriercountry as ""Country""   from tblcourier@cmldlink "
        End If
    End Function

    ''' <summary>
    ''' Browse appends this clause to the display query, and Find hands it to the search form.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String
        Return "order by ccouriercode"
    End Function

    ''' <summary>
    ''' Takes code and firm from the focused all-data row and locates the same record, doubling
    ''' quotes as in the row-click handler.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim focussedDataRow As DataRow
        Dim lcCode As String
        Dim lcFindStr, lcfirmnumber As String
        focussedDataRow = grVWAllData.GetFocusedDataRow
        lcCode = focussedDataRow("Code").ToString
        lcfirmnumber = focussedDataRow("FirmNumber").ToString
        lcFindStr = String.Format("Code ='{0}'", lcCode.Replace("'", "''"))
        FindIndex(lcFindStr, lcfirmnumber, True, True)
    End Sub

    ''' <summary>
    ''' Grouping by code yields one entry per courier, even when the code exists for several firms.
    ''' </summary>
    Public Overloads Overrides Sub FillDNFillDisplay()
        Dim Query As String, lccolumn() As String
        Query = " select  ccouriercode as ""Code""  from tblcourier@cmldlink  group by ccouriercode order by ccouriercode "
        lccolumn = New String() {"Code"}
        FillDNFillDisplay(Query, lccolumn, chkCboEditFirmNo)
    End Sub
    ''' <summary>
    ''' The firm grid is emptied and the firm selector is cleared and focused, so the firms for a
    ''' new courier are picked first.
    ''' </summary>
    Public Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        Me.ctxtCode.Enabled = True
        grconFirmDetails.DataSource = Nothing

        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    ''' <summary>
    ''' The browse form returns comma-separated values. The code reads the firm number from the
    ''' first element and the code from the second.
    ''' </summary>
    Public Sub OnBrowse()
        Dim lcWidth As String = String.Empty            'To store various column width of browse
        Dim lcInputString As String = String.Empty      'To store various input string for finding
        Dim lcBrowseQuery As String                     'To store query for browse
        Dim lcReturnString() As String                  'Array for storing return string
        lcBrowseQuery = GetDisplayQuery()
        lcWidth = "100,100,300,100"
        lcInputString = "cfirmnumber,ccouriercode,ccouriername "
        Dim loBrowse As New FrmCommonBrowse
        With loBrowse
            .pcBrowFormCap = "Browse : " & Me.Text
            .pcBrowQuery = (lcBrowseQuery & Me.GetOrderBy)
            .pcColWidth = lcWidth
            .pcBrowseInputString = lcInputString
            .mbmultivalue = True
            .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then Exit Sub
        End With
        lcReturnString = Split(loBrowse.pcBrowRetString, ",")
        Dim lcFindStr As String
        If lcReturnString.Count > 0 Then
            lcFindStr = String.Format("CODE='{0}'", lcReturnString(1))
            FindIndex(lcFindStr, lcReturnString(0), True, False)
        End If
    End Sub

    ''' <summary>
    ''' Search fields are label§column pairs separated by ¥. The result is also split on ¥, into
    ''' firm number then code.
    ''' </summary>
    Public Sub OnFind()
        Dim lcWidth As String = String.Empty            'To store column width of search return String
        Dim lcInputString As String = String.Empty      'To store various string to search from in query
        Dim lcQuery As String = String.Empty            'To store query for search
        Dim lcOrderby As String = String.Empty          'To store orderby String
        Dim lcReturnString() As String
        lcQuery = GetDisplayQuery(3)
        lcInputString = "LD-FirmNumber§tblcourier.cfirmnumber¥LD-CourierCode§tblcourier.ccouriercode¥LD-CourierName§tblcourier.ccouriername "
        lcWidth = "100,100,200,50"
        lcOrderby = GetOrderBy()
        Dim loSearch As New frmCommonSearch
        loSearch.pcSearchFormCap = "Find : LD" & " - " & Me.Text
        With loSearch
            .Height = 348
            .SearchSQL = lcQuery
            .pcColWidth = lcWidth
            .OrderBy = lcOrderby
            .SearchFiledsList = lcInputString
            .ShowDialog(Me)
        End With
        lcReturnString = Split(loSearch.pcSearchRetString, "¥")
        ' Both elements are needed, so an empty or single-field result leaves the current record
        ' unchanged.
        If lcReturnString.Count > 1 Then
            FindIndex(String.Format("CODE='{0}'", lcReturnString(1)), lcReturnString(0), True, False)
        End If

    End Sub

    ''' <summary>
    ''' Runs the procedure with whatever mode mCucat already holds, without ValidateOnSave. The
    ''' screen is reset, and any returned message shown, only when the call succeeds.
    ''' </summary>
    Public Sub OnDelete()
        Dim lcMessage As String
        lcMessage = String.Empty
        If CallProcedure(lcMessage) Then
            CommonAfterOperation(grVwFirmDetails)
            If Not lcMessage.Equals(String.Empty) Then ZensatroShowMessage(lcMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    ''' <summary>
    ''' Yes validates and saves, No discards the changes through CommonAfterOperation, and any other
    ''' answer leaves the form in its current mode. When the procedure returns no text, "Saved
    ''' Successfully." is shown instead.
    ''' </summary>
    Public Sub OnSave()
        Dim lcMessage As String
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If Not ValidateOnSave() Then Exit Sub
            lcMessage = String.Empty
            If Not CallProcedure(lcMessage) Then Exit Sub
            ZensatroShowMessage(IIf(lcMessage.Equals(String.Empty), "Saved Successfully.", lcMessage), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        End If
    End Sub

    ''' <summary>
    ''' The code and the firm selector are locked while editing. Only the other fields and the firm
    ''' grid selection can change.
    ''' </summary>
    Public Sub OnEdit()

        With Me
            .ctxtCode.Enabled = False
            .grVwFirmDetails.OptionsBehavior.Editable = True
            .chkCboEditFirmNo.Enabled = False
            .ctxtName.Focus()
        End With
    End Sub

    Public Sub OnExcel()
    End Sub

    Public Sub OnRefresh()
    End Sub
#End Region

#Region " MDI Interface "

    ''' <summary>
    ''' Each toolbar operation below simply forwards to the matching On method. Exit and Refresh do
    ''' nothing.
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
    ''' Assigns DpShown three times in order: LD with this instance, then CDSL and NSDL, both with
    ''' the FrmCDSLCourierMaster type.
    ''' </summary>
    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.LD, Me)
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, GetType(FrmCDSLCourierMaster))
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, GetType(FrmCDSLCourierMaster))
    End Sub

    ''' <summary>
    ''' Switching depository reruns the full initialisation, including a new location trio and a
    ''' refill of the code list.
    ''' </summary>
    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        OnInitialise()
    End Sub

    ''' <summary>
    ''' Supplies the add, edit and delete role names that are checked for this form's operations.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("LdCourierAdd", "LdCourierEdit", "LdCourierDel", Me)
    End Function
#End Region

#End Region
End Class
