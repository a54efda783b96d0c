' Maintains CDSL group master records: the group's code, name, address and contact details, plus a
' grid of the firms linked to the group. Menu commands arrive through the IZensatroOperation
' methods and are passed to private handlers for add, edit, browse, find, delete and save. Browse,
' find, grid clicks and focused-row changes all end in FindIndex, given a "Group_Code = '...'"
' filter and a firm code. DisplayRecord builds a query with getCDSLGroupMaster, loads it with
' FillDbData and fills the text boxes and firm grid from one chosen row. Save and delete both go
' through CheckDuplicate, which sends prefixed field strings to LDDataAddEditLogic and splits its
' tab-separated reply. SetupReq must run after InitializeComponent, because later code reads the
' text boxes of the moLoc it creates.
Option Compare Text
Imports TORVEDOR.clsCDSLMasterdetails
Imports CCMService.Common
Imports TORVEDOR

Public Class FrmCDSLGroupMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation
    Implements IChangeDepository
    Implements IOperationRole
    ''' <summary>
    ''' Builds every query string on this form; the second argument of getCDSLGroupMaster selects
    ''' the query mode (1, 2 or 3).
    ''' </summary>
    Dim moCdslmasterdtls As New clsCDSLMasterdetails
    ''' <summary>
    ''' Stays Nothing until SetupReq runs; DisplayRecord and CheckDuplicate read its state and
    ''' country boxes, so they would throw before setup.
    ''' </summary>
    Dim moLoc As LocationTrio = Nothing

