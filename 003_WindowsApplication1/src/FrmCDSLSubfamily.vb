' Maintains CDSL sub-family master records, where each sub-family code has one row per firm, and
' supports display, add, edit, save, delete, browse and search. The constructor sets up the state
' and country editors, the code-exists check settings, the family lookup and the navigation list.
' DisplayRecord takes a code from the navigation list, loads every firm row for that code, and
' fills the editors from the row of the requested firm. Save and delete both go through OkToSave,
' which sends the field values and the current mode to one database function and reads the result
' from its text reply. The family lookup depends on which firms are checked, so it is refilled
' whenever the firm selection changes.
Option Compare Text
Imports WindowsApplication1.ViewPopup
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Public Class FrmCDSLSubFamily
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IOperationRole
    REM ************************************************************
    REM CLASS LEVEL VARIABLE DECLARATION
    REM ************************************************************
    Dim moCDSLSubFamily As New TORVEDOR.clsCDSLMasterdetails
    ''' <summary>
    ''' Holds the state and country editors that DisplayRecord, SetMaxLength and OkToSave read. It
    ''' stays Nothing until AddCtrlToLocationTrio runs in the constructor.
    ''' </summary>
    Dim mLocationTrio As LocationTrio = Nothing

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Must follow InitializeComponent, because it uses designer controls such as
        ' LayCtrlSubFamily and the state and country layout items.
        AddCtrlToLocationTrio()
    End Sub
    REM ************************************************************
    REM CLASS LEVEL FUNCTION / SUBROUTINE DECLARATION
    REM ************************************************************
    REM ------------------------------------------------------------
    REM ------- Show The Selected Sub Family Record On The Form ----
    REM ------------------------------------------------------------
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        ' Lnstr is a row index into moDataTable, the navigation list. pFirmNo chooses which firm's
        ' row of the sub-family is shown. With an empty list the form is left untouched.
        If moDataTable.Rows.Count = 0 Then Exit Sub
        ' This default query is always replaced at the next step, since the guard above ensures
        ' that rows exist.
        Dim lcQuery As String = GetDisplayQuery()
        Dim ldataFamily As DataTable
        If moDataTable.Rows.Count > 0 Then
            ' Only the code from the navigation row is used; the query built from it returns every
            ' firm row of that sub-family.
            Dim lcFamilyCode = moDataTable.Rows(Lnstr).Item(gcC_Code)
            lcQuery = moCDSLSubFamily.getCDSLSubfamily(gITReturn.Subfamily, 2, CStr(lcFamilyCode), "", gcLOADDB)
        End If
        ' Controls are cleared before loading, so an empty result leaves the form blank.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        ldataFamily = Load_GetSearchRecord(lcQuery, gcLOADDB)
        If ldataFamily.Rows.Count = 0 Then Exit Sub
        Try
            With ldataFamily
                Dim row As Integer = 0
                If pFirmNo IsNot Nothing Then
                    ' If no row has the requested firm_no, row stays 0 and the first firm's row is
                    ' shown.
                    Dim rowSel = (From dtr In (.Rows).Cast(Of Object)() Where dtr.Item("firm_no") = pFirmNo Select dtr).ToList
                    If (rowSel.Count > 0) Then
                        row = .Rows.IndexOf(rowSel.Item(0))
                    End If
                End If

                ctxtSubFamilyCode.Text = FDI(Of String)(.Rows(row).Item(gcC_Code))
                ctxtSubFamilyName.Text = FDI(Of String)(.Rows(row).Item(gcC_Name))
                ctxtAdd1.Text = FDI(Of String)(.Rows(row).Item(gcC_Address1))
                ctxtAdd2.Text = FDI(Of String)(.Rows(row).Item(gcC_Address2))
                ctxtAdd3.Text = FDI(Of String)(.Rows(row).Item(gcC_Address3))
                ctxtCity.Text = FDI(Of String)(.Rows(row).Item(gcC_City))
                ntxtPinCode.Text = FDI(Of Integer)(.Rows(row).Item(gcC_PinCode))
                mLocationTrio.TxtEditState.Text = FDI(Of String)(.Rows(row).Item(gcC_State))
                mLocationTrio.TxtEditCountry.Text = FDI(Of String)(.Rows(row).Item(gcC_Country))
                ' The firm selection must be set before FillFamilyLookUp, which reads
                ' chkCboEditFirmNo.EditValue. The family code is set only after the refill,
                ' because FillFamilyLookUp clears EditValue.
                FillAndSetDpDetails(.Rows(row).Item("firm_no"))
                FillFamilyLookUp(CStr(chkCboEditFirmNo.EditValue))
                leFamilyCode.EditValue = FDI(Of String)(.Rows(row).Item(gcFamilyCodes))
                SetSelect(ldataFamily, Me.grVwFirmDetails)
                If (pFirmNo IsNot Nothing) Then
                    FocusProperRow(pFirmNo, Me.grVwFirmDetails)
                End If
                ' Moves the main grid and the navigator to the record just shown, so both stay in
                ' step with the editors.
                FocusProperRow_GrvAlldata(gcC_Code, ctxtSubFamilyCode.Text, pFirmNo, Nothing, Nothing)
                mnuBarAutomate.DNFillDisplay.Position = Lnstr
            End With
        Catch ex As Exception
            ClsFormFailure(ex, Me)
        Finally
            ' Disposal happens only once the Try is reached; the exit on an empty result above
            ' skips it.
            ldataFamily.Dispose()
            ldataFamily = Nothing
        End Try
    End Sub

    REM ------------------------------------------------------------
    REM ---- Add Controls Of The Form To The Location Trio  --------
    REM ------------------------------------------------------------
    Private Sub AddCtrlToLocationTrio()
        ' Links the menu bar to this screen's item on the MDI main menu.
        mnuBarAutomate.mnuParentFrm = My.Forms.FrmMDIMain.mnuCDSLSubFamily
        ' Groups the state and country layout items under the CDSL depository. SetMaxLength must
        ' come after this line because it uses these editors.
        mLocationTrio = New LocationTrio(LayCtrlSubFamily, Nothing, layitemState, layitemCountry, CCMDPBase.Depository.CDSL, Nothing)
        SetMaxLength()
        AddControlToLocationLogic()
        ' Loads the navigation list that DisplayRecord indexes with Lnstr.
        FillDNFillDisplay()

    End Sub
    REM ------------------------------------------------------------
    REM ------------- Definig Control To Location Logic ------------
    REM ------------------------------------------------------------
    Private Sub AddControlToLocationLogic()
        AddCodeNameControls()
        AddCodeNameCodeXtraControl()
        LayCtrlSubFamily.StyleController = StyleController
        FillFamilyLookUp()
        CCMDPClassMapper.MapComponents(Of CDSLSubFamily)(Me)
    End Sub

    Private Sub SetMaxLength()
        ' State and country entries are limited to 25 characters.
        mLocationTrio.TxtEditState.Properties.MaxLength = 25
        mLocationTrio.TxtEditCountry.Properties.MaxLength = 25
    End Sub
    REM ------------------------------------------------------------
    REM ---- Add Code And Name Control To Main Table controls  -----
    REM ------------------------------------------------------------
    Private Sub AddCodeNameControls()
        ' Points the base-class fields at this form's controls, so base logic that works through
        ' TxtCode, TxtName and RepChkEdit acts on the sub-family editors.
        TxtCode = ctxtSubFamilyCode
        TxtName = ctxtSubFamilyName
        RepChkEdit = RepChkSelect
    End Sub
    REM ------------------------------------------------------------
    REM ---- Configure The Check For An Existing Code And Name -----
    REM ------------------------------------------------------------
    Private Sub AddCodeNameCodeXtraControl()
        ' Sets up the lookup that CheckCodeExist uses during IsValidForSave: it searches the
        ' sub-family table by its code column and shows the name column.
        moCodeExistStruct.CodeColumnName = gcC_Code
        moCodeExistStruct.TableName = gcTB_SubFamily
        moCodeExistStruct.NameShown = gcC_Name
    End Sub
    REM ------------------------------------------------------------
    REM ---------- Set Properties To Grid Detail  ------------------
    REM ------------------------------------------------------------
    Private Sub SetGridProperties()
        ' The firm grid is read-only by default; frmEdit makes it editable.
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub
    REM --------------------------------------------------------
    REM ------ Fill FamilyCode LookupEdit on a given FirmNo ----
    REM --------------------------------------------------------
    Private Sub FillFamilyLookUp(Optional ByVal pcFirmNo As String = Nothing)
        ' With no argument, the firms currently checked are used, via GetFirmNum. DisplayRecord
        ' passes the combo's EditValue instead.
        Dim lcFirm As String = String.Empty
        If pcFirmNo IsNot Nothing Then
            lcFirm = pcFirmNo
        Else
            lcFirm = GetFirmNum()
        End If
        Dim lcQuery As String = moCDSLSubFamily.getCDSLSubfamily(gITReturn.Subfamily, 3, "", lcFirm, gcLOADDB)
        ' The old selection is cleared before the list is replaced, so a family code from the
        ' previous firm set cannot remain selected.
        leFamilyCode.EditValue = Nothing
        With leFamilyCode.Properties
            .DataSource = Load_GetSearchRecord(lcQuery, gcLOADDB)
        End With
    End Sub
    Private Function OkToSave(ByRef pcMsg As String) As Boolean
        Dim larrList As New ArrayList
        ' Each entry is a parameter-name constant joined directly to its value, in the order the
        ' database function receives them. The DP code entry is the literal "Dpcode". mCucat
        ' carries the current mode, so this one call serves both save and delete.
        larrList.Add(gcDp_code & "Dpcode")
        larrList.Add(gcFm_Firmno & Firms)
        larrList.Add(gcC_Code & ctxtSubFamilyCode.Text)
        larrList.Add(gcC_Name & ctxtSubFamilyName.Text)
        larrList.Add(gcFamilyCodes & leFamilyCode.EditValue)
        larrList.Add(gcC_Address1 & ctxtAdd1.Text)
        larrList.Add(gcC_Address2 & ctxtAdd2.Text)
        larrList.Add(gcC_Address3 & ctxtAdd3.Text)
        larrList.Add(gcC_City & ctxtCity.Text.Trim)
        larrList.Add(gcC_State & mLocationTrio.TxtEditState.Text.Trim)
        larrList.Add(gcC_Country & mLocationTrio.TxtEditCountry.Text.Trim)
        larrList.Add(gcC_PinCode & ntxtPinCode.Text.Trim)
        larrList.Add(gcFm_Cucat & mCucat)
        Dim lcOutput As Object = moDBEngg.CallFunction(gcFunCheckSubFamilyExist, larrList, gnAPPLICATIONDBTYPE, gcConnectionString, gaDatabaseNames(0), 1)
        Dim vararray() As String = Split(CStr(lcOutput), gccoltab)
        ' The reply takes one of three shapes. If it starts with gcChkStatus, the call succeeded
        ' and the message is the field after the first gccoltab. If it contains gcEXC_HANDLER, the
        ' text six characters past gcSHOW_MSG is shown and the call fails. Any other reply is
        ' shown whole and the call fails.
        If lcOutput.Substring(0, 2) = gcChkStatus Then
            vararray = Split(CStr(lcOutput), gccoltab)
            pcMsg = vararray(1).Trim
        ElseIf lcOutput.Contains(gcEXC_HANDLER) Then
            vararray = lcOutput.Split(gcEXC_HANDLER)
            pcMsg = vararray(0).Substring(vararray(0).IndexOf(gcSHOW_MSG) + 6)
            Dim lnStatus As DialogResult = DisplayMsg(pcMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            pcMsg = lcOutput
            Dim Dlgbox As DialogResult = DisplayMsg(pcMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        pcMsg = vararray(1).Trim
        Return True
    End Function
    Private Function IsValidInput(ByVal c_fcObject As Object, ByVal pcMsg4Input As String) As Boolean
        ''#ERROR - Added following trim condition so that any input as white space is also automatically reduced to a blank string.()
        If c_fcObject.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(c_fcObject, pcMsg4Input, SystemIcons.Exclamation.ToBitmap(), CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False
        End If
        Return True
    End Function
    REM ------------------------------------------------------------
    REM ------------Check ALL VALIDATIONS REQUIRED  ----------------
    REM ------------------------------------------------------------
    Private Function IsValidForSave() As Boolean
        ' The checks run in form order and stop at the first failure, so only one tooltip shows at
        ' a time. The duplicate-code check runs only after the code is known to be non-empty.
        If IsValidInput(chkCboEditFirmNo, gcFirmVALI) = False Then Return False
        If IsValidInput(leFamilyCode, gcfamilyVALI) = False Then Return False
        If IsValidInput(ctxtSubFamilyCode, gcsubfamilycode) = False Then Return False
        If CheckCodeExist(Nothing) = False Then Return False
        If IsValidInput(ctxtSubFamilyName, gcsubfamilyName) = False Then Return False
        If CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) = False Then Return False
        If PinCodeValidation(ntxtPinCode) = False Then Return False
        Return True

    End Function
    REM ---------------------------------------------------------------------
    REM ------------- Get Firms List (single / multiple) ----------------
    REM ---------------------------------------------------------------------
    Private Function GetFirmNum() As String
        ' GetFirmNumber returns each firm followed by cSep, and the trailing separator is cut off.
        ' For example, if cSep were ",", "101,102," would become "101,102".
        Dim retstring As String = GetFirmNumber(cSep, mCucat)
        If retstring.Equals(String.Empty) Then
            Return String.Empty
        End If
        Dim indexofseperator As Integer = retstring.LastIndexOf(cSep)
        retstring = retstring.Substring(0, indexofseperator)
        Return retstring
    End Function

    REM ---------------------------------------------------------------
    REM ----------- Check At Least one Firm Selected To Add  ----------
    REM ---------------------------------------------------------------
    Private Function SelectOnlyOneFirm() As Boolean
        ' Despite the name, this only checks that at least one firm is checked.
        If chkCboEditFirmNo.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, gcFirmVALI, Nothing, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False
        End If
        Return True
    End Function
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' The code and firm of the newly focused main-grid row are passed to FindIndex to show
        ' that record.
        Dim row As DataRow = grVWAllData.GetFocusedDataRow()
        Dim lcCodeSub = row(gcC_Code).ToString()
        Dim lcCodeFirm = row("firm_no").ToString
        FindIndex(String.Format(gccnstselect, lcCodeSub), lcCodeFirm, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim lcQuery As String
        ' Query 4 takes no code and no firm. The list is keyed by the code column and bound
        ' together with the firm combo.
        lcQuery = moCDSLSubFamily.getCDSLSubfamily(gITReturn.Subfamily, 4, "", "", gcLOADDB)
        FillDNFillDisplay(lcQuery, {gcC_Code} _
                          , chkCboEditFirmNo _
                          , gcLOADDB
                          )

    End Sub
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcQuery As String
        ' Passing 3 gives the search query (kind 1) used by frmFind; any other value gives the
        ' display query (kind 2).
        If (lnQuerySeq.Equals(3)) Then
            lcQuery = moCDSLSubFamily.getCDSLSubfamily(gITReturn.Subfamily, 1, "", "", gcLOADDB)
        Else
            lcQuery = moCDSLSubFamily.getCDSLSubfamily(gITReturn.Subfamily, 2, "", "", gcLOADDB)
        End If
        Return lcQuery
    End Function
    Public Overrides Function GetOrderBy() As String
        ' lcorderBy is never assigned, so Nothing is returned and frmFind gets no order-by.
        Dim lcorderBy As String
        Return lcorderBy
    End Function

    Private Sub FrmCDSLSubFamily_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Finalize()
    End Sub
    Private Sub FrmCDSLSubFamily_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetGridProperties()
        Finally
        End Try
    End Sub
    Private Sub grVwFirmDetails_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Clicks on negative row handles, on firms marked inactive ("N"), and any clicks in
        ' insert-add or insert-edit mode do not change the record shown.
        If e.RowHandle < 0 Then Exit Sub
        If (grVwFirmDetails.GetRowCellValue(e.RowHandle, gcC_IsActive).Equals("N")) Then Exit Sub
        If mCucat = gcINSERTADD_MODE Or mCucat = gcINSERTEDIT_MODE Then Exit Sub
        Dim lcNumberFirm = (grVwFirmDetails.GetRowCellValue(e.RowHandle, "firm_no"))
        Dim lcCode As String = ctxtSubFamilyCode.Text
        FindIndex(String.Format(gccnstselect, lcCode), lcNumberFirm, False, True)
    End Sub

    Private Sub chkCboEditFirmNo_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        ' Closing the firm dropdown refreshes the family lookup for the firms now checked.
        FillFamilyLookUp()
    End Sub

    Private Sub ctxtCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtCity.KeyPress
        ' Keys rejected by ValidateCharacter are swallowed, and a tooltip explains the allowed
        ' characters.
        If Not moCcmValidation.ValidateCharacter(e, False, True) Then
            e.Handled = True
            moCcmTooltip.ShowToolTip(sender, gcCHARMSG, Nothing, CType(8, DevExpress.Utils.ToolTipLocation), True)
        End If
    End Sub

    Private Sub leFamilyCode_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles leFamilyCode.Popup
        ' Opening the family list with no firm checked shows the firm tooltip.
        Dim lnResult As Boolean = SelectOnlyOneFirm()
    End Sub


    Private Sub leFamilyCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leFamilyCode.KeyDown
        ' Up and Down change the lookup value without opening the list, so they are blocked while
        ' no firm is checked.
        If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
            Dim lnResult As Boolean = SelectOnlyOneFirm()
            If lnResult = False Then e.Handled = True Else Exit Sub
        End If
    End Sub
    Private Sub leFamilyCode_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles leFamilyCode.Properties.MouseWheel
        ' While the list is open the wheel only scrolls it. Otherwise the wheel would change the
        ' value, so it is swallowed when no firm is checked.
        If Me.leFamilyCode.IsPopupOpen Then Exit Sub
        Dim lnResult As Boolean = SelectOnlyOneFirm()
        If lnResult = False Then DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True Else Exit Sub
    End Sub

    REM ********************** START OF IZensatroOperation ************************
    REM ------------------------------------------------------------
    REM ---------------- Save New Sub Family -----------------------
    REM ------------------------------------------------------------
    Private Sub frmSave() Implements IZensatroOperation.frmSave
        Dim lnResult As DialogResult
        Dim lcMsg As String
        ' msgBoxResult holds the user's answer to the menu bar's prompt. Yes validates and saves,
        ' No runs CommonAfterOperation without saving, and Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If IsValidForSave() = False Then Exit Sub
            Dim pcMsg As String = String.Empty
            ' OkToSave shows its own message on failure. On success the message it returns is
            ' shown here.
            If OkToSave(pcMsg) = False Then Exit Sub
            lcMsg = pcMsg
            lnResult = DisplayMsg(lcMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
            Exit Sub


        End If

    End Sub
    REM ------------------------------------------------------------
    REM ------------Prepare The Form For A New Sub Family ----------
    REM ------------------------------------------------------------
    Private Sub frmAdd() Implements IZensatroOperation.frmAdd

        ' The firm checks are cleared before FillFamilyLookUp, so the family list is rebuilt for
        ' an empty firm selection.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtSubFamilyCode.Enabled = True
        Me.grConFirmDetails.DataSource = Nothing

        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        FillFamilyLookUp()
        leFamilyCode.EditValue = String.Empty
    End Sub

    REM ------------------------------------------------------------
    REM ------------BROWSE Sub-FamilyCode--------------------------
    REM ------------------------------------------------------------
    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        Dim qstr As String = GetDisplayQuery()
        Dim cBSelform As New FrmCommonBrowse
        With cBSelform
            ' If pcBrowRetString is Nothing, the dialog was closed without a choice; the handler
            ' is removed and the dialog disposed before leaving.
            .pcBrowFormCap = gcgBrowse & Me.Text
            .pcColWidth = gcDEFAULTGRIDCOLWIDTH
            .Width = 1000
            .pcBrowQuery = qstr
            .pcBrowseInputString = gcC_Code
            .mbmultivalue = True
            ' The handler stays attached to the browse grid only while the dialog exists, and is
            ' removed on both exit paths.
            AddHandler cBSelform.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim result As DialogResult = .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then
                RemoveHandler cBSelform.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
                .Dispose()
                Exit Sub
            End If
        End With

        Dim pos() As String
        pos = Split(cBSelform.pcBrowRetString, cSep)
        If pos.Count > 0 Then
            ' The firm and code come from the dialog's focused row, not from the returned string.
            Dim firm_no = cBSelform.grvwBrowse.GetRowCellValue(cBSelform.grvwBrowse.FocusedRowHandle, "firm_no")
            Dim SubfamilyCode = cBSelform.grvwBrowse.GetRowCellValue(cBSelform.grvwBrowse.FocusedRowHandle, gcC_Code)
            ' The code is wrapped between gccnstselect and gccnst to form the FindIndex key.
            ' FocusRowChanged and the row click use String.Format with gccnstselect instead.
            Dim lcCode = gccnstselect & SubfamilyCode & gccnst

            FindIndex(lcCode, firm_no, True, False)
        End If
        RemoveHandler cBSelform.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        cBSelform.Dispose()
        cBSelform = Nothing
    End Sub

    REM ------------------------------------------------------------
    REM ------------find Sub-FamilyCode--------------------------
    REM ------------------------------------------------------------
    Private Sub frmFind() Implements IZensatroOperation.frmFind
        Dim qstr As String = GetDisplayQuery(3)

        ' When gcLOADDB is "Y", the display query comes back encrypted. It is decrypted with
        ' gckey, and only the part before gcDecryptionSplit is used as the search SQL.
        If gcLOADDB = "Y" Then
            qstr = CommonCryptoEngine.DecryptSql(qstr, gckey)
            Dim strBeg As String() = Split(qstr, gcDecryptionSplit)
            qstr = String.Concat(strBeg(0))

        End If
        Dim cFndForm As New frmCommonSearch
        cFndForm.pcSearchFormCap = gcgSearch & Text
        With cFndForm
            .pcColWidth = gcDEFAULTGRIDCOLWIDTH
            .Height = 348
            .Width = 1000
            .SearchSQL = qstr
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "Fm_Firmno,Compa_Code,Compa_Name"
            AddHandler cFndForm.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim result As DialogResult = .ShowDialog(Me)
        End With
        Dim pos() As String
        ' The returned string is split on gccoltabs. Field 3 is used as the sub-family code and
        ' field 9 as the firm number.
        pos = Split(cFndForm.pcSearchRetString, gccoltabs)
        If pos.Count > 1 Then
            Dim codeSearch = String.Concat(gccnstselect, pos(3), gccnst)
            FindIndex(codeSearch, pos(9), True, False)

        End If
        RemoveHandler cFndForm.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        cFndForm = Nothing

    End Sub
    REM ------------------------------------------------------------
    REM ------------DELETE (Mark as Inactive-----------------------
    REM ------------------------------------------------------------
    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        Dim pcMsg As String = String.Empty
        ' The same database function as Save is called; only the mode in mCucat sets this call
        ' apart. On success the reply message is shown unless it is empty.
        If OkToSave(pcMsg) Then
            CommonAfterOperation(grVwFirmDetails)
        Else
            Exit Sub
        End If

        If pcMsg.Equals(String.Empty) Then
            Exit Sub
        End If
        DisplayMsg(pcMsg, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        Exit Sub
    End Sub

    REM ------------------------------------------------------------
    REM ------------EDIT  code-----------------------
    REM ------------------------------------------------------------

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        ' In edit mode the code, firms and family stay fixed, while the firm grid becomes editable
        ' and the cursor starts at the name.
        ctxtSubFamilyCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        leFamilyCode.Enabled = False
        ctxtSubFamilyName.Focus()

    End Sub
#Region "IZensatroOperation --- DONT MODIFY BELOW LINE "
    Private Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub
    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub
    Private Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub
#End Region
    REM ***************End OF IZensatroOperation ***************************
    REM ****************** Start OF IOperationRole **********************
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Names the module, function and screen constants that describe this form's role.
        Return New CCMRole(gcModuleMaster, gcFunctionSubFamily, gcScreenSubFamily, Me)
    End Function
    REM ****************** End OF IOperationRole ************************
    REM -------End OF FrmCDSLSubFamily-------------------------
End Class
