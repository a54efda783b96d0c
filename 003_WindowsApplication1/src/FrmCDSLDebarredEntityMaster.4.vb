' Option Compare Text makes every string comparison here case-insensitive, including the mCucat
' mode checks and the save status code. The form saves and validates a debarred-entity record for
' whichever depository is current, CDSL or NSDL. frmSave builds an ordered list of name-prefixed
' values and hands it to ExecuteFunction, then reads a two-character status back. The Validating
' handlers check fields, and hold focus on bad input, only while mCucat is not csViewMode, and
' frmSave sets that mode after a successful save. The interface region picks the depository form
' and the operation role.
Option Compare Text

Imports DevExpress.XtraEditors
Imports LdSchil
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports DevExpress.Utils

Partial Public Class FrmCDSLDebarredEntityMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IDpAcceptor, IOperationRole

    ''' <summary>
    ''' Builds the query text for the duplicate entity-name check when the current depository is
    ''' CDSL.
    ''' </summary>
    Private moCDSLMasterdetails As TORVEDOR.clsCDSLMasterdetails
    ''' <summary>
    ''' Builds the same duplicate-check query text when the current depository is NSDL.
    ''' </summary>
    Private moNSDLmasterdetails As TORVEDOR.clsNSDLmasterdetails

    'Implementing ILDccmOperations interface

    Private Sub frmSave() Implements IZensatroOperation.frmSave
        ' Acts on the answer already stored in mnuBarAutomate.msgBoxResult: Yes saves, No runs
        ' CommonAfterOperation(Nothing), and Cancel leaves everything as it is.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            ' Validating fires only when focus leaves a control, so a required field the user
            ' never entered is caught here instead.
            If chkCboEditFirmNo.Text = "" Then
                moCcmTooltip.ShowToolTip(chkCboEditFirmNo, csMsgCCMReq, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                Exit Sub
            End If
            If cTxtEntityName.Text = "" Then
                moCcmTooltip.ShowToolTip(cTxtEntityName, csMsgEntityNameReq, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                Exit Sub
            End If
            ' Each entry is a parameter-name prefix joined to its value, so the order of the Add
            ' calls is the order ExecuteFunction receives.
            Dim msFields As New ArrayList
            Dim msResult As String = ""
            If GetCurrentDpName() = csNSDL Then
                With msFields
                    .Add(csVarCurrDate)
                    .Add(nvFirmCode & mCucat)
                    .Add(nvAccType)
                    ' When mCucat is "D" (or "d", since comparison is textual), the debar code
                    ' prefix goes with no value; otherwise moDebarredCode is appended.
                    If mCucat = "D" Then
                        .Add(nvDeBarCode)
                    Else
                        .Add(nvDeBarCode & moDebarredCode)
                    End If
                    .Add(nvEntityName & cTxtEntityName.Text.ToString.Trim)
                    ' ArrayList.Add returns the new index, so iPos is 5 here: date 0, firm 1,
                    ' account type 2, debar code 3, entity name 4.
                    Dim iPos As Integer = .Add(nvAddress1 & cTxtAddress1.Text.ToString.Trim)
                    .Add(nvAddress2 & cTxtAddress2.Text.ToString.Trim)
                    .Add(nvAddress3 & cTxtAddress3.Text.ToString.Trim)
                    .Add(nvCity & cTxtCity.Text.ToString.Trim)
                    .Add(nvPinCode & cTxtPinCode.Text.ToString.Trim)
                    .Add(nvPANNo & cTxtPanNo.Text.ToString.Trim)
                    .Add(nvTelephone1 & cTxtTelephoneNO1.Text.ToString.Trim)
                    .Add(nvTelephone2 & cTxtTelephoneNo2.Text.ToString.Trim)
                    ' Both dates are written as text in csShortDFormat rather than as DateTime
                    ' values, so the stored function receives the same format from either branch.
                    .Add(nvStartDate & DtStartDate.DateTime.ToString(csShortDFormat))
                    .Add(nvEndDate & DtEndDate.DateTime.ToString(csShortDFormat))
                    msResult = CStr(ExecuteFunction(csFuncNSDLDebarredEntityMasterSave, msFields, SOraConnectionString, SOraDbType, SOraProcName(0), 1))
                End With
            Else
                ' The CDSL list has no debar-code entry, so every later value sits one position
                ' earlier than in the NSDL list and iPos comes out as 4.
                With msFields
                    .Add(csVarCurrDate)
                    .Add(nvFirmCode & mCucat)
                    .Add(nvAccType)
                    .Add(nvEntityName & cTxtEntityName.Text.ToString.Trim)
                    Dim iPos As Integer = .Add(nvAddress1 & cTxtAddress1.Text.ToString.Trim)
                    .Add(nvAddress2 & cTxtAddress2.Text.ToString.Trim)
                    .Add(nvAddress3 & cTxtAddress3.Text.ToString.Trim)
                    .Add(nvCity & cTxtCity.Text.ToString.Trim)
                    .Add(nvPinCode & cTxtPinCode.Text.ToString.Trim)
                    .Add(nvPANNo & cTxtPanNo.Text.ToString.Trim)
                    .Add(nvTelephone1 & cTxtTelephoneNO1.Text.ToString.Trim)
                    .Add(nvTelephone2 & cTxtTelephoneNo2.Text.ToString.Trim)
                    .Add(nvStartDate & DtStartDate.DateTime.ToString(csShortDFormat))
                    .Add(nvEndDate & DtEndDate.DateTime.ToString(csShortDFormat))
                    msResult = CStr(ExecuteFunction(csFuncCDSLDebarredMasterSave, msFields, SOraConnectionString, SOraDbType, SOraProcName(0), 1))
                End With
            End If
            ' View mode is set only after a successful save, so the form stays in edit mode
            ' when the save fails and the Validating handlers keep running their checks.
            ' The first two characters of the result are a status code and the rest is the
            ' message. The message is shown on both success and failure.
            If msResult.Substring(0, 2) <> csSuccess Then
                CcmMsgBox(msResult.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Else
                CcmMsgBox(msResult.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                mCucat = csViewMode
                ' Re-enables all toolbar buttons and locks the form's controls through
                ' LD_EnableChange(Me, False) before the saved record is reloaded.
                mnuBarAutomate.moLDToolBar.LD_EnableDisableToolBar(mnuBarAutomate.brMainMenu, csAllButton)
                mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, False)
                ' Reloads the record just saved, looked up by the entity name still in the text
                ' box.
                DisplayRecord(0, Nothing, cTxtEntityName.Text)
                mnuBarAutomate.DNFillDisplay.Enabled = True
            End If
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            ' Answering No abandons the edit through CommonAfterOperation without saving anything.
            CommonAfterOperation(Nothing)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
        End If
    End Sub
    Private Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub
    Private Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub


    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub
    ''' <summary>
    ''' Requires a non-blank name, then queries the current depository's master table for it. Any
    ''' returned row means the name already exists, and focus stays in the box.
    ''' </summary>
    Private Sub cTxtEntityName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtEntityName.Validating
        If mCucat <> csViewMode Then
            If cTxtEntityName.Text.ToString.Trim = "" Then
                moCcmTooltip.ShowToolTip(cTxtEntityName, csMsgRequired, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            Else
                Dim msFields As String = ""
                Dim dtblResult As New DataTable
                Dim msException As String = ""
                If GetCurrentDpName() = csNSDL Then
                    ' Mode 3 with the trimmed name selects the lookup by entity name. The builder
                    ' returns the query text only, and FillDtBl runs it below.
                    msFields = moNSDLmasterdetails.getNSDLDebarredEntityMaster(sgConnectionString, 3, cTxtEntityName.Text.Trim, nvProcId)
                Else
                    msFields = moCDSLMasterdetails.getCDSLDebarredEntityMaster(sgConnectionString, 3, cTxtEntityName.Text.Trim, nvProcId)
                End If

                ' msException is passed by reference to FillDtBl, and only the row count decides
                ' the outcome here.
                dtblResult = FillDtBl(msFields, SOraConnectionString, SOraDbType, SOraProcName(0), msException, nvProcId)
                If dtblResult.Rows.Count > 0 Then
                    moCcmTooltip.ShowToolTip(cTxtEntityName, csMsgDataExists, Nothing, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Requires a pin code of at least six characters. The length check uses the untrimmed text, so
    ''' "12345 " has length 6 and passes.
    ''' </summary>
    Private Sub cTxtPinCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtPinCode.Validating
        If mCucat <> csViewMode Then
            If cTxtPinCode.Text.ToString.Trim = "" Then
                moCcmTooltip.ShowToolTip(cTxtPinCode, csMsgRequired, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            Else
                If cTxtPinCode.Text.Length < 6 Then
                    moCcmTooltip.ShowToolTip(cTxtPinCode, csMsgPinCodeSix, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Passes Nothing for the grid view whatever the caller supplied, so the base ClearForm
        ' gets no grid from this form.
        MyBase.ClearForm(e, Nothing)
    End Sub
    Private Sub chkCboEditFirmNo_CancelPopup(sender As Object, e As EventArgs)
        ' Clearing EditValue when the popup is cancelled leaves the firm empty, which
        ' chkCboEditFirmNo_Validating and frmSave then reject outside view mode.
        chkCboEditFirmNo.EditValue = String.Empty
    End Sub
    Private Sub chkCboEditFirmNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If mCucat <> csViewMode Then
            If chkCboEditFirmNo.EditValue = "" Then
                moCcmTooltip.ShowToolTip(chkCboEditFirmNo, csMsgRequired, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks the pattern five letters, four digits, one letter. For example "ABCDE1234F" passes,
    ''' while "ABCD51234F" fails the first loop at the fifth character.
    ''' </summary>
    Private Sub cTxtPanNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtPanNo.Validating
        Try
            If mCucat <> csViewMode Then
                If cTxtPanNo.Text = "" Then
                    moCcmTooltip.ShowToolTip(cTxtPanNo, "Pan No is Required.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    Exit Sub
                End If
                If cTxtPanNo.Text.Length.ToString < 10 Then
                    moCcmTooltip.ShowToolTip(cTxtPanNo, "Pan No must be of 10 Characters only.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    Exit Sub
                End If

                Dim strNo As String
                strNo = cTxtPanNo.Text
                ' Mid is 1-based, so these take characters 1–5, 6–9 and 10. Any characters past
                ' the tenth are not examined.
                Dim strFirstFive As String = Mid(strNo, 1, 5)
                Dim strFive As String = Mid(strNo, 6, 4)
                Dim strLast1 As String = Mid(strNo, 10, 1)

                If strFirstFive = "" Then
                Else
                    ' Exit For ends only this loop, so the digit check still runs and its tooltip
                    ' can replace this one, while e.Cancel stays True.
                    For intIng As Integer = 0 To strFirstFive.Length - 1
                        If Char.IsLetter(strFirstFive(intIng)) Then
                        Else
                            moCcmTooltip.ShowToolTip(cTxtPanNo, "PanNo First Five Character Only Alphabet.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                            e.Cancel = True
                            Exit For
                        End If
                    Next
                End If

                If strFive = "" Then
                Else
                    For intIng As Integer = 0 To strFive.Length - 1
                        If Char.IsNumber(strFive(intIng)) Then
                        Else
                            moCcmTooltip.ShowToolTip(cTxtPanNo, "PanNo Numeric Values Only.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                            e.Cancel = True
                            Exit For
                        End If
                    Next
                End If

                ' Text of ten or more characters reaches this point, so strLast1 is one character
                ' and CChar takes it.
                If Char.IsLetter(CChar(strLast1)) Then
                Else
                    moCcmTooltip.ShowToolTip(cTxtPanNo, "PanNo Only Alphabet.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Any exception from the checks is passed to dbException with this form rather than
            ' rethrown.
            dbException(ex, Me)
        End Try
    End Sub

    Private Sub Form_Shown(sender As Object, e As EventArgs)
        cTxtEntityName.Focus()
    End Sub
    ''' <summary>
    ''' One handler serves eight text boxes, but not the PAN box. A key that fails the
    ''' "AlphaNumericOnly" rule is turned into a null character, so nothing is typed.
    ''' </summary>
    Private Sub cTxtEntityName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtPinCode.KeyPress, cTxtTelephoneNO1.KeyPress, cTxtAddress1.KeyPress, cTxtTelephoneNo2.KeyPress, cTxtAddress2.KeyPress, cTxtCity.KeyPress, cTxtAddress3.KeyPress, cTxtEntityName.KeyPress
        Dim validationRule As New clsValidate.CustomValidationRule
        Dim validkeydown As Boolean = validationRule.Validate(CType(sender, System.Windows.Forms.Control), e.KeyChar, CStr(sender.Text.ToString), "AlphaNumericOnly", True)
        If (validkeydown = False) Then
            e.KeyChar = ChrW(0)
        End If
    End Sub
#Region "Implementing Interface"
    ''' <summary>
    ''' The LD depository maps to the FrmLDDebarredEntityMaster type, while CDSL and NSDL both map
    ''' to this form instance.
    ''' </summary>
    Public Sub AssignRequiredDp() Implements IDpAcceptor.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.LD, GetType(FrmLDDebarredEntityMaster))
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me)
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me)
    End Sub
    Public Sub ChangeCurrentDp() Implements IDpAcceptor.ChangeCurrentDp
        Changedp()
    End Sub
    ''' <summary>
    ''' The role follows CurrentDp. For any depository other than CDSL or NSDL, no branch returns,
    ''' and the function gives Nothing.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        If CurrentDp = CCMDPBase.Depository.CDSL Then
            Return New CCMRole(CCMModule.CDSL, CCMOperation.CDS_DebarredEntities_CCM, CCMRole.CCMOperationIdNamespace, Me)
        ElseIf CurrentDp = CCMDPBase.Depository.NSDL Then
            Return New CCMRole(CCMModule.NSDL, CCMOperation.NSDL_DebarredEntities, CCMRole.CCMOperationIdNamespace, Me)
        End If
    End Function
#End Region

    Private Sub chkCboEditFirmNo_KeyDown(sender As Object, e As KeyEventArgs) Handles chkCboEditFirmNo.KeyDown
        ' Space opens the check-combo popup so firms can be picked from the keyboard.
        If e.KeyCode = Keys.Space Then
            chkCboEditFirmNo.ShowPopup()
        End If
    End Sub
End Class