#Region " Windows Form Designer generated code "

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SetupReq()

    End Sub
    ''' <summary>
    ''' The depository is assigned before SetupReq, so setup runs with pCurrentDp already in place.
    ''' </summary>
    Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
#Disable Warning BC42016 ' Conversion from 'DPBase.Depository' to 'Integer'.
        Me.AssignCurrentDp(pCurrentDp)
#Enable Warning BC42016 ' Conversion from 'DPBase.Depository' to 'Integer'.
        SetupReq()

    End Sub

#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#End Region


#Region "Disp Fun"
    ''' <summary>
    ''' Lnstr indexes moDataTable to pick a group; the mode 2 query for that group can return one
    ''' row per firm (GPCode), and pFirmNo chooses which row fills the fields. For example, with
    ''' pFirmNo "F2" and result rows for F1 then F2, row 1 is used; with no match or no pFirmNo, row
    ''' 0 is used.
    ''' </summary>
    Public Overloads Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional pFirmNo As String = Nothing)
        ' Without this exit, an empty table would make Rows(Lnstr) throw.
        If moDataTable.Rows.Count = 0 Then Exit Sub
        ' This unfiltered query is replaced at once below, because the row count is known to be
        ' positive at that point.
        Dim lcQuery As String = GetDisplayQuery(2)
        Dim loDs As DataTable

        If moDataTable.Rows.Count > 0 Then
            Dim lcResultGroup As Object = moDataTable.Rows(Lnstr).Item("Group_Code")
            lcQuery = moCdslmasterdtls.getCDSLGroupMaster(CompanyCode, 2, lcResultGroup, EncryptionMode)
        End If
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)

        loDs = FillDbData(lcQuery, EncryptionMode)
        ' An empty result fills nothing, so the cleared controls stay blank.
        If loDs.Rows.Count = 0 Then
        Else
            Try
                Dim lnRowCount As Integer = 0
                Dim loSelectedRows As List(Of Object)
                If pFirmNo IsNot Nothing Then
                    Dim al = From loDRow In loDs.Rows
                             Where
                                 loDRow.Item("GPCode") = pFirmNo

                    loSelectedRows = al.Select(Function(x) x).ToList
                    If loSelectedRows.Count > 0 Then
                        lnRowCount = loDs.Rows.IndexOf(loSelectedRows(0))
                    End If
                End If

                ' CheckNull guards each column before conversion, so a database null does not
                ' throw here.
                ctxtGroupCode.Text = CType(CheckNull(Of String)(loDs.Rows(lnRowCount).Item("Group_Code")), String)
                ctxtGroupName.Text = CType(CheckNull(Of String)(loDs.Rows(lnRowCount).Item("Group_Name")), String)
                ntxtPhoneNo.Text = CType(CheckNull(Of String)(loDs.Rows(lnRowCount).Item("Phone_No")), String)
                ntxtFaxNo.Text = CType(CheckNull(Of String)(loDs.Rows(lnRowCount).Item("Fax_No")), String)
                ctxtEmailId.Text = CType(CheckNull(Of String)(loDs.Rows(lnRowCount).Item("EmailId")), String)
                ctxtAdd1.Text = CType(CheckNull(Of String)(loDs.Rows(lnRowCount).Item("Group_Add_1")), String)
                ctxtAdd2.Text = CType(CheckNull(Of String)(loDs.Rows(lnRowCount).Item("Group_Add_2")), String)
                ctxtAdd3.Text = CType(CheckNull(Of String)(loDs.Rows(lnRowCount).Item("Group_Add_3")), String)
                ctxtCity.Text = CType(CheckNull(Of String)(loDs.Rows(lnRowCount).Item("City")), String)
                ntxtPinCode.Text = CType(CheckNull(Of String)(loDs.Rows(lnRowCount).Item("Group_Pincode")), String)
                moLoc.TxtEditState.Text = CType(CheckNull(Of String)(loDs.Rows(lnRowCount).Item("State")), String)
                moLoc.TxtEditCountry.Text = CType(CheckNull(Of String)(loDs.Rows(lnRowCount).Item("Country")), String)

                ' Uses the GPCode of the same chosen row, so the firm details match the header
                ' fields.
                Me.FillAndSetDpDetails(CStr(loDs.Rows(lnRowCount).Item("GPCode")))
                ' The firm grid is filled from the whole result, not only the chosen row.
                SetSelect(loDs, grVwFirmDetails)
                If pFirmNo IsNot Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)
                FocusProperRow_GrvAlldata("Group_Code", ctxtGroupCode.Text, pFirmNo, Nothing, Nothing)
                ' Keeps the navigator position in step with the row index that was displayed.
                mnuBarAutomate.DNFillDisplay.Position = Lnstr
            Catch moExcept As Exception
                doErrorLog(moExcept, Me)
            Finally
                ' The Finally block disposes the table whether or not filling succeeded.
                loDs.Dispose()
                loDs = Nothing
            End Try
        End If
    End Sub
 
#End Region

#Region "Display Function "

    ''' <summary>
    ''' Order matters: moLoc is built first because SetupLocInfo uses it. ChangeCurrentDp calls this
    ''' method again, which rebuilds moLoc and refills the navigator.
    ''' </summary>
    Private Sub SetupReq()
        moLoc = New LocationTrio(LayCtrlSubFamily, Nothing, layitemState, layitemCountry, CCMDPBase.Depository.CDSL, Nothing)
        SetupLocInfo()
        mnuBarAutomate.mnuParentFrm = My.Forms.FrmMain.mnuCDSLGroupMaster
        SetupCtrls()
        FillDNFillDisplay()
        FitGrid(grVwFirmDetails)
    End Sub

    Private Sub SetupCtrls()
        SetDpControls()
        SetupCodeExistence()
        Me.LayCtrlSubFamily.StyleController = Me.StyleController
        Dim loChkCboFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
        FillFirmDetails(loChkCboFirmNo, Nothing)
        ExtendedCtrlKeyActn(Of CDSLGroup)(Me)
    End Sub

    Private Sub SetupLocInfo()
        ' Country and state input is capped at 40 characters.
        moLoc.TxtEditCountry.Properties.MaxLength = 40
        moLoc.TxtEditState.Properties.MaxLength = 40
    End Sub

    ''' <summary>
    ''' Hands this form's controls to base-class fields, so shared base logic works on the group
    ''' code and name boxes.
    ''' </summary>
    Private Sub SetDpControls()
        TxtCode = ctxtGroupCode
        TxtName = ctxtGroupName
        RepChkEdit = RepChkSelect
    End Sub

    ''' <summary>
    ''' Names the table, column and label that describe where group codes are stored; CheckCodeExist
    ''' runs during add validation after these are set.
    ''' </summary>
    Private Sub SetupCodeExistence()
        'Mst/CodeExist Properites follow
        moCodeExistStruct.CodeColumnName = "GROUP_CODE"
        moCodeExistStruct.TableName = "CDSL_GROUP_TBL"
        moCodeExistStruct.NameShown = "Group"
    End Sub
 

    ''' <summary>
    ''' The firm grid starts read-only; EditOpt turns editing on.
    ''' </summary>
    Private Sub SetGrInVwProperty()
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub
#End Region

