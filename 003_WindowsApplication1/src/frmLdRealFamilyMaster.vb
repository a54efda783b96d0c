' Maintains real family master records: it loads the record list through query strings built by
' moLdMasterDetails, shows the chosen record's address, location and firm assignments, and writes
' changes through the stored procedure usp_ldrfamopt. Menu commands come in through the
' IZensatroOperation members, which forward to the private add, save, delete, edit, find and
' browse routines; save and delete both call CopySkeleton. SetForm runs in the constructor and
' creates moLocTrio, and the city, state and country editors are reached only through it. Text
' comparison mode makes = and <> on strings in this file case-insensitive, including the
' firm-number match and the result-code check after the procedure call.
Option Compare Text

Imports CCMService.Entity
Imports WindowsApplication1.ComponentLayer.Constants
Imports WindowsApplication1.ComponentLayer.CustomException
Imports WindowsApplication1.ComponentLayer.Extension
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Public Class frmLdRealFamilyMaster

    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole
    ''' <summary>
    ''' Builds query strings for this master; the second argument picks the query kind (1, 2 or 3 as
    ''' used below).
    ''' </summary>
    Dim moLdMasterDetails As New TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Holds the city, state and country editors; it is Nothing until SetForm creates it in the
    ''' constructor.
    ''' </summary>
    Dim moLocTrio As LocationTrio = Nothing
    Dim mcFirmVal As String = ""

    Public Sub New()
        InitializeComponent()
        ' InitializeComponent must come first because SetForm reads designer controls such as
        ' LayCtrlRealFamily.
        SetForm()
    End Sub

#Region " Display Record "

    ''' <summary>
    ''' Lnstr indexes moDataTable, the navigation list, and pFirmNo optionally chooses which firm
    ''' row of the fetched record fills the header fields; the record query returns one row per
    ''' firm, so without a match row 0 is shown.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing) Implements IZensatroOperation.DisplayRecord

        ' Guards the Rows(Lnstr) read below when the navigation list is empty.
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If

        ' This default is replaced at once, since the check above leaves only a non-empty list
        ' here.
        Dim lcQuery As String = Me.GetDisplayQuery(2)
        Dim loDatatable As DataTable
        If moDataTable.Rows.Count > 0 Then


            Dim lc_rowno As Object = moDataTable.Rows(Lnstr).Item(MyC.CS_PRIMARY_KEY_COLUMN_NAME)
            ' Query kind 2 with the primary key value narrows the result to this one record.
            lcQuery = moLdMasterDetails.getLDRealFamilyMaster(moGeneral, 2, CStr(lc_rowno), "", gcEncryptionFlag)
        End If
        loDatatable = ccmFXExecuteAdapter(lcQuery, gcEncryptionFlag)
        ' With no rows the controls are left as they were, so the previous record stays on screen.
        If loDatatable.Rows.Count = 0 Then
            Exit Sub
        End If

        Try

            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            Dim lnIndex As Integer = 0
            If Not pFirmNo Is Nothing Then
                ' Row items are read late-bound and compared under text mode, so pFirmNo "f01"
                ' matches a FirmNo of "F01".
                Dim match = loDatatable.Rows.Cast(Of Object)().Where(Function(row) row.Item("FirmNo") = pFirmNo).Select(Function(s) s).ToList()
                If match.Count > 0 Then
                    ' If nothing matches, lnIndex stays 0 and the first firm row is shown.
                    lnIndex = loDatatable.Rows.IndexOf(match(0))
                End If
            End If
            ctxtRealFamilyCode.Text = CStr(CCMValue(Of String)(loDatatable.Rows(lnIndex).Item(MyC.CS_PRIMARY_KEY_COLUMN_NAME)))
            CtxtRealFamilyName.Text = CStr(CCMValue(Of String)(loDatatable.Rows(lnIndex).Item("RFName")))
            ctxtAdd1.Text = CStr(CCMValue(Of String)(loDatatable.Rows(lnIndex).Item("RAdd1")))
            ctxtAdd2.Text = CStr(CCMValue(Of String)(loDatatable.Rows(lnIndex).Item("RAdd2")))
            ctxtAdd3.Text = CStr(CCMValue(Of String)(loDatatable.Rows(lnIndex).Item("RAdd3")))
            moLocTrio.TxtEditCity.Text = CStr(CCMValue(Of String)(loDatatable.Rows(lnIndex).Item("City")))
            ' The pin code is read as an Integer and shown as its text form.
            ntxtPinCode.Text = CStr(CCMValue(Of Integer)(loDatatable.Rows(lnIndex).Item("RPincode")))
            moLocTrio.TxtEditState.Text = CStr(CCMValue(Of String)(loDatatable.Rows(lnIndex).Item("State")))
            moLocTrio.TxtEditCountry.Text = CStr(CCMValue(Of String)(loDatatable.Rows(lnIndex).Item("country")))
            ' Stored as an integer: 0 gives unchecked, any other value gives checked.
            ChkAllowSwitchAccounts.Checked = CBool(CCMValue(Of Integer)(loDatatable.Rows(lnIndex).Item("AllowSwitchAccounts")))
            Dim Firms As String = loDatatable.Rows(lnIndex).Item("FirmNo").ToString.Trim

            FillAndSetFirmDetails(Firms)
            ' SetSelect marks firm grid rows from the whole result table, not only the row shown.
            SetSelect(loDatatable, grVwFirmDetails)
            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            ' Keeps the navigator position in step with the record just shown.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            Handle_CatchException(ex, Me)

        Finally
            ' Runs on both success and exception; loDatatable is already assigned because the row
            ' check above used it.
            loDatatable.Dispose()
            loDatatable = Nothing
        End Try

    End Sub
