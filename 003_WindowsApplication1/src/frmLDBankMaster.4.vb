' Drives a bank master maintenance form: it prepares the form's controls, checks the entered bank
' details, and saves them through a stored procedure. The save sends the form's values as one
' ordered parameter list and reads back a text reply. The toolbar's Add, Edit and Save operations
' call into this code through the operation interface, and the confirmation path runs the form's
' own checks before that same save routine. Clicking a grid row or moving the focused row reloads
' the record by bank code and row id. With Option Compare Text, the string comparisons here ignore
' case.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService
Imports CCMService.Entity
Imports TORVEDOR
Imports CCMService.Common

Partial Public Class frmLDBankMaster
    Inherits ZensatroCommon.FrmLdBase
    Implements ILDCCMOperation
    Implements TORVEDOR.IOperationRole

    ''' <summary>
    ''' Runs setup in a fixed order: field links and code-check settings come first, then the firm
    ''' details grid is reset and refilled, and finally length limits are applied from the
    ''' LDBankMaster entity.
    ''' </summary>
    Private Sub Intialize()
        InitializeVariables()
        InitializeComboControl()
        LayCtrlSubGroup.StyleController = StyleController
        LdcCommFunc.ClearGridFormatConditions(grVwFirmDetails)
        FillFirmDetails(Nothing, Nothing)
        SetLenthValidation(Of LDBankMaster)(Me)
    End Sub
    ''' <summary>
    ''' Points the base form's generic code textbox and select checkbox at this form's own controls.
    ''' </summary>
    Private Sub InitializeVariables()
        TxtCode = ctxtBankCode
        RepChkEdit = RepChkSelect
    End Sub
    ''' <summary>
    ''' Sets the table, code column and display name that the shared code-existence check uses for
    ''' this form.
    ''' </summary>
    Private Sub InitializeComboControl()
        moCodeExistStruct.CodeColumnName = "odinbankcode"
        moCodeExistStruct.TableName = "ODINBankMaster"
        moCodeExistStruct.NameShown = "Name"
    End Sub

    ''' <summary>
    ''' Makes the firm grid read-only and disables the IFSC, atom bank, alpha account and RTGS limit
    ''' editors. CommonAddEditSave still sends their values.
    ''' </summary>
    Private Sub OnLoad()
        mnuBarAutomate.moFormLayCtrl = LayCtrlSubGroup
        grVwFirmDetails.OptionsBehavior.Editable = False
        ctxtcommonifsccode.Enabled = False
        ctxtatombankcode.Enabled = False
        lealphaaccount.Enabled = False
        ntxtRTGSValueLimit.Enabled = False
    End Sub

    ''' <summary>
    ''' Only limits the city editor to 15 characters; it does not move focus.
    ''' </summary>
    Private Sub FocusOnCode()
        moCityHost.TxtEditCity.Properties.MaxLength = 15
    End Sub

    ''' <summary>
    ''' Sends every field to the stored procedure as a positional list. The position of each entry
    ''' must match the parameter order the procedure expects. It returns False after showing the
    ''' reply when the save fails, or True with the reply's second piece in pcResultStr.
    ''' </summary>
    Private Function CommonAddEditSave(ByRef pcResultStr As String) As Boolean
        ' IIf evaluates both arguments, and the shared firm list is used only when no default firm
        ' is set.
        Dim lcFirms As Object = IIf(pcDefaultfirm.Equals(String.Empty), Firms, pcDefaultfirm)
        Dim loParams As New ArrayList
        Dim loResult As Object
        Dim lcResult() As String
        With loParams
            .Add("")
            .Add("" & mCucat)
            .Add("" & lcFirms)
            .Add("" & ctxtBankCode.Text)
            .Add("" & CtxtBankName.Text)
            .Add("" & ctxtAdd1.Text)
            .Add("" & ctxtAdd2.Text)
            .Add("" & ctxtAdd3.Text)
            .Add("" & moCityHost.TxtEditCity.Text.Trim())
            .Add("" & ntxtPinCode.Text)
            .Add("" & spneditAcNoLen.Value)
            .Add("" & ctxtRtgsname.Text.Trim())
            ' The trimmed user id must be at least four characters long, or Substring throws
            ' before the procedure runs.
            .Add("" & LdcCommFunc.cUserId.Trim().Substring(0, 4))
            .Add("" & CmbPaymentMode.Text)
            .Add("" & cTxtODINBankC.Text.ToString())
            ' Checkbox states travel as 1 or 0. An indeterminate state counts as 0.
            .Add("" & IIf(ChkMapping.CheckState = CheckState.Checked, 1, 0))
            .Add("" & cTxtLienCode.Text.ToString())
            .Add("" & IIf(ChkDualMap.CheckState = CheckState.Checked, 1, 0))
            .Add("" & IIf(chkAtomBank.CheckState = CheckState.Checked, 1, 0))
            .Add("" & ctxtatombankcode.Text)
            .Add("" & ctxtcommonifsccode.Text)
            ' An account lookup with no selected value is sent as an empty string.
            .Add("" & Convert.ToString(lealphaaccount.EditValue))
            .Add("" & Convert.ToString(leasbaaccount.EditValue))
            .Add("" & ntxtRTGSValueLimit.Text)
        End With
        loResult = ExecuteProcedure("", loParams, LdcCommFunc.oConnection, LdcCommFunc.cConnectionString, LdcCommFunc.cSchemas(0), 1)
        lcResult = Split(CStr(loResult), "", -1, CompareMethod.Text)
        ' The first two characters of the reply decide the outcome. On failure, pcResultStr is
        ' left untouched, so callers still hold their initial empty value.
        If loResult.Substring(0, 2) <> "" Then
            LdcCommFunc.cCcmMessageBox(CStr(loResult), Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            pcResultStr = lcResult(1).Trim()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which is shown as a tooltip on that
    ''' control. The existence check runs only after the code is known to be non-blank. Address and
    ''' PIN checks come last.
    ''' </summary>
    Private Function ValidForSave() As Boolean
        If chkCboEditFirmNo.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf ctxtBankCode.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtBankCode, "", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf Not CheckCodeExist(Nothing) Then
            Return False
        ElseIf ctxtBankCode.Text.StartsWith("") Then
            moCcmTooltip.ShowToolTip(ctxtBankCode, "", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf CtxtBankName.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(CtxtBankName, "", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf CtxtBankName.Text.StartsWith("") Then
            moCcmTooltip.ShowToolTip(CtxtBankName, "", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then
            Return False
        ElseIf Not PinCodeValidation(ntxtPinCode) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Mode 1 is requested only for sequence 3. Any other value, including the default 2, requests
    ''' mode 2, using the current year, month and default firm.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional lnQuerySeq As Integer = 2) As String
        Dim lcQuery As String = ""
        If lnQuerySeq.Equals(3) Then
            lcQuery = moZensatroComp.getLDBankMaster(LdcCommFunc.cUserSchema, 1, nCurrYear, nCurrMonth, LdcCommFunc.cDefaultFirm)
        Else
            lcQuery = moZensatroComp.getLDBankMaster(LdcCommFunc.cUserSchema, 2, nCurrYear, nCurrMonth, LdcCommFunc.cDefaultFirm)
        End If
        Return lcQuery
    End Function

    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        ' Resizes the columns to fit after the base class has loaded the rows.
        grVWAllData.BestFitColumns()
    End Sub

    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim loDataRow As DataRow = grVWAllData.GetFocusedDataRow()
        Dim lcName As String = loDataRow("Name").ToString()
        Dim lcRowId As String = loDataRow("Rowid").ToString()
        ' The row's Name value is used as the bank code in the lookup filter, together with the
        ' row id.
        FindIndex(String.Format("Odinbankcode = '{0}'", lcName), lcRowId, True, True)
    End Sub