#Region "Frm Save"
    ''' <summary>
    ''' Builds an ArrayList of strings, each tagged with an ft prefix, and sends it with the
    ''' RqCheckdupe action. A reply starting with "True" (any case) is split on tabs and its second
    ''' part becomes msg, e.g. "True&lt;tab&gt;Saved" gives msg "Saved" and returns True. Any other
    ''' reply is shown in full in a message box, left in msg, and the function returns False.
    ''' </summary>
    Private Function CheckDuplicate(ByRef msg As String) As Boolean

        Dim loColFldDta As New ArrayList

        With loColFldDta
            Dim nAddMode As Integer
            Dim nGrpCde As Integer
            Dim nGrpNme As Integer
            Dim nAdd1 As Integer
            Dim nAdd2 As Integer
            Dim nAdd3 As Integer
            Dim nCity As Integer
            Dim nState As Integer
            Dim nCountry As Integer
            Dim nPin As Integer
            Dim nPhone As Integer
            Dim nEmailId As Integer
            Dim nMcu As Integer

            nAddMode = .Add(ftAppendAdd)
            .Add(ftAppendToValues & Firms)
            nGrpCde = .Add(ftAppendFields & "GROUP_CODE=" & ctxtGroupCode.Text)
            nGrpNme = .Add(ftAppendFields & "GROUP_NAME=" & ctxtGroupName.Text)
            nAdd1 = .Add(ftAppendFields & "GROUP_ADD_1=" & ctxtAdd1.Text)
            nAdd2 = .Add(ftAppendFields & "GROUP_ADD_2=" & ctxtAdd2.Text)
            nAdd3 = .Add(ftAppendFields & "GROUP_ADD_3=" & ctxtAdd3.Text)
            ' Trailing and leading spaces are trimmed from this field onward, but the code, name
            ' and address lines above are sent as typed.
            nCity = .Add(ftAppendFields & "GROUP_CITY=" & ctxtCity.Text.Trim)
            nState = .Add(ftAppendFields & "GROUP_STATE=" & moLoc.TxtEditState.Text.Trim)
            nCountry = .Add(ftAppendFields & "GROUP_COUNTRY=" & moLoc.TxtEditCountry.Text.Trim)
            nPin = .Add(ftAppendFields & "GROUP_PINCODE=" & ntxtPinCode.Text.Trim)
            nPhone = .Add(ftAppendFields & "PHONE_NO=" & ntxtPhoneNo.Text.Trim)
            .Add(ftAppendFields & "FAX_NO=" & ntxtFaxNo.Text.Trim)
            nEmailId = .Add(ftAppendFields & "EMAILID=" & ctxtEmailId.Text.Trim)
            nMcu = .Add(ftAppendToValues & mCucat)
            
        End With
        Dim _Result = LDDataAddEditLogic(strDbAction.RqCheckdupe, loColFldDta, gcTableName, gcPrimaryKey, gaEditMode(0), 1)
        Dim SpliMsg() As String
        SpliMsg = Split(_Result, Constants.vbTab)
        If _Result.StartsWith("True", StringComparison.OrdinalIgnoreCase) Then
            SpliMsg = Split(_Result, Constants.vbTab)
            msg = SpliMsg(1).Trim
        Else
            msg = CType(_Result, String)
            Dim lbok As Windows.Forms.DialogResult = LDMsgBox(msg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        msg = SpliMsg(1).Trim()
        Return True
    End Function

    ''' <summary>
    ''' pcRemValue is late-bound, so any control with a Text property works. Text that is empty or
    ''' only spaces shows the tooltip on that control and returns False.
    ''' </summary>
    Private Function FieldValidation(ByVal pcRemValue As Object, ByVal pcRemMsg As String) As Boolean
        If pcRemValue.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pcRemValue, pcRemMsg, Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The checks stop at the first failure, so only one tooltip shows at a time. The firm
    ''' selection is checked first, then the group code and its existence, then the name, the
    ''' address lines and the pin code.
    ''' </summary>
    Private Function FrmvalidationarioincasoofAdd() As Boolean
        If Not FieldValidation(chkCboEditFirmNo, "Firm No. Can't be Empty") Then Return False
        If Not FieldValidation(ctxtGroupCode, "Group Code Can't be Empty") Then Return False
        If Not CheckCodeExist(Nothing) Then Return False
        If Not FieldValidation(ctxtGroupName, "Group Name Can't be Empty") Then Return False
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then Return False
        If Not PinCodeValidation(ntxtPinCode) Then Return False
        Return True
    End Function
#End Region

#Region "Impln for Interface"
    ''' <summary>
    ''' Sequence 3 maps to query mode 1 (used by Find); any other value maps to mode 2 (used by
    ''' Browse and display). Both pass an empty group filter.
    ''' </summary>
    Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcQuery As String
        If lnQuerySeq.Equals(3) Then
            lcQuery = moCdslmasterdtls.getCDSLGroupMaster(CompanyCode, 1, "", EncryptionMode)
        Else
            lcQuery = moCdslmasterdtls.getCDSLGroupMaster(CompanyCode, 2, "", EncryptionMode)
        End If
        Return lcQuery
    End Function

    'Function to get Order by for GrVwAllData in Resp Query
    Overrides Function GetOrderBy() As String

    End Function


    ''' <summary>
    ''' Reads the group code and firm code from the focused row of the all-data grid and redisplays
    ''' through FindIndex. A null focused row, such as when nothing is selected, exits early.
    ''' </summary>
    Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim drFocusedRow As DataRow = Me.grVWAllData.GetFocusedDataRow()
        If drFocusedRow Is Nothing Then Exit Sub

        Dim lcAccnt As String = drFocusedRow("Group_Code").ToString
        Dim lcFirm As String = drFocusedRow("GPCode").ToString

        FindIndex(String.Format("Group_Code = '{0}'", lcAccnt), lcFirm, True, True)
    End Sub

    'To display information in DN Fill
    Overrides Sub FillDNFillDisplay()
        ' Mode 3 query feeds the navigator, which is keyed on Group_Code and tied to the firm
        ' combo.
        Dim lcSearch As String = moCdslmasterdtls.getCDSLGroupMaster(CompanyCode, 3, "", EncryptionMode)
        Dim strFieldNames() As String = {"Group_Code"}
        FillDNFillDisplay(lcSearch, strFieldNames, chkCboEditFirmNo, EncryptionMode)
    End Sub
    Private Sub FrmCdslGroup_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub


    ''' <summary>
    ''' Only makes the firm grid read-only on load; the empty Finally block adds nothing.
    ''' </summary>
    Private Sub FrmCDSLGroupMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetGrInVwProperty()
        Finally

        End Try
    End Sub

