' Drives a data-entry form that maintains depository region master records, each a region code
' held per firm with address, state, pin code and zonal code. The base form and menu bar call the
' interface methods, which route to Add, Edit, Save, Delete, Browse and Find. Those routines end
' in FindIndex, FocusRowChanged or CommonAfterOperation, and DisplayRecord loads the chosen row
' into the controls. Each query comes from moCLsNSDLMaster and, when EncryptFlag is "TRUE", is
' decrypted, extended, suffixed with a random value and re-encrypted before it runs. Option
' Compare Text makes every string "=" and "<>" test here case-insensitive, so an EncryptFlag of
' "true" also matches "TRUE".
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports ZensaTroClient
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports CCMService
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Grid

Public Class FrmNSDLRegionMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IDpAssignment, IOperationRole, IMenuDetails

    ''' <summary>
    ''' Lnstr is a row index into moDataTable and picks which region code to load. When pFirmNo is
    ''' given, the first returned row for that firm is shown; otherwise row 0 is shown. Both an
    ''' empty moDataTable and an empty result leave the controls untouched, except that an empty
    ''' result comes after LD_ClearControls has already run.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)

        If moDataTable.Rows.Count = 0 Then Exit Sub

        Dim lcQuery As String = GetDisplayQuery()
        Dim dt As DataTable
        If GlobalFunctions.EncryptFlag = "TRUE" Then
            lcQuery = CommonCryptoEngine.DecryptSql(lcQuery, "YOUR_SQL_DECRYPT_KEY")
            ' Only the text before the first "|" is kept, which drops any suffix from the
            ' encrypted form so the region literal can be appended to the bare query.
            Dim lstr() As String = Split(lcQuery, "|")
            lcQuery = lstr(0)
        End If
        If moDataTable.Rows.Count > 0 Then
            ' The region code is wrapped in quotes and embedded quotes are doubled, so a code O'K
            ' is appended as 'O''K'.
            lcQuery &= "'" & moDataTable.Rows(Lnstr).Item("fcregcd").ToString.Replace("'", "''") & "'"
        End If
        If GlobalFunctions.EncryptFlag = "TRUE" Then
            ' A fresh Rnd value is appended after "|" and the whole string is re-encrypted, the
            ' same shape the decryption step above splits apart.
            GlobalFunctions.RandomValue = Rnd()
            lcQuery = lcQuery & "|" & GlobalFunctions.RandomValue
            Logger.WriteLog(LogCategory.Sql, "SQL DtlCmds.vb ==> Decrypted Query" & lcQuery)
            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "YOUR_SQL_ENCRYPT_KEY")
            Logger.WriteLog(LogCategory.Sql, "SQL DtlCmds.vb ==> Encrypted Query" & lcQuery)
        End If

        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)

        dt = GlobalFunctions.GetDataTable(lcQuery, GlobalFunctions.EncryptFlag)
        If dt.Rows.Count = 0 Then Exit Sub

        Try
            Dim rowNo As Integer = 0
            Dim lstRelation As List(Of Object)

            If Not pFirmNo Is Nothing Then
                ' A LINQ scan over the untyped rows. The match position becomes rowNo; with no
                ' match rowNo stays 0.
                lstRelation = (From relation In dt.Rows Where relation.Item("fcfirmno") = pFirmNo Select relation).ToList
                If lstRelation.Count > 0 Then rowNo = dt.Rows.IndexOf(lstRelation(0))
            End If

            ctxtRegionCode.Text = GlobalFunctions.CheckNull(Of String)(dt.Rows(rowNo).Item("fcRegCd"))
            ctxtRegionName.Text = GlobalFunctions.CheckNull(Of String)(dt.Rows(rowNo).Item("fcName"))
            ctxtAdd1.Text = GlobalFunctions.CheckNull(Of String)(dt.Rows(rowNo).Item("fcadd1"))
            ctxtAdd2.Text = GlobalFunctions.CheckNull(Of String)(dt.Rows(rowNo).Item("fcadd2"))
            ctxtAdd3.Text = GlobalFunctions.CheckNull(Of String)(dt.Rows(rowNo).Item("fcadd3"))
            ctxtCity.Text = GlobalFunctions.CheckNull(Of String)(dt.Rows(rowNo).Item("fcity"))
            ntxtPinCode.Text = GlobalFunctions.CheckNull(Of Integer)(dt.Rows(rowNo).Item("fnPinCode"))
            mLocationTrio.TxtEditState.Text = GlobalFunctions.CheckNull(Of String)(dt.Rows(rowNo).Item("fcState"))

            FillAndSetDpDetails(dt.Rows(rowNo).Item("fcDpId"))
            ' This must run before leZonalCode is assigned below, because FillZonalCodes resets
            ' leZonalCode.EditValue to Nothing and rebinds its list.
            FillZonalCodes(chkCboEditFirmNo.EditValue)

            leZonalCode.EditValue = GlobalFunctions.CheckNull(Of String)(dt.Rows(rowNo).Item("fcCucat"))

            ' After the fields are filled, the firm grid is marked from the full result set, the
            ' matching firm row is focused, and the record navigator is moved to Lnstr.
            SetSelect(dt, grVwFirmDetails)
            If Not pFirmNo Is Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)
            FocusProperRow_GrvAlldata("fcRegCd", ctxtRegionCode.Text, pFirmNo, Nothing, Nothing)
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch exx As Exception
            GlobalFunctions.HandleError(exx, Me)
        Finally
            ' Runs on both success and error, so the result table is released even when filling a
            ' control throws.
            dt.Dispose()
            dt = Nothing
        End Try

    End Sub


#Region "Member Declarations"
    ''' <summary>
    ''' Supplies every query text on this form through getNSDLRegionMaster. Variant 1 feeds the
    ''' zonal list, 2 and 3 are display and search, and 4 feeds the navigator.
    ''' </summary>
    Dim moCLsNSDLMaster As New TORVEDOR.clsNSDLmasterdetails
    '' declared class level variable for the common location 
    '' pass in common function 
    Private mLocationTrio As LocationTrio = Nothing
#End Region


#Region "Constructor"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The parameterless constructor always binds the form to an NSDL depository detail; the
        ' overload below takes the caller's.
        MyBase.AssignCurrentDp(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me))
        SetupForm()
    End Sub

    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        MyBase.AssignCurrentDp(pCurrentDp)
        SetupForm()
    End Sub
#End Region

    ''' <summary>
    ''' The order matters: mLocationTrio must exist before SetStateLength reads its TxtEditState.
    ''' The menu parent is linked before the lists and the navigator are loaded.
    ''' </summary>
    Private Sub SetupForm()

        mnuBarAutomate.mnuParentFrm = GlobalForms.MainForm.MenuBar.mnuNSDLRegionMaster
        mLocationTrio = New LocationTrio(LayCtrlRegion, Nothing, layitemState, Nothing, CCMDPBase.Depository.NSDL, Nothing)
        SetStateLength()
        Rowload()
        FillDNFillDisplay()

    End Sub

    Private Sub SetStateLength()
        ' The state text is capped at 25 characters, which also limits the fcstate value that
        ' SaveRegion sends.
        mLocationTrio.TxtEditState.Properties.MaxLength = 25
    End Sub

    Private Sub Rowload()

        ' The base class needs the code and name controls and the code-existence mapping before
        ' the firm list is loaded.
        AssignCodeNameControls()
        AssignCodeExistMapping()

        LayCtrlRegion.StyleController = StyleController

        FillFirmDetails(Nothing, Nothing)
        GridColumnManager.ApplyColumnSettings(Of CDSLRegion)(Me)

    End Sub

#Region "Events"

    Private Sub FrmNSDLRegionMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Finalize()
    End Sub

    Private Sub FrmNSDLRegionMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DisableFirmGridEdit()
    End Sub

    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative row handles are not data rows, so clicks on them are ignored.
        If e.RowHandle < 0 Then
        Else
            ''value checked need to filter data and filter only that 
            If grVwFirmDetails.GetRowCellValue(e.RowHandle, "fcselect").Equals("0") Then Exit Sub

            ' Rows whose fcselect is "0" are not selected for this region and are skipped. Clicks
            ' are also ignored when mCucat is "103" or "324".
            If mCucat = "103" Or mCucat = "324" Then Exit Sub
            Dim lcFirmNo = grVwFirmDetails.GetRowCellValue(e.RowHandle, "fcfirmno")
            Dim lcCode = ctxtRegionCode.Text
            FindIndex(String.Format("fcregcd='{0}'", lcCode.Replace("'", "''")), lcFirmNo, False, True)
        End If
    End Sub

    Private Sub chkCboEditFirmNo_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        ' Closing the firm picker reloads the zonal list for the firms now checked, which also
        ' clears any zonal code already chosen.
        FillZonalCodes()
    End Sub

    Private Sub leZonalCode_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles leZonalCode.Popup
        ' Only shows a reminder tooltip; the popup still opens when no firm is selected.
        IsFirmSelected()
    End Sub

    Private Sub leZonalCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leZonalCode.KeyDown
        If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
            ' Up and Down would step through zonal codes without opening the list, so they are
            ' swallowed while no firm is checked.
            If Not IsFirmSelected() Then e.Handled = True
        End If
    End Sub

    Private Sub leZonalCode_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles leZonalCode.Properties.MouseWheel
        ' With the popup open, the wheel scrolls the list as usual. With it closed and no firm
        ' checked, the wheel is marked handled so the value cannot change.
        If leZonalCode.IsPopupOpen Then
        ElseIf Not IsFirmSelected() Then
            DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
        End If
    End Sub

    Private Sub ntxtPinCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtPinCode.Validating
        ' Pin code checks are skipped when mCucat is "000". Otherwise cancelling Validating keeps
        ' focus in the box, so "56001" (5 characters) is rejected and a 6-character entry passes.
        If mCucat <> "000" Then
            If ntxtPinCode.Text = "" Then
                moCcmTooltip.ShowToolTip(ntxtPinCode, "Enter Pin Code", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.RightTop, True)
                e.Cancel = True
            Else
                If ntxtPinCode.Text.Length < 6 Then
                    moCcmTooltip.ShowToolTip(ntxtPinCode, "Pin Code should be of 6 digits", Nothing, DevExpress.Utils.ToolTipLocation.RightTop, True)
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub ctxtAdd1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtAdd1.KeyPress
        Dim loRule As New clsValidate.CustomValidationRule
        ' Each address, city and state handler applies the custom rule named by the control's Tag.
        ' Setting KeyChar to ChrW(0) drops a rejected keystroke.
        Dim llValid As Boolean = loRule.Validate(Me, e.KeyChar, CStr(sender.Properties.Tag), "KeyPress", False)
        If Not llValid Then e.KeyChar = ChrW(0)
    End Sub

    Private Sub ctxtAdd2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtAdd2.KeyPress
        Dim loRule As New clsValidate.CustomValidationRule
        Dim llValid As Boolean = loRule.Validate(Me, e.KeyChar, CStr(sender.Properties.Tag), "KeyPress", False)
        If Not llValid Then e.KeyChar = ChrW(0)
    End Sub

    Private Sub ctxtAdd3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtAdd3.KeyPress
        Dim loRule As New clsValidate.CustomValidationRule
        Dim llValid As Boolean = loRule.Validate(Me, e.KeyChar, CStr(sender.Properties.Tag), "KeyPress", False)
        If Not llValid Then e.KeyChar = ChrW(0)
    End Sub

    Private Sub ctxtCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtCity.KeyPress
        Dim loRule As New clsValidate.CustomValidationRule
        Dim llValid As Boolean = loRule.Validate(Me, e.KeyChar, CStr(sender.Properties.Tag), "KeyPress", False)
        If Not llValid Then e.KeyChar = ChrW(0)
    End Sub

    Private Sub ctxtState_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtState.KeyPress
        Dim loRule As New clsValidate.CustomValidationRule
        Dim llValid As Boolean = loRule.Validate(Me, e.KeyChar, CStr(sender.Properties.Tag), "KeyPress", False)
        If Not llValid Then e.KeyChar = ChrW(0)
    End Sub

#End Region

#Region "Overridden Method for Customization"

    Private Function SaveRegion(ByRef pcMessage As String) As Boolean

        ' The first item, "fcSveKey", is a bare marker. Every item after it is a "column=value"
        ' pair taken straight from the controls, with the state trimmed and the firm list taken
        ' from Firms.
        Dim llRetVal_VB_6_0 As New ArrayList()
        llRetVal_VB_6_0.Add("fcSveKey")
        llRetVal_VB_6_0.Add("fcCmpcd=" & mCucat)
        llRetVal_VB_6_0.Add("fcFirmno=" & Firms)
        llRetVal_VB_6_0.Add("fcregcd=" & ctxtRegionCode.Text)
        llRetVal_VB_6_0.Add("fcName=" & ctxtRegionName.Text)
        llRetVal_VB_6_0.Add("fcadd1=" & ctxtAdd1.Text)
        llRetVal_VB_6_0.Add("fcadd2=" & ctxtAdd2.Text)
        llRetVal_VB_6_0.Add("fcadd3=" & ctxtAdd3.Text)
        llRetVal_VB_6_0.Add("fcstate=" & mLocationTrio.TxtEditState.Text.Trim)
        llRetVal_VB_6_0.Add("fcity=" & ctxtCity.Text)
        llRetVal_VB_6_0.Add("fnpincode=" & ntxtPinCode.Text)
        llRetVal_VB_6_0.Add("fccucat=" & leZonalCode.EditValue)

        ' The result is read as a two-dimensional array. The status sits at (0, 2), and the
        ' message is taken from row 2 at a column equal to the total element count minus 2.
        Dim lcReturnArray As Object = clsCommon.CallProcedure("prSaveConventional", llRetVal_VB_6_0, GlobalFunctions.UserId, GlobalFunctions.TerminalName, GlobalFunctions.DpIds(0), 1)

        ' A status of "E" stores the message and returns True, leaving the caller to show it. Any
        ' other status shows the message here and returns False.
        If lcReturnArray.GetValue(0, 2) = "E" Then
            pcMessage = lcReturnArray.GetValue(2, lcReturnArray.Length - 2).ToString
        Else
            pcMessage = lcReturnArray.GetValue(2, lcReturnArray.Length - 2).ToString
            Dim W As DialogResult = GlobalFunctions.ShowMessage(pcMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If

        Return True
    End Function

#End Region


#Region "Overrided Validation Function"

    ''' <summary>
    ''' pControl is late bound, so any control with a Text property works. An empty Text shows
    ''' pCaption as a tooltip on that control.
    ''' </summary>
    Private Function IsControlFilled(ByVal pControl As Object, ByVal pCaption As String) As Boolean

        If pControl.Text.ToString.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pControl, pCaption, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.RightTop, True)
            Return False
        End If

        Return True
    End Function

    Private Function ValidateForm() As Boolean

        ' Checks stop at the first failure, so only one tooltip appears. The region code must be
        ' filled before CheckCodeExist runs on it.
        If Not IsControlFilled(chkCboEditFirmNo, "Firm No.") Then Return False

        If Not IsControlFilled(leZonalCode, "Zonal Code") Then Return False

        If Not IsControlFilled(ctxtRegionCode, "Region Code") Then Return False

        If Not CheckCodeExist(Nothing) Then Return False

        If Not IsControlFilled(ctxtRegionName, "Region Name") Then Return False

        If Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then Return False

        Return True

    End Function

#End Region


    Private Function GetSelectedFirms() As String
        ' Whatever GetFirmNumber returns is cut at the last occurrence of "fcfirmno", keeping only
        ' the text before it. An empty result means no firm is checked.
        Dim lcfirmNo As String = GetFirmNumber("fcfirmno", mCucat)
        ''return if no firm 
        If lcfirmNo.Equals(String.Empty) Then Return String.Empty

        lcfirmNo = lcfirmNo.Substring(0, lcfirmNo.LastIndexOf("fcfirmno"))

        Return lcfirmNo
    End Function

    Private Function IsFirmSelected() As Boolean
        ' Shared by the zonal-code popup, key and wheel handlers; when it returns False the caller
        ' blocks the change.
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select atleast one firm code", Nothing, DevExpress.Utils.ToolTipLocation.RightTop, True)
            Return False
        End If

        Return True
    End Function

#Region "Required Abstract Method by base class"
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String

        ' The sequence numbers are swapped on purpose: a request for 3 asks the helper for variant
        ' 2, and any other value, including the default 2, asks for variant 3.
        If lnQuerySeq.Equals(3) Then
            Return moCLsNSDLMaster.getNSDLRegionMaster(GlobalFunctions.CompanyId, 2, GlobalFunctions.EncryptFlag)
        Else
            Return moCLsNSDLMaster.getNSDLRegionMaster(GlobalFunctions.CompanyId, 3, GlobalFunctions.EncryptFlag)
        End If
    End Function

    Public Overrides Function GetOrderBy() As String
        ' Sorts by region code, then firm, matching the two keys that FindIndex is given.
        Return " Order by fcregcd,fcfirmno"
    End Function

    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim lds As DataRow
        ' The region code and firm of the focused row in the all-data grid feed FindIndex, which
        ' locates and shows that record.
        lds = grVWAllData.GetFocusedDataRow
        Dim lcCode As String = lds.Item("fcRegCd").ToString
        Dim lcFirmNo As String = lds.Item("fcFirmno").ToString
        FindIndex(String.Format("fcregcd='{0}'", lcCode.Replace("'", "''")), lcFirmNo, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        ' Variant 4 of the query fills the record navigator, keyed on fcRegCd, together with the
        ' firm combo.
        Dim lcQueryRegion = moCLsNSDLMaster.getNSDLRegionMaster(GlobalFunctions.CompanyId, 4, GlobalFunctions.EncryptFlag)
        Dim key() As String = {"fcRegCd"}
        FillDNFillDisplay(lcQueryRegion, key, chkCboEditFirmNo, GlobalFunctions.EncryptFlag)
    End Sub

#End Region

#Region "Methods"

    Private Sub AssignCodeNameControls()
        ' These base-class slots tell the shared code which controls hold the record's code and
        ' name.
        TxtCode = ctxtRegionCode
        TxtName = ctxtRegionName
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub DisableFirmGridEdit()
        ' The firm grid is read-only until EditRecord makes it editable again.
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' pFirmList overrides the checked firms when given. Otherwise GetSelectedFirms supplies them,
    ''' and an empty selection leaves out both the In and Firms parts.
    ''' </summary>
    Private Sub FillZonalCodes(Optional ByVal pFirmList As String = Nothing)

        Dim lcRaNonMaintainedFirm As String = moCLsNSDLMaster.getNSDLRegionMaster(GlobalFunctions.CompanyId, 1, GlobalFunctions.EncryptFlag)
        Dim lcReturnedFirm As String = String.Empty
        If pFirmList Is Nothing Then
            lcReturnedFirm = GetSelectedFirms()
        Else
            lcReturnedFirm = pFirmList
        End If

        If GlobalFunctions.EncryptFlag = "TRUE" Then
            lcRaNonMaintainedFirm = CommonCryptoEngine.DecryptSql(lcRaNonMaintainedFirm, "YOUR_SQL_DECRYPT_KEY")
            Dim lstr() As String = Split(lcRaNonMaintainedFirm, "|")
            lcRaNonMaintainedFirm = lstr(0)
        End If

        ' For base text Q and firms "F1,F2", the result is Q & " In[F1,F2]" & "]" & " Firms[2",
        ' where 2 is the comma-split count. With no firms, only "]" is appended.
        If Not lcReturnedFirm.Equals(String.Empty) Then
            ''''''In[A,B,C]'''''''
            lcRaNonMaintainedFirm = lcRaNonMaintainedFirm & " In[" & lcReturnedFirm & "]"
        End If
        lcRaNonMaintainedFirm = lcRaNonMaintainedFirm & "]"

        If Not lcReturnedFirm.Equals(String.Empty) Then
            lcRaNonMaintainedFirm = lcRaNonMaintainedFirm & " Firms[" & lcReturnedFirm.Split(",").Count.ToString
        End If

        ' The zonal value is cleared before the list is rebound, so an old code cannot stay
        ' selected against a new firm list.
        leZonalCode.EditValue = Nothing
        If GlobalFunctions.EncryptFlag = "TRUE" Then
            GlobalFunctions.RandomValue = Rnd()
            lcRaNonMaintainedFirm = lcRaNonMaintainedFirm & "|" & GlobalFunctions.RandomValue
            Logger.WriteLog(LogCategory.Sql, "SQL DtlCmds.vb ==> Decrypted Query" & lcRaNonMaintainedFirm)
            lcRaNonMaintainedFirm = CommonCryptoEngine.EncryptSql(lcRaNonMaintainedFirm, "YOUR_SQL_ENCRYPT_KEY")
            Logger.WriteLog(LogCategory.Sql, "SQL DtlCmds.vb ==> Encrypted Query" & lcRaNonMaintainedFirm)
        End If
        leZonalCode.Properties.DataSource = GlobalFunctions.GetDataTable(lcRaNonMaintainedFirm, GlobalFunctions.EncryptFlag).AsDataView

    End Sub

    Private Sub AssignCodeExistMapping()
        ''''Set base class variable 
        moCodeExistStruct.CodeColumnName = ("fcRegCd")
        ' Code-existence checks in the base class look up fcRegCd in TblNSDL90master and report it
        ' as "Region Code".
        moCodeExistStruct.TableName = "TblNSDL90master"
        moCodeExistStruct.NameShown = "Region Code"
    End Sub

