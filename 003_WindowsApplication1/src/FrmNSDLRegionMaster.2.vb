' Maintains NSDL region master records, where each region code can belong to several firm numbers
' and carries a name, address, city, pin, state and zonal code. Records are located through the
' navigator, the all-data grid, the browse dialog or the search dialog, which all end in FindIndex
' with a region-code filter and a firm number; DisplayRecord then re-queries that code and fills
' the controls. Add, edit and delete run through the interface handlers, and saves and deletes go
' to one stored procedure with mCucat as the action. The zonal lookup is rebuilt from the firms
' checked in chkCboEditFirmNo. Option Compare Text makes the = string comparisons below
' case-insensitive, so mCucat = "I" also matches "i".
Option Compare Text

Imports CCMDPBase
Imports System.Data.OracleClient
Imports System.Data.SqlClient
Imports CCMService.Entity
Imports NSDL_Operations.NSDL_Con_Operations

Public Class FrmNSDLRegionMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IChangeDepository, IOperationRole,IMenuDetails

#Region "GlobalVariable/Constructor"

    ''' <summary>
    ''' Created in OnInitialise and replaced on every call to it; DisplayRecord and CallProcedure
    ''' read and write the state through its TxtEditState, so both need OnInitialise to have run
    ''' first.
    ''' </summary>
    Private moLocTrio As LocationTrio = Nothing     '& obj of Location Functions writtend in one Class LocationTrio
    'Constructor
    Public Sub New()
        MyBase.New()
        '& This call is required by the Windows Form Designer
        Me.InitializeComponent()
        '& Add any initialization after the InitializeComponent() call.
        Call OnInitialise()
    End Sub

#End Region
    '& Constructor with current Dp
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        MyBase.New()
        InitializeComponent()
        ' Same steps as the parameterless constructor, except that the passed DpDetail goes to
        ' AssignCurrentDp before OnInitialise builds the lists.
        AssignCurrentDp(pCurrentDp)
        OnInitialise()
    End Sub

    ''' <summary>
    ''' Lnstr is a row index into moDataTable and also sets the navigator position; pFirmNo chooses
    ''' among the rows that share one region code, one row per firm.
    ''' </summary>
    Public Overloads Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then Exit Sub

        Dim moDatarowsDisplay As DataTable
        Dim lcSqlQuery As String = GetDisplayQuery()

        If moDataTable.Rows.Count > 0 Then
            ' Single quotes are doubled so the code stays one SQL literal: a code O'K becomes
            ' 'O''K'.
            lcSqlQuery += " where CROCODE = '" & Convert.ToString(moDataTable.Rows(Lnstr)("RegionCode")).Replace("'", "''") & "'"
        End If


        ' Controls are cleared before the query runs, so if the query returns no rows the form is
        ' left blank.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        moDatarowsDisplay = generalmodule.GetDataTable(lcSqlQuery)
        If moDatarowsDisplay.Rows.Count = 0 Then
            Exit Sub
        End If

        Try
            Dim lnIndex As Integer = 0
            If pFirmNo IsNot Nothing Then
                ' Picks the first row whose FirmNumber equals pFirmNo; if none matches, lnIndex
                ' stays 0 and the first firm's row is shown.
                Dim drcurrentRow = (From dtrow In moDatarowsDisplay.Rows _
                                Where DirectCast(dtrow, DataRow).Item("FirmNumber") = pFirmNo _
                                Select dtrow).ToList
                If drcurrentRow.Count > 0 Then lnIndex = moDatarowsDisplay.Rows.IndexOf(drcurrentRow(0))
            End If
            ctxtRegionCode.Text = CheckForNull(Of String)(moDatarowsDisplay.Rows(lnIndex)("RegionCode"))
            ctxtRegionName.Text = CheckForNull(Of String)(moDatarowsDisplay.Rows(lnIndex)("RegionName"))
            ctxtAdd1.Text = CheckForNull(Of String)(moDatarowsDisplay.Rows(lnIndex)("Address1"))
            ctxtAdd2.Text = CheckForNull(Of String)(moDatarowsDisplay.Rows(lnIndex)("Address2"))
            ctxtAdd3.Text = CheckForNull(Of String)(moDatarowsDisplay.Rows(lnIndex)("Address3"))
            ctxtCity.Text = CheckForNull(Of String)(moDatarowsDisplay.Rows(lnIndex)("City"))
            ntxtPinCode.Text = CheckForNull(Of Integer)(moDatarowsDisplay.Rows(lnIndex)("PinCode"))
            moLocTrio.TxtEditState.Text = CheckForNull(Of String)(moDatarowsDisplay.Rows(lnIndex)("State"))
            FillAndSetDpDetails(moDatarowsDisplay.Rows(lnIndex)("FirmNumber"))
            ' FillZonalCode sets leZonalCode.EditValue to Nothing and rebinds its source, so it
            ' must run before the zonal code is assigned on the next line, or that value would be
            ' wiped.
            FillZonalCode(chkCboEditFirmNo.EditValue)
            leZonalCode.EditValue = CheckForNull(Of String)(moDatarowsDisplay.Rows(lnIndex)("ZonalCode"))
            SetSelect(moDatarowsDisplay, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)
            ' Moves the all-data grid to the same region code and firm.
            FocusProperRow_GrvAlldata("RegionCode", ctxtRegionCode.Text, pFirmNo, Nothing, Nothing)
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' Runs on success and on a caught exception alike, so the query table is always
            ' released.
            moDatarowsDisplay.Dispose()
            moDatarowsDisplay = Nothing
        End Try
    End Sub

#Region "Private Function/Procedure(s)"

    ''' <summary>
    ''' Order matters: the LocationTrio must exist before SetLocationLength touches its state box,
    ''' and the navigator list is filled last. ChangeCurrentDp runs this again.
    ''' </summary>
    Private Sub OnInitialise()
        mnuBarAutomate.mnuParentFrm = frmMenu.mnuNSDLRegionMaster
        moLocTrio = New LocationTrio(LayCtrlRegion, Nothing, layitemState, Nothing, Depository.NSDL)
        SetLocationLength()
        OnInitialiseChild()
        FillDNFillDisplay()
    End Sub


    Private Sub SetLocationLength()
        moLocTrio.TxtEditState.Properties.MaxLength = 25
    End Sub

    ''' <summary>
    ''' Maps the controls to the base slots and sets the code-existence settings before binding the
    ''' firm grid and registering the controls for validation against CDSLRegion.
    ''' </summary>
    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        AssignForCodeExists()
        LayCtrlRegion.StyleController = StyleController
        FillFirmDetails(Nothing, Nothing)
        '& Asssign Information To ControlInfo Class for Validation
        ControlInfo.AssignControlInfo(Of CDSLRegion)(Me)
    End Sub

    Private Sub AssignForEventHandler()
        '& Structure to used for forming Common Logic
        TxtCode = ctxtRegionCode
        TxtName = ctxtRegionName
        RepChkEdit = RepChkSelect
        ' Links this form's region code, name, select check and firm combo to the common slots
        ' that shared logic works through.
        chkCboEditFirmNo = chkCboEditFirmNo
    End Sub

    Private Sub AssignForCodeExists()
        '& Call the Validation as soon as Control it Left
        moCodeExistStruct.CodeColumnName = "CROCODE "
        moCodeExistStruct.TableName = "tblromast@cmnsdllink "
        moCodeExistStruct.NameShown = "Region"
    End Sub

    Private Sub OnLoad_CDSLRegion()
        '& Load Time Initialization
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub


    ''' <summary>
    ''' pcDpId is a comma-separated list of firm numbers; when it is Nothing, the list is taken from
    ''' the current firm selection instead.
    ''' </summary>
    Private Sub FillZonalCode(Optional ByVal pcDpId As String = Nothing)
        Dim lcZonalCodeQuery As String
        lcZonalCodeQuery = " select  tblzomast.CZOCODE, TRIM(TBLZOMAST.CZONAME) AS CZONAME  " & _
                            " from tblzomast@cmnsdllink "
        Dim lcFirmNumber As String = String.Empty
        If pcDpId IsNot Nothing Then
            lcFirmNumber = pcDpId
        Else
            lcFirmNumber = GetFirmNumber_RegionMast()
        End If
        If Not lcFirmNumber.Equals(String.Empty) Then
            ' With no firms selected there is no where or having clause, so every zone from the
            ' zone master is offered.
            lcZonalCodeQuery += " where nfirmnumber in  (" & lcFirmNumber & ") "
        End If
        lcZonalCodeQuery += " group by czocode, czoname "

        If Not lcFirmNumber.Equals(String.Empty) Then
            ' Keeps only the zones defined for every selected firm. For firms "3,7", the where
            ' clause keeps both firms' rows and the having clause requires count(*) = 2, so a zone
            ' present for firm 3 alone is dropped. This relies on one row per zone per firm.
            lcZonalCodeQuery += " having count(*) = " & lcFirmNumber.Split(","c).Count.ToString
        End If
        ' The old value is cleared so a zone that is no longer in the filtered list can't stay
        ' selected.
        leZonalCode.EditValue = Nothing
        leZonalCode.Properties.DataSource = generalmodule.GetDataTable(lcZonalCodeQuery).AsDataView

    End Sub

    ''' <summary>
    ''' Returns True with the procedure's message in lcReturnMsg on success. On failure it has
    ''' already shown the message itself, so callers only show it on the True path.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        'Attempt to add/Update/Delete Data by calling Stored Procedure
        Dim aList As New ArrayList
        With aList
            ' Each parameter is a name followed by ¥-separated markers and the value; OResult is
            ' the one that differs from the rest, and iuact carries mCucat, which picks the
            ' operation.
            .Add("OResult¥O¥C¥")
            .Add("iuact¥I¥C¥" & mCucat)
            .Add("icfirmnumber¥I¥C¥" & Firms)
            .Add("icrocode¥I¥C¥" & ctxtRegionCode.Text)
            .Add("icroname¥I¥C¥" & ctxtRegionName.Text)
            .Add("icaddress1¥I¥C¥" & ctxtAdd1.Text)
            .Add("icaddress2¥I¥C¥" & ctxtAdd2.Text)
            .Add("icaddress3¥I¥C¥" & ctxtAdd3.Text)
            .Add("icstate¥I¥C¥" & moLocTrio.TxtEditState.Text.Trim)
            .Add("iccity¥I¥C¥" & ctxtCity.Text)
            .Add("icpin¥I¥C¥" & ntxtPinCode.Text)
            .Add("iczocode¥I¥C¥" & leZonalCode.EditValue)
        End With
        Dim lvReturnValue As Object
        lvReturnValue = ModDataCall.LD_ExecProcedure("Zensatro.SP_NSDLRegionMaster", aList, gcUserId, gcUserPass, gcDataString(0), 1L)
        ' A reply starting with "99" is success, and the text after those two characters is
        ' trimmed into the message ("99 Record saved" gives "Record saved"); any other reply is
        ' shown whole and False is returned.
        If lvReturnValue.Substring(0, 2) = "99" Then lcReturnMsg = lvReturnValue.Substring(2, lvReturnValue.Length - 2).Trim Else lcReturnMsg = lvReturnValue : ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me) : Return False
        Return True

    End Function

    ''' <summary>
    ''' pControl is late-bound and only needs a Text property; text that is empty after trimming
    ''' shows the message as a tooltip on that control and fails.
    ''' </summary>
    Private Function ValidateOnSave_Common(ByVal pControl As Object, ByVal pcMsg As String) As Boolean
        If pControl.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pControl, pcMsg, System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False
        Else
            Return True
        End If

    End Function


    ''' <summary>
    ''' Checks stop at the first failure so only one tooltip shows; the code-exists check runs only
    ''' after the region code is known not to be blank.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        '#/-Logic for All Validation Should be Listed Here
        If Not ValidateOnSave_Common(chkCboEditFirmNo, "Select Dp Id To Save. ") Then Return False
        If Not ValidateOnSave_Common(leZonalCode, "Zonal Code cannot be blank. ") Then Return False
        If Not ValidateOnSave_Common(ctxtRegionCode, "Region Code cannot be blank. ") Then Return False
        If Not CheckCodeExist(Nothing) Then Return False
        If Not ValidateOnSave_Common(ctxtRegionName, "Region Name cannot be blank. ") Then Return False
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then Return False
        Return True
    End Function

    Private Function GetFirmNumber_RegionMast() As String
        Dim mStrFirms As String = GetFirmNumber(",", mCucat)
        If mStrFirms.Equals(String.Empty) Then
            Return String.Empty
        Else
            ' Drops everything from the last comma, so "3,7," becomes "3,7", which is ready for
            ' the in (...) list in FillZonalCode.
            mStrFirms = mStrFirms.Substring(0, mStrFirms.LastIndexOf(","))
        End If
        Return mStrFirms
    End Function


    ''' <summary>
    ''' Guard for the zonal lookup: the zones depend on the selected firms, so with none selected it
    ''' warns and returns False.
    ''' </summary>
    Private Function CheckDpId_Blank() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select DpId(s) First for Zonal selection. ", Nothing, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False
        Else
            Return True
        End If

    End Function

#End Region


#Region "Overridden Function(s)/Procedure(s)"

    ''' <summary>
    ''' Query 3 feeds the search dialog and joins the zone master on both firm number and zone code
    ''' to add the zonal name. The default query returns the full address columns, and its aliases
    ''' are the column names DisplayRecord reads.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq.Equals(3) Then
            Return " select tblcompany.cdpid      as ""Dp Id"",       tblromast.czocode     as ""ZonalCode"",       tblzomast.czoname     as ""ZonalName"",       tblromast.crocode     as ""RegionCode"",       tblromast.croname     as ""RegionName"",       tblromast.nfirmnumber as ""FirmNumber""  from tblromast@cmnsdllink  inner join tblzomast@cmnsdllink on tblzomast.nfirmnumber = tblromast.nfirmnumber            and tblzomast.czocode = tblromast.czocode  inner join tblcompany@cmnsdllink  on tblcompany.nfirmnumber = tblromast.nfirmnumber "
        Else
            Return " select tblcompany.cdpid      as ""Dp Id"",       tblromast.czocode     as ""ZonalCode"",       tblromast.crocode     as ""RegionCode"",       tblromast.croname     as ""RegionName"",       tblromast.caddress1   as ""Address1"",       tblromast.caddress2   as ""Address2"",       tblromast.caddress3   as ""Address3"",       tblromast.ccity       as ""City"",       tblromast.cpin        as ""PinCode"",       tblromast.cstate      as ""State"",       tblromast.nfirmnumber as ""FirmNumber""  from tblromast@cmnsdllink  inner join tblcompany@cmnsdllink  on tblcompany.nfirmnumber = tblromast.nfirmnumber "
        End If

    End Function

    Public Overrides Function GetOrderBy() As String
        Return " order by CROCODE "
    End Function

    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim drcurrentRow As DataRow
        Dim lcCode As String
        Dim lcFirmNumber As String
        drcurrentRow = grVWAllData.GetFocusedDataRow()
        lcCode = drcurrentRow("RegionCode").ToString()
        lcFirmNumber = drcurrentRow("FirmNumber").ToString()
        ' The same quote doubling as in DisplayRecord; the firm number goes along so the right
        ' firm's row of a shared code is focused.
        FindIndex(String.Format("RegionCode ='{0}'", lcCode.Replace("'", "''")), lcFirmNumber, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim lcSqlQuery As String
        ' group by gives one navigator entry per region code even when several firms share it;
        ' DisplayRecord then resolves the firm.
        lcSqlQuery = " select crocode as ""RegionCode"" from TBLROMAST@cmnsdllink  group by crocode order by CROCODE "
        Dim mstrArr() As String = {"RegionCode"}
        FillDNFillDisplay(lcSqlQuery, mstrArr, chkCboEditFirmNo)
    End Sub

#End Region

#Region "Control Events"

    Private Sub FrmCDSLRegionmaster_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub


    Private Sub FrmCDSLRegionmaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call OnLoad_CDSLRegion()
    End Sub


    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then Exit Sub
        ' Rows whose Select cell is "0" are ignored; Equals compares exactly and is not affected
        ' by Option Compare Text.
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then Exit Sub ' user can check UnCheck only if Add

        '&If Command is IEU Than FindIndex
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim lcFirmNumber = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim lcRegcode As String = ctxtRegionCode.Text
        FindIndex(String.Format("RegionCode ='{0}'", lcRegcode.Replace("'", "''")), lcFirmNumber, False, True)
    End Sub

    Private Sub chkCboEditDPID_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        ' Each time the firm dropdown closes, the zones are rebuilt for the new selection.
        FillZonalCode(Nothing)
    End Sub

    Private Sub leZonalCode_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles leZonalCode.Popup
        ' Only warns; the popup still opens.
        CheckDpId_Blank()
    End Sub

    Private Sub leZonalCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leZonalCode.KeyDown
        If Not (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) Then Exit Sub
        ' Up and Down would step through zones without opening the list, so they are swallowed
        ' while no firm is selected.
        If Not CheckDpId_Blank() Then e.Handled = True
    End Sub

    Private Sub leZonalCode_Properties_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles leZonalCode.Properties.MouseWheel
        ' The wheel is left alone while the popup is open so the list can scroll; when it is
        ' closed, the wheel would change the value, so it is blocked like the arrow keys.
        If leZonalCode.IsPopupOpen Then Exit Sub
        If Not CheckDpId_Blank() Then DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
    End Sub


    Private Sub ntxtPinCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtPinCode.Validating
        ' Skipped in mode "R". Otherwise a blank pin, or one shorter than 6 characters such as
        ' "4000", cancels validation and keeps focus in the box; "400001" passes. Longer values
        ' are not checked here.
        If mCucat = "R" Then Exit Sub
        If Me.ntxtPinCode.Text = "" Then
            moCcmTooltip.ShowToolTip(ntxtPinCode, "Pincode Cannot be left Blank.", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
            e.Cancel = True
            Exit Sub
        Else
            If Me.ntxtPinCode.Text.Length < 6 Then

                moCcmTooltip.ShowToolTip(ntxtPinCode, "Pincode length should be 6 digit long .", Nothing, CType(8, DevExpress.Utils.ToolTipLocation), True)
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    Private Sub ctxtAdd1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtAdd1.KeyPress
        Dim cus As New clsValidate.CustomValidationRule
        ' Each key is checked against the rule named in the control's Tag; a rejected key is
        ' replaced with ChrW(0) so it never reaches the text. The City, State and the other
        ' address handlers below follow the same pattern.
        Dim b As Boolean = cus.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
        If b = False Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub ctxtAdd2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtAdd2.KeyPress
        Dim cus As New clsValidate.CustomValidationRule
        Dim b As Boolean = cus.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
        If b = False Then
            e.KeyChar = ChrW(0)
        End If
    End Sub


    Private Sub ctxtAdd3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtAdd3.KeyPress
        Dim cus As New clsValidate.CustomValidationRule
        Dim b As Boolean = cus.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
        If b = False Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub ctxtCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtCity.KeyPress
        Dim cus As New clsValidate.CustomValidationRule
        Dim b As Boolean = cus.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
        If b = False Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub ctxtState_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtState.KeyPress
        Dim cus As New clsValidate.CustomValidationRule
        Dim b As Boolean = cus.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
        If b = False Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

#End Region

#Region "Form Operation Events"

    Private Sub OnSave()
        ' msgBoxResult is read from the menu bar. Yes validates, runs the procedure and then
        ' resets; No discards the changes but still resets through CommonAfterOperation; Cancel
        ' leaves the form in its current mode.
        If mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Yes Then
            If Not ValidateOnSave() Then Exit Sub
            Dim lcRetMessage As String = String.Empty
            If Not CallProcedure(lcRetMessage) Then Exit Sub
            ' Only the success message is shown here, since CallProcedure has already shown any
            ' failure.
            ZensatroShowMessage(lcRetMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub

    Private Sub OnAdd()
        '& Enable Required Control While ADD
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtRegionCode.Enabled = True
        ' Clears the firm grid and the checked firms before the zones are rebuilt, so the zonal
        ' list reflects an empty selection.
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        '& strcuturing Zonal as per DpId 
        FillZonalCode(Nothing)
    End Sub

    Private Sub OnBrowse()
        Dim lcSqlQuery As String = GetDisplayQuery() & GetOrderBy()

        Dim lobrowse As New FrmCommonBrowse
        With lobrowse
            .pcBrowFormCap = "Browse : " & Me.Text
            ' Nine widths, one for each of the nine fields in pcBrowseInputString.
            .pcColWidth = "80,80,150,100,100,100,80,80,80"
            .Width = 1000
            .pcBrowQuery = lcSqlQuery
            .pcBrowseInputString = "nfirmnumber,czocode,czoname,caddress1,caddress2,caddress3,cstate,ccity,cpin"
            .mbmultivalue = True
            AddHandler lobrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)
            ' A Nothing return means the dialog was dismissed; the handler is detached on this
            ' path and on the normal path below, so it never stays attached to a disposed dialog.
            If .pcBrowRetString Is Nothing Then
                RemoveHandler lobrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
                .Dispose()
                Exit Sub
            End If
        End With

        Dim mcBrowseFilterString() As String = Split(lobrowse.pcBrowRetString, ",")
        If mcBrowseFilterString.Count > 0 Then

            ' FirmNumber and RegionCode are read from the browse grid's focused row rather than
            ' from the return string.
            Dim lcFirmNumber = lobrowse.grvwBrowse.GetRowCellValue(lobrowse.grvwBrowse.FocusedRowHandle, "FirmNumber")
            Dim lcCode = lobrowse.grvwBrowse.GetRowCellValue(lobrowse.grvwBrowse.FocusedRowHandle, "RegionCode")
            Dim lcDocFilterstr As String = " RegionCode = '" & Convert.ToString(lcCode).Replace("'", "''") & "'"
            FindIndex(lcDocFilterstr, lcFirmNumber, True, False)

        End If
        RemoveHandler lobrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        lobrowse.Dispose()
        lobrowse = Nothing
    End Sub

    Private Sub OnFind()
        'Query for Details Grid
        '-------------------------
        Dim lcSqlQuery As String = GetDisplayQuery(3)

        'Call Common Search with Where Clause(Saerch String or Tree String no Data Display )
        Dim lofind As New frmCommonSearch
        lofind.pcSearchFormCap = "Search :" & Me.Text
        Dim lcFindFilterString As String

        With lofind
            .pcColWidth = "80,80,150,80,80,80"
            .Height = 348
            .Width = 850
            .SearchSQL = lcSqlQuery
            .OrderBy = GetOrderBy()
            '& make Code - Name together as code displayed
            .SearchFiledsList = "LD-DP ID§tblcompany.ndpid¥LD-Zonal Code§tblromast.CZOCODE¥LD-Zonal Name§tblzomast.Czoname¥LD-Region Code§tblromast.CROCODE¥LD-Region Name§tblromast.CRONAME "
            AddHandler lofind.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)
        End With
        Dim mcSearchFilterString() As String
        ' The returned fields follow the columns of query 3: index 3 is RegionCode and index 5 is
        ' FirmNumber. An empty or missing return splits into a single element, so Count > 1 means
        ' a row was picked.
        mcSearchFilterString = Split(lofind.pcSearchRetString, "¥")
        If mcSearchFilterString.Count > 1 Then
            lcFindFilterString = " RegionCode = '" & mcSearchFilterString(3).Replace("'", "''") & "'"
            FindIndex(lcFindFilterString, mcSearchFilterString(5), True, False)
        End If
        RemoveHandler lofind.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        lofind.Dispose()
        lofind = Nothing

    End Sub

    Private Sub OnDelete()
        Dim lcRetMessage As String = String.Empty
        ' The same stored procedure as save, with mCucat carrying the delete action; on failure
        ' the message was already shown, and on success the grid is reset before the message
        ' appears.
        If CallProcedure(lcRetMessage) Then
            CommonAfterOperation(grVwFirmDetails)
        Else
            Exit Sub
        End If
        If Not lcRetMessage.Equals(String.Empty) Then
            ZensatroShowMessage(lcRetMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If

    End Sub

    Private Sub OnEdit()
        '& Enable Require Control for Edit As Per User Rights
        ctxtRegionCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        leZonalCode.Enabled = False
        ctxtRegionName.Focus()

    End Sub

#End Region


#Region "Interface Implementation"

    '& Common OPeration and Shortcut Key Control for Forms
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
   
    '& Change depository related operation

    Private Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        ' This form always works against the NSDL depository.
        DpShown = New CCMDPBase.DpDetail(Depository.NSDL, Me)
    End Sub

    Private Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        ' Rebuilds everything through OnInitialise, including a new LocationTrio and a refilled
        ' navigator list.
        OnInitialise()
    End Sub

    '& Operation Role to Attach Form with Common Role Form
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Permission keys that tie add, edit and delete for this form to the common role setup.
        Return New CCMRole("nsdlRegionMasterAdd", "nsdlRegionMasterEdit", "nsdlRegionMasterDel", Me)
    End Function


   #End Region

    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' The same menu item that OnInitialise assigns to mnuParentFrm.
            Return frmMenu.mnuNSDLRegionMaster

        End Get

    End Property

End Class