#End Region

#Region " Company Details "

#Region " Methods "

    ''' <summary>
    ''' Order matters: moLocTrio is created before SetSizes sets its editors' lengths, and
    ''' FillDNFillDisplay loads the navigation list last.
    ''' </summary>
    Private Sub SetForm()
        mnuBarAutomate.mnuParentFrm = frmZENSATRO.mnuRealFamilyMaster
        moLocTrio = New LocationTrio(LayCtrlRealFamily, layitemCity, layitemState, layitemCountry, CCMDPBase.Depository.LD, Nothing)
        SetSizes()
        SetEvents()
        moCcmValidation = New clsValidate
        FillDNFillDisplay()
    End Sub
    Private Sub SetEvents()
        AlignControlTagNCode()
        AlignExistSP()
        LayCtrlRealFamily.StyleController = Me.StyleController
        SetClickEvent(Me.grVwFirmDetails)
        ' Fills the firm grid with no record selected.
        FillFirmDetails(Nothing, Nothing)
        MaximizePopulatedForm(Of LDSubgroupMaster)(Me)

    End Sub
    ''' <summary>
    ''' Assigns this form's code, name and select-checkbox controls to the inherited TxtCode,
    ''' TxtName and RepChkEdit members.
    ''' </summary>
    Private Sub AlignControlTagNCode()
        TxtCode = Me.ctxtRealFamilyCode
        TxtName = CtxtRealFamilyName
        RepChkEdit = RepChkSelect
    End Sub
    ''' <summary>
    ''' Tells the code-existence check the table, column and display name to use; CheckCodeExist in
    ''' Validation relies on it.
    ''' </summary>
    Private Sub AlignExistSP()
        moCodeExistStruct.CodeColumnName = "RealFamilyCode"
        moCodeExistStruct.TableName = "rfmst"
        moCodeExistStruct.NameShown = "Real Family Name"
    End Sub
    Private Sub SetSizes()
        ' Location limits: city 15, state 20 and country 15 characters.
        moLocTrio.TxtEditCity.Properties.MaxLength = 15
        moLocTrio.TxtEditState.Properties.MaxLength = 20
        moLocTrio.TxtEditCountry.Properties.MaxLength = 15
    End Sub

    ''' <summary>
    ''' Each parameter entry is the parameter name with its value appended; the procedure returns
    ''' one scalar string whose first two characters are the result code and whose fields are
    ''' comma-separated. On failure the whole result is shown and errormessage is left unchanged; on
    ''' success errormessage receives the text after the first comma, e.g. a successful result
    ''' ending in ",Record saved" yields "Record saved".
    ''' </summary>
    Private Function CopySkeleton(ByRef errormessage As String) As Boolean
        Dim parameterValues = New ArrayList

        parameterValues.Add("pnId")
        parameterValues.Add("pcCreatedBy" + Firms)
        parameterValues.Add("pcCreatedFirm" + gcInit)
        parameterValues.Add("pcRealFamilyCode" + ctxtRealFamilyCode.Text)
        parameterValues.Add("pcRealFamilyName" + CtxtRealFamilyName.Text)
        parameterValues.Add("pcAdd1" + ctxtAdd1.Text)
        parameterValues.Add("pcAdd2" + ctxtAdd2.Text)
        parameterValues.Add("pcAdd3" + ctxtAdd3.Text)
        parameterValues.Add("pcCity" + moLocTrio.TxtEditCity.Text.Trim)
        parameterValues.Add("pcPin" + ntxtPinCode.Text)
        parameterValues.Add("pcState" + moLocTrio.TxtEditState.Text.Trim)
        parameterValues.Add("pcCountry" + moLocTrio.TxtEditCountry.Text.Trim)
        parameterValues.Add("Pcnewstamp" + mCucat)
        ' The checkbox is sent as 1 when checked and 0 otherwise.
        parameterValues.Add("pcAllowSwitchAccounts" & IIf(ChkAllowSwitchAccounts.Checked, 1, 0))

        Dim execFunc As Object = moSqlServices.ExecuteSqlScalarFunc("usp_ldrfamopt", parameterValues,
                                                                    gcConn, gcSchema, gaDatabase(0), 1)

        Dim ops As String() = Split(CStr(execFunc), MyC.COMMA, , CompareMethod.Text)
        If execFunc.Substring(0, 2) <> CCMErrorType.LDC_SUCCESS Then

            DisplayMessage(CStr(execFunc), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        ' On success the result must contain at least one comma for ops(1) to exist.
        errormessage = ops(1).Trim
        Return True
    End Function

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, showing a tooltip beside the
    ''' control at fault: code empty, code starting with an asterisk, code existence, then name
    ''' empty, name starting with an asterisk, then address and pin code.
    ''' </summary>
    Private Function Validation() As Boolean
        ' Trimmed, so a code of only spaces counts as empty; the asterisk check below uses the
        ' untrimmed text.
        If ctxtRealFamilyCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtRealFamilyCode, PLEASE_ENTER_CODE_MESSAGE, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If ctxtRealFamilyCode.Text.StartsWith(My.Resources.ASTERISK) Then
            moCcmTooltip.ShowToolTip(ctxtRealFamilyCode, CODE_CANNOT_STARTED_ASTERISK_MESSAGE, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If CheckCodeExist(Nothing) = False Then
            Return False
        End If
        If CtxtRealFamilyName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(CtxtRealFamilyName, PLEASE_ENTER_NAME_MESSAGE, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If CtxtRealFamilyName.Text.StartsWith(My.Resources.ASTERISK) Then
            moCcmTooltip.ShowToolTip(CtxtRealFamilyName, NAME_CANNOT_STARTED_ASTERISK_MESSAGE, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then
            Return False
        End If
        If PinCodeValidation(ntxtPinCode) = False Then
            Return False
        End If

        Return True

    End Function

#End Region

#Region "Button Events"
    ''' <summary>
    ''' Assumes a focused data row exists; formats its primary key into CODE_INDEX and passes its
    ''' FirmNo so FindIndex shows that firm's row.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim drowindex As DataRow
        drowindex = grVWAllData.GetFocusedDataRow()
        Dim lc_rowno As String = drowindex(MyC.CS_PRIMARY_KEY_COLUMN_NAME).ToString
        Dim lc_name As String = (drowindex("FirmNo").ToString)
        FindIndex(String.Format(MyC.CODE_INDEX, lc_rowno), lc_name, True, True)
    End Sub
    Public Overrides Sub FillDNFillDisplay()
        Dim lcquery As String = moLdMasterDetails.getLDRealFamilyMaster(moGeneral, 3, "", "", gcEncryptionFlag)
        ' Query kind 3 loads the navigation list keyed by the primary key column, with the firm
        ' checklist chkCboEditFirmNo.
        FillDNFillDisplay(lcquery, New String() {MyC.CS_PRIMARY_KEY_COLUMN_NAME}, chkCboEditFirmNo, gcEncryptionFlag)
    End Sub

    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        ' Sizes the all-data grid's columns to their content after the base class loads it.
        grVWAllData.BestFitColumns()

    End Sub
    ''' <summary>
    ''' A sequence of 3 gives query kind 1, used by Find; any other value gives kind 2 with no code,
    ''' used by Browse and DisplayRecord.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String

        Dim gcDispQuery As String

        If lnQuerySeq.Equals(3) Then
            gcDispQuery = moLdMasterDetails.getLDRealFamilyMaster(moGeneral, 1, "", "", gcEncryptionFlag)
        Else
            gcDispQuery = moLdMasterDetails.getLDRealFamilyMaster(moGeneral, 2, "", "", gcEncryptionFlag)

        End If
        Return gcDispQuery

    End Function
    Public Overrides Function GetOrderBy() As String
        Dim gcOrderBy As String
        ' The local is never assigned, so this returns Nothing.
        Return gcOrderBy
    End Function

    Private Sub ctxtRealFamilyCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtRealFamilyCode.KeyPress
        ' Key presses in the code field are filtered through ValidateSpecialChars.
        moCcmValidation.ValidateSpecialChars(e, , True, False)
    End Sub
    Private Sub frmLdRealFamilyMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
        GC.Collect()
        GC.SuppressFinalize(Me)
        MyBase.Dispose()
        gcConn.Dispose()
        Me.Close()

    End Sub


    Private Sub frmLdGroupMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        ' The form opens maximized at the top-left corner.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Handles ntxtPinCode's KeyPress, letting ValidateNumber filter the keys typed into the pin
    ''' code.
    ''' </summary>
    Private Sub ctxtAdd3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ntxtPinCode.KeyPress
        moCcmValidation.ValidateNumber(e, True, True)
    End Sub

    ''' <summary>
    ''' Ignores header and group rows (negative handles), firms whose gcSelect cell equals "0", and
    ''' sessions whose mCucat is LD or FA in any case; otherwise reloads the current code for the
    ''' clicked firm.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then
            Exit Sub
        End If
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "gcSelect").Equals("0") Then
            Exit Sub
        End If
        If mCucat = "LD" Or mCucat = "FA" Then
            Exit Sub
        End If
        Dim gcRetString As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNo")
        Dim rowNo As String = ctxtRealFamilyCode.Text
        FindIndex(String.Format(MyC.CODE_INDEX, rowNo), CStr(gcRetString), False, True)


    End Sub

#End Region

#Region "Menu Modify Events"
    ''' <summary>
    ''' Acts on the answer stored on the menu bar: Yes checks required address and location fields
    ''' in order, showing a message and focusing the first empty one; No runs the after-operation
    ''' step without saving; Cancel does nothing.
    ''' </summary>
    Private Sub SaveGroupDetails()
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            If ctxtAdd1.Text = "" Then
                XtraMessageBox.Show(MyC.PLEASE_FILL_ADD1_MESG, MyC.PRODUCT_NAME + Text)
                ctxtAdd1.Focus()
            ElseIf ctxtAdd2.Text = "" Then
                XtraMessageBox.Show(MyC.PLEASE_FILL_ADD2_MESG, MyC.PRODUCT_NAME + Text)
                ctxtAdd2.Focus()
            ElseIf ctxtAdd3.Text = "" Then
                XtraMessageBox.Show(MyC.PLEASE_FILL_ADD3_MESG, MyC.PRODUCT_NAME + Text)
                ctxtAdd3.Focus()
            ElseIf moLocTrio.TxtEditCity.Text = "" Then
                Dim response As System.Windows.Forms.DialogResult = XtraMessageBox.Show(MyC.PLEASE_FILL_CITY_MESG, MyC.PRODUCT_NAME + Text)
                ctxtCity.Focus()
            ElseIf ntxtPinCode.Text = "" Then
                Dim response As System.Windows.Forms.DialogResult = XtraMessageBox.Show(MyC.PLEASE_FILL_PINCODE_MESG, MyC.PRODUCT_NAME + Text)
                ntxtPinCode.Focus()
            ElseIf moLocTrio.TxtEditState.Text = "" Then
                XtraMessageBox.Show(MyC.PLEASE_FILL_STATE_MESG, MyC.PRODUCT_NAME + Text)
                ctxtState.Focus()
            ElseIf moLocTrio.TxtEditCountry.Text = "" Then
                Dim response As System.Windows.Forms.DialogResult = XtraMessageBox.Show(MyC.PLEASE_FILL_COUNTRY_MESG, MyC.PRODUCT_NAME + Text)
                ctxtCountry.Focus()
            Else
                ' Only after every required field is filled do the full validation and the
                ' procedure call run; the success message is the text the procedure returned.
                If Validation() = False Then
                    Return
                End If
                Dim errmsg As String = String.Empty
                If CopySkeleton(errmsg) = False Then
                    Return
                End If
                Dim response As DialogResult = DisplayMessage(errmsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                CommonAfterOperation(grVwFirmDetails)
            End If
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Enables editing and the code field and clears the firm grid, so a new record starts with no
    ''' firm rows.
    ''' </summary>
    Private Sub AddGroupDetails()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtRealFamilyCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Sends the current field values through the same procedure as save. On failure CopySkeleton
    ''' has already shown the full result and errmsg stays empty, so no second message appears.
    ''' </summary>
    Private Sub deleteGroupDetails()
        Dim errmsg As String = String.Empty

        If CopySkeleton(errmsg) = True Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not errmsg.Equals(String.Empty) Then
            Dim response As DialogResult = DisplayMessage(errmsg, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    Private Sub grpEditGroupDetails()
        ' The code field is locked during edit while the firm grid becomes editable.
        ctxtRealFamilyCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        ctxtRealFamilyCode.Focus()
    End Sub

#End Region

#Region "Menu View Events"
    ''' <summary>
    ''' Opens the search dialog on query kind 1. When gcEncryptionFlag is "1" the query is decrypted
    ''' and only the text before the first NULL_CHAR is kept. The dialog's result is split on
    ''' NULL_CHAR: element 1 is appended to CODE_INDEX with a closing quote, and element 0 becomes
    ''' FindIndex's second argument.
    ''' </summary>
    Private Sub FindGroupDetailsBasedOnCodeName()
        Dim lcquery As String = GetDisplayQuery(3)
        If gcEncryptionFlag = "1" Then
            lcquery = CCMService.Common.CommonCryptoEngine.DecryptSql(lcquery, "YOUR_CIPHER_KEY")
            Dim sqlnew As String() = Split(lcquery, MyC.NULL_CHAR, , CompareMethod.Text)
            lcquery = sqlnew(0)
        End If
        Dim locommonSearch As New frmCommonSearch
        With locommonSearch
            .pcSearchFormCap = "Real Family Master"
            .pcColWidth = CONTROL_WIDTH
            .Height = 348
            .SearchSQL = lcquery
            .OrderBy = "Code"
            .SearchFiledsList = "0|1|"
            .ShowDialog(Me)
        End With
        Dim lsretstring As String() = Split(locommonSearch.pcSearchRetString, MyC.NULL_CHAR, , CompareMethod.Text)
        ' Fewer than two parts means no choice was returned, so nothing is located.
        If lsretstring.Count > 1 Then
            Dim findex As String = MyC.CODE_INDEX + lsretstring(1) + "'"
            FindIndex(findex, lsretstring(0), True, False)
        End If
    End Sub
    ''' <summary>
    ''' Opens a multi-value browse on query kind 2, with a width given for the second column only;
    ''' the result is split on NEXT_ROW and only its first two pieces are used, as in Find.
    ''' </summary>
    Private Sub FindGroupDetailsBasedOnNameFilter()
        Dim lcquery As String = GetDisplayQuery(2)
        Dim lcbrowse As New FrmCommonBrowse
        With lcbrowse
            .pcBrowFormCap = MyC.PRODUCT_NAME + Text
            .pcColWidth = "|520"
            .pcBrowQuery = lcquery
            '[Code | Name | ]
            .pcBrowseInputString = "0|1"
            .mbmultivalue = True
            .ShowDialog(Me)
        End With
        ' The browse returns Nothing when no row was chosen.
        If lcbrowse.pcBrowRetString Is Nothing Then
            Exit Sub
        End If
        Dim lsretstring As String() = Split(lcbrowse.pcBrowRetString, MyC.NEXT_ROW, , CompareMethod.Text)
        If lsretstring.Count > 1 Then
            Dim findex As String = MyC.CODE_INDEX + lsretstring(1) + "'"
            FindIndex(findex, lsretstring(0), True, False)
        End If
    End Sub
#End Region

#End Region

#Region "Seperate Menu Interface Implementation"

    ''' <summary>
    ''' Each menu operation forwards to one private routine; Excel and Refresh have empty bodies.
    ''' </summary>
    Private Sub frmSave() Implements IZensatroOperation.frmSave
        SaveGroupDetails()
    End Sub
    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        AddGroupDetails()
    End Sub
    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        FindGroupDetailsBasedOnNameFilter()
    End Sub
    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        deleteGroupDetails()
    End Sub
    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        grpEditGroupDetails()
    End Sub
    Private Sub frmFind() Implements IZensatroOperation.frmFind
        FindGroupDetailsBasedOnCodeName()
    End Sub
    Private Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub
    Private Sub frmExit() Implements IZensatroOperation.frmExit
        ' Yes re-enables the parent menu item; this routine does not close the form itself.
        Dim response As System.Windows.Forms.DialogResult = XtraMessageBox.Show(MyC.EXIT_CONFIRMATION_MESG, MyC.PRODUCT_INFORMATION_CAPTION, Windows.Forms.MessageBoxButtons.YesNo)
        If response = Windows.Forms.DialogResult.Yes Then
            frmZENSATRO.mnuRealFamilyMaster.Enabled = True
        End If
    End Sub

#End Region

#Region "IOperationRole"
    Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' The role is built from LD_FORM_TYPE, LD_FORM_ID, an empty string and this form.
        Dim pRole As New CCMRole(LD_FORM_TYPE, LD_FORM_ID, String.Empty, Me)
        Return pRole
    End Function
#End Region

End Class