#End Region


#Region "Operation Controller"

    Private Sub SaveRecord()

        Dim lcSqlMsg As String

        ' msgBoxResult holds the user's answer to the menu bar's save prompt. Yes validates and
        ' saves, No discards the changes and resets the screen, and Cancel leaves the form as it
        ' is.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If ValidateForm() Then
                lcSqlMsg = String.Empty
                ' Only a True result, the "E" status, goes on to show the message and reset;
                ' otherwise SaveRegion has already shown its own message.
                If Not SaveRegion(lcSqlMsg) Then
                    Exit Sub
                End If

                Dim W As DialogResult = GlobalFunctions.ShowMessage(lcSqlMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                CommonAfterOperation(grVwFirmDetails)
            End If
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            '''dont save
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
            ''''do nothing cancel holds the screen
        End If

    End Sub


    Private Sub AddRecord()

        ' New-record mode unlocks the region code, unbinds the firm grid, clears every firm check,
        ' and reloads the zonal list with no firm filter.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtRegionCode.Enabled = True
        grConFirmDetails.DataSource = Nothing

        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)

        chkCboEditFirmNo.Focus()

        FillZonalCodes()

    End Sub


    Private Sub BrowseRecord()

        Dim lcQuery As String = GetDisplayQuery()
        Dim lcbrow As New FrmCommonBrowse
        With lcbrow
            .pcBrowFormCap = "Browse " & Me.Text
            .pcColWidth = "fcregcd,75|regname,135|Firm No.,110"
            .Width = 1000
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "Select Search Text"
            .mbmultivalue = True
            ' The handler is attached for the life of the dialog and removed on both the cancel
            ' path and the normal path, so the browse grid does not keep this form referenced.
            AddHandler lcbrow.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim llDialogResult As DialogResult = .ShowDialog(Me)
            ''''''''' if form is closed with the cancel button being clicked on the form'''''
            If .pcBrowRetString Is Nothing Then
                RemoveHandler lcbrow.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
                .Dispose()
                Exit Sub
            End If
        End With

        Dim larry() As String = Split(lcbrow.pcBrowRetString, "|")
        If larry.Count > 0 Then
            ' Firm and region code come from the browse grid's focused row, not from the returned
            ' string, which is only checked for presence.
            Dim lccucat As Object = lcbrow.grvwBrowse.GetRowCellValue(lcbrow.grvwBrowse.FocusedRowHandle, ("fcFirmno"))
            Dim lcCode As Object = lcbrow.grvwBrowse.GetRowCellValue(lcbrow.grvwBrowse.FocusedRowHandle, ("fcregcd"))
            Dim lcWhereClause = "fcregcd='" & Convert.ToString(lcCode).Replace("'", "''") & "'"
            FindIndex(lcWhereClause, lccucat, True, False)
        End If
        RemoveHandler lcbrow.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        lcbrow.Dispose()
        lcbrow = Nothing

    End Sub


    Private Sub FindRecord()

        ' Asks for the search variant, which GetDisplayQuery maps to helper variant 2.
        Dim lcQuery As String = GetDisplayQuery(3)
        ''''''FOR ENCRYPT DATA''''''
        If GlobalFunctions.EncryptFlag = "TRUE" Then
            lcQuery = CommonCryptoEngine.DecryptSql(lcQuery, "YOUR_SQL_DECRYPT_KEY")
            Dim lstr() As String = Split(lcQuery, "|")
            lcQuery = lstr(0)
        End If

        Dim lcSearchFlm As New frmCommonSearch
        lcSearchFlm.pcSearchFormCap = "Search " & Text

        With lcSearchFlm
            .pcColWidth = "fcCode,60|fcRegname,135|FirmNo,110"
            .Height = 348
            .Width = 850
            .SearchSQL = lcQuery
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "Region Code,mopCode,fcCode|Region Name,mopName,fcRegname|Firm No.,mopFirmno,fcFirmno"

            AddHandler lcSearchFlm.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim llDialogResult As DialogResult = .ShowDialog(Me)
        End With

        ' A cancelled search leaves pcSearchRetString empty, and VB Split returns a single
        ' element, so the Count > 1 test skips it. Otherwise elements 3 and 5 give the region code
        ' and firm.
        Dim larry() As String = Split(lcSearchFlm.pcSearchRetString, "|")
        If larry.Count > 1 Then
            Dim lcWhereClause = "fcregcd='" & larry(3).Replace("'", "''") & "'"
            FindIndex(lcWhereClause, larry(5), True, False)
        End If
        RemoveHandler lcSearchFlm.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        lcSearchFlm.Dispose()
        lcSearchFlm = Nothing

    End Sub

    Private Sub DeleteRecord()

        Dim lcMsg As String = String.Empty
        ' Deletion sends the same prSaveConventional call as saving, built from the values
        ' currently on screen. The screen resets only when the result is True.
        If SaveRegion(lcMsg) Then
            CommonAfterOperation(grVwFirmDetails)
        End If

        If Not lcMsg.Equals(String.Empty) Then
            GlobalFunctions.ShowMessage(lcMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    Private Sub EditRecord()
        ' The region code, firm list and zonal code are frozen while editing, so only the name,
        ' address and firm-grid values can change.
        ctxtRegionCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        leZonalCode.Enabled = False
        ctxtRegionName.Focus()
    End Sub

#End Region


#Region "Implemented IOperationController"
    Private Sub IZensatroOperation_frmSave() Implements IZensatroOperation.frmSave
        SaveRecord()
    End Sub

    Private Sub IZensatroOperation_frmAdd() Implements IZensatroOperation.frmAdd
        AddRecord()
    End Sub

    Private Sub IZensatroOperation_frmBrowse() Implements IZensatroOperation.frmBrowse
        BrowseRecord()
    End Sub

    Private Sub IZensatroOperation_frmDelete() Implements IZensatroOperation.frmDelete
        DeleteRecord()
    End Sub

    Private Sub IZensatroOperation_frmEdit() Implements IZensatroOperation.frmEdit
        EditRecord()
    End Sub

    Private Sub IZensatroOperation_frmFind() Implements IZensatroOperation.frmFind
        FindRecord()
    End Sub

    ''' <summary>
    ''' Excel export, refresh and exit requests do nothing on this form.
    ''' </summary>
    Private Sub IZensatroOperation_frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Private Sub IZensatroOperation_frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Private Sub IZensatroOperation_frmExit() Implements IZensatroOperation.frmExit

    End Sub
#End Region

#Region "implemented IOperationRole"
    Private Sub IDpAssignment_AssignRequiredDp() Implements IDpAssignment.AssignRequiredDp
        ' The form declares that it works with the NSDL depository, keyed by its own type.
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, GetType(FrmNSDLRegionMaster))
    End Sub

    Private Sub IDpAssignment_ChangeCurrentDp() Implements IDpAssignment.ChangeCurrentDp
        ' Switching depository re-runs the full setup, which rebuilds mLocationTrio and reloads
        ' the firm list and navigator.
        SetupForm()
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Ties this form's permissions to the region master menu entry under the master tasks
        ' menu.
        Return New CCMRole("mnuNSDLRegionMaster", "mnuTasksMaster", "NSDL Region Master", Me)
    End Function

#End Region

#Region " IMenuDetail implementation "

    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return GlobalForms.MainForm.MenuBar.mnuNSDLRegionMaster
        End Get
    End Property

#End Region

End Class