#End Region


#Region "Firm Grid"
    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Clicks are ignored on negative row handles, on firms whose IsMapped value is "0", and
        ' while adding or editing. Otherwise the current group is shown again for the clicked
        ' firm.
        If e.RowHandle < 0 Then
        ElseIf grVwFirmDetails.GetRowCellValue(e.RowHandle, "IsMapped").Equals("0") Then
        ElseIf IsInAddOrEditMode Then
        Else
            Dim lnFirm As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "GPCode")
            Dim lnAccnt As String = ctxtGroupCode.Text
            FindIndex(String.Format("Group_Code = '{0}'", lnAccnt), lnFirm, False, True)
        End If
    End Sub

#End Region


    Private Sub ctxtCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtCity.KeyPress
        Dim lcret As Boolean = moCcmValidation.ValidateCharacter(e, True, True)
    End Sub

    ''' <summary>
    ''' Setting Ignore stops the editor's own invalid-value handling, and the custom tooltip is
    ''' shown in its place.
    ''' </summary>
    Private Sub ctxtEmailId_InvalidValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles ctxtEmailId.InvalidValue

        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.Ignore
        moCcmTooltip.ShowToolTip(ctxtEmailId, "Wrong Email Id format", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, False)
    End Sub


#Region "Message Box then save"


    ''' <summary>
    ''' Yes validates the form, runs CheckDuplicate, shows the reply text and resets the form. No
    ''' resets without sending anything. Cancel leaves the form as it is, still in its current mode.
    ''' </summary>
    Private Sub SaveAfterMessBox()
        If mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Yes Then
            If Not FrmvalidationarioincasoofAdd() Then Exit Sub

            Dim lcResult As String = String.Empty
            ' If this fails, CheckDuplicate has already shown the reply, so the method only exits.
            If Not CheckDuplicate(lcResult) Then Exit Sub

            Dim lbok As Windows.Forms.DialogResult = LDMsgBox(lcResult, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Cancel Then
        End If
    End Sub
#End Region

#Region "Menu AddOpt"

    ''' <summary>
    ''' Clears the firm grid and the firm combo and focuses the combo, which is the first field
    ''' FrmvalidationarioincasoofAdd checks.
    ''' </summary>
    Private Sub AddOption()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtGroupCode.Enabled = True
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()

    End Sub
#End Region

#Region "Menu Browse Opt"
    ''' <summary>
    ''' Opens the common browse dialog on the mode 2 query. The DataSourceChanged handler is
    ''' attached only while the dialog runs and is removed on both exit paths. Element 1 of the
    ''' tab-separated return string is the group code, and the firm comes from the focused browse
    ''' row's GPCode.
    ''' </summary>
    Private Sub BrowseMenuOpt()
        Dim lcQuery As String = GetDisplayQuery(2)

        '-- Call First Form.
        Dim lcBrowse As FrmCommonBrowse 'Common Browse
        lcBrowse = New FrmCommonBrowse
        Dim strValues() As String
        With lcBrowse
            .pcBrowFormCap = "Browse " & Me.Text
            .pcColWidth = "100"
            .Width = 1000
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "Group_code , GROUP_NAME"
            .mbmultivalue = True

            AddHandler lcBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)
            ' Nothing is returned when the dialog is closed without a choice, so the method cleans
            ' up and stops.
            If .pcBrowRetString Is Nothing Then
                RemoveHandler lcBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
                lcBrowse.Dispose()
                Exit Sub
            End If
        End With

        strValues = Split(lcBrowse.pcBrowRetString, Constants.vbTab)

        If strValues.Count() > 0 Then
            Dim pk As Object = lcBrowse.grvwBrowse.GetRowCellValue(lcBrowse.grvwBrowse.FocusedRowHandle, "GPCode")
            Dim strString As String = "Group_Code = '" & strValues(1) & "'"
            FindIndex(strString, pk, True, False)
        End If

        RemoveHandler lcBrowse.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        lcBrowse.Dispose()
        lcBrowse = Nothing
    End Sub