#Region "Form Control Methods"

#Region "Fill Display"
    Public Overrides Sub FillDNFillDisplay()
        Dim lcQuery As String
        ' Mode 3 needs no year or month, so both are passed blank. The result feeds the firm
        ' checklist, with Name as the only display column.
        lcQuery = moZensatroComp.getLDBankMaster(LdcCommFunc.cUserSchema, 3, "", "", LdcCommFunc.cDefaultFirm)
        Dim lcCtrlName(0) As String
        lcCtrlName(0) = "Name"
        FillDNFillDisplay(lcQuery, lcCtrlName, chkCboEditFirmNo, LdcCommFunc.cDefaultFirm)
    End Sub
#End Region

#End Region

    Private Sub CtxtBankCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtBankCode.KeyPress
        ' Limits bank code keystrokes to alphanumeric characters.
        moCcmValidation.ValidateSpecialChars(e, ValidationText.Alphanumeric, True, False)
    End Sub

    Private Sub frmLDBankMaster_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub frmLDBankMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            OnLoad()
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Fills the data in the controls using viewed row in the grid.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(sender As Object, e As RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles are group or special rows without data, so they are ignored.
        If e.RowHandle < 0 Then Exit Sub
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Firm").Equals("ALL") Then Exit Sub
        ' While adding or editing, a click must not reload the record over unsaved input.
        If mCucat = "Edit" Or mCucat = "Add" Then Exit Sub
        Dim lcCode As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "Rowid")
        Dim lcCtxtCode = ctxtBankCode.Text
        ' Reloads using the code currently in the textbox and the clicked firm row's Rowid.
        FindIndex(String.Format("Odinbankcode = '{0}'", lcCtxtCode), lcCode, False, True)
    End Sub

    Private Sub frmLDBankMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then 'Help For Add New BankMaster Entry
            Help.ShowHelp(Me, Application.StartupPath + "\help1.chm", HelpNavigator.TopicId, "35")
        End If
    End Sub

    ''' <summary>
    ''' One F1 handler serves many editors. The help topic is chosen from the sender's Name, and
    ''' with Option Compare Text that match ignores case, so "CtxtBankCode" matches ctxtBankCode.
    ''' Controls whose names match no branch open no help.
    ''' </summary>
    Private Sub CtxtBankName_KeyDown(sender As Object, e As KeyEventArgs) Handles CtxtBankName.KeyDown, ctxtBankCode.KeyDown, _
                                                    ctxtAdd2.KeyDown, ntxtPinCode.KeyDown, TxtEditCity.KeyDown, ctxtAdd1.KeyDown, _
                                                        ctxtAdd3.KeyDown, chkCboEditFirmNo.KeyDown, ctxtRtgsname.KeyDown, spneditAcNoLen.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim objCtrlName = sender.Name
            If objCtrlName = "CheckEdit" Then
                Help.ShowHelp(Me, Application.StartupPath + "\help1.chm", HelpNavigator.TopicId, "75")
            ElseIf objCtrlName = "TextEdit" Then
                Help.ShowHelp(Me, Application.StartupPath + "\help1.chm", HelpNavigator.TopicId, "33")
            ElseIf objCtrlName = "CtxtBankCode" Then
                Help.ShowHelp(Me, Application.StartupPath + "\help1.chm", HelpNavigator.TopicId, "71")
            ElseIf objCtrlName = "CtxtBankName" Then
                Help.ShowHelp(Me, Application.StartupPath + "\help1.chm", HelpNavigator.TopicId, "72")
            ElseIf objCtrlName = "CtxtAdd3" Then
                Help.ShowHelp(Me, Application.StartupPath + "\help1.chm", HelpNavigator.TopicId, "10")
            ElseIf objCtrlName = "TxtEditCity" Then
                Help.ShowHelp(Me, Application.StartupPath + "\help1.chm", HelpNavigator.TopicId, "73")
            ElseIf objCtrlName = "SpnEditAcNoLen" Then
                Help.ShowHelp(Me, Application.StartupPath + "\help1.chm", HelpNavigator.TopicId, "48")
            End If
        End If
    End Sub

    Private Sub CtxtBankName_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CtxtBankName.KeyPress
        Dim lcValidationText As String = ValidationText.Alphanumeric
        ' A key is rejected only when it is neither a letter, a digit, nor an allowed special
        ' character. Setting Handled stops the rejected character from reaching the textbox.
        If (Not moCcmValidation.ValidateCharacter(e, False, False) AndAlso Not moCcmValidation.ValidateNumber(e, False, False)) AndAlso Not moCcmValidation.ValidateSpecialChars(e, lcValidationText, False, mbTreatCharAsValid) Then
            moCcmTooltip.ShowToolTip(sender, "Invalid Character", Nothing, ToolTipLocation.LeftCenter, True)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Acts on the menu bar's confirmation answer. Yes runs the menu and form checks, saves, shows
    ''' the reply and resets the form. No resets without saving. Cancel leaves everything as it is,
    ''' so editing continues.
    ''' </summary>
    Private Sub BtnEditSave()
        Dim rtnValue As DialogResult
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            If mnuBarAutomate.ValidForSave = False Then Exit Sub
            If Me.ValidForSave() = False Then Exit Sub

            Dim lcResultStr As String = String.Empty
            If CommonAddEditSave(lcResultStr) = False Then
                Exit Sub
            End If
            rtnValue = LdcCommFunc.cCcmMessageBox(lcResultStr, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then
        End If
    End Sub

#Region "ZENSATROOperation Functions"

#Region "Edit"

    ''' <summary>
    ''' Enables editing, clears the firm grid and the firm selections, and moves focus to the firm
    ''' list so firms are picked before anything else.
    ''' </summary>
    Private Sub EditCtrl() Implements ILDCCMOperation.Edit
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtBankCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub
#End Region

#Region "Save"

    Private Sub SaveBankDetails() Implements ILDCCMOperation.Save
        Dim lcResultStr As String = String.Empty
        ' The form is reset only on success. On failure the message was already shown inside
        ' CommonAddEditSave, and lcResultStr stays empty, so no second box appears.
        If CommonAddEditSave(lcResultStr) = True Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If lcResultStr.Equals(String.Empty) = False Then
            Dim dr As DialogResult = LdcCommFunc.cCcmMessageBox(lcResultStr, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub
#End Region

#Region "Add"

    ''' <summary>
    ''' In add mode, the bank code and firm list are locked, the firm grid becomes editable, and
    ''' input starts at the bank name.
    ''' </summary>
    Private Sub AddBankDetails() Implements ILDCCMOperation.Add
        ctxtBankCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        CtxtBankName.Focus()
    End Sub
#End Region

#End Region

End Class