#End Region

#Region "Menu Find Opt"

    ''' <summary>
    ''' Uses the mode 1 query. When EncryptionMode is "1", the SQL is decrypted and only its first
    ''' CrLf-separated line is kept for the search form.
    ''' </summary>
    Private Sub FindMenuOpt()

        Dim lcQuery As String
        lcQuery = GetDisplayQuery(3)
        If EncryptionMode = "1" Then
            lcQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(lcQuery, SIMPLEPASSWORD)
            Dim loQuery() As String
            loQuery = Split(lcQuery, Constants.vbCrLf)
            lcQuery = String.Concat(loQuery(0))
        End If

        Dim frmSearch As New frmCommonSearch
        frmSearch.pcSearchFormCap = "Find " & Me.Text

        With frmSearch
            .pcColWidth = "200"
            .Height = 348     'Common Search
            .Width = 850

            .SearchSQL = lcQuery
            .SearchFiledsList = "Group_Code,Group_Name,Group_city,GState_name,GCountry_name"
            AddHandler frmSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim dr As DialogResult
            dr = .ShowDialog(Me)
        End With
        Dim strValues() As String
        strValues = Split(frmSearch.pcSearchRetString, Constants.vbTab)
        ' The returned string is split on tabs: element 1 is the group code and element 7 is the
        ' firm code passed to FindIndex.
        If strValues.Count > 1 Then
            Dim strString As String = "Group_Code = '" & strValues(1) & "'"
            FindIndex(strString, strValues(7), True, False)
        End If

        RemoveHandler frmSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        frmSearch.Dispose()
        frmSearch = Nothing
    End Sub

#End Region

#Region "Menu Delete Opt"
    ''' <summary>
    ''' Reuses CheckDuplicate and resets the form when it succeeds. msg is set on both outcomes, so
    ''' the box here appears whenever the reply text is not empty.
    ''' </summary>
    Private Sub DeleteOpt()
        Dim msg As String = String.Empty

        If CheckDuplicate(msg) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not msg.Equals(String.Empty) Then
            Dim lbok As Windows.Forms.DialogResult = LDMsgBox(msg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub
#End Region

#Region "Menu Edit Opt"

    ''' <summary>
    ''' The group code and firm combo are locked while editing so the same group stays selected;
    ''' only the firm grid and the other fields become editable.
    ''' </summary>
    Private Sub EditOpt()

        ctxtGroupCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtGroupName.Focus()
    End Sub

#End Region

#Region "IZensatroOperation"


    ''' <summary>
    ''' Each interface method only forwards to the matching private handler.
    ''' </summary>
    Private Sub frmSave() Implements IZensatroOperation.frmSave
        SaveAfterMessBox()
    End Sub

    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        AddOption()
    End Sub

    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        BrowseMenuOpt()
    End Sub

    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        DeleteOpt()
    End Sub

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        EditOpt()
    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        FindMenuOpt()
    End Sub

    ''' <summary>
    ''' The Excel, Refresh and Exit commands do nothing on this form.
    ''' </summary>
    Private Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub


    Private Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub
#End Region


#Region "IDP"
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Two depository entries are assigned in turn: CDSL bound to this instance, and NSDL bound to
    ''' the FrmNSDLGroupMaster type, both labelled "Group Master".
    ''' </summary>
    Public Sub AssignRequiredDp() Implements IChangeDepository.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me, "Group Master")
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, GetType(FrmNSDLGroupMaster), "Group Master")
    End Sub
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#End Region

#Region "IDep"
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Switching depository reruns the whole setup, including a new moLoc and a fresh navigator
    ''' fill.
    ''' </summary>
    Public Sub ChangeCurrentDp() Implements IChangeDepository.ChangeCurrentDp
        SetupReq()
    End Sub
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#End Region


#Region "IOperationRole"
    ''' <summary>
    ''' Reports this form under the "Master" role group as "Group Master".
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("Master", "Group Master", "", Me)
    End Function
#End Region

End Class
