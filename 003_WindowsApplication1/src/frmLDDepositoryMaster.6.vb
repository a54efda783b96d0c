' Event handlers for the depository master form: they turn toolbar clicks into form events, keep
' the depository grid, the data navigator and the detail fields in step, and check field input.
' Focusing a grid row or stepping the navigator reads the depository and DP code of that row, then
' calls GetDepositoryInfo and then GetFirmInfo. Validating handlers do nothing while Pub_Criteria
' is "VIEW", and key presses go to clsValidate.CustomValidationRule, which can swallow the key.
' Option Compare Text makes every string comparison here ignore case, so "nsdl" matches "NSDL".
Option Compare Text

#Region "Imports..."

Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports CCMService.Entity
Imports ClientLevel

#End Region

Partial Public Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Menu Property Implementations..."

    ''' <summary>
    ''' Hands IMenuDetails the main form's menu item that belongs to this form.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return My.Forms.frmMain.mnuldDepositoryMast
        End Get
    End Property

#End Region


    Private Sub LDBarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            ' Item names are matched without regard to case. Names not listed fall through and
            ' nothing is raised.
            Select Case e.Item.Name
                Case "mnuPullData" : RaiseEvent mnuPullData_Click()
                Case "mnuShowAuto" : RaiseEvent mnuShowAuto_Click()
                Case "mnUDepositoryMaster" : RaiseEvent mnUDepositoryMaster_Click()
                Case "mnUConsultantName" : RaiseEvent mnUConsultantName_Click()
                Case "mnuShowAudit" : RaiseEvent mnuShowAudit_Click()
                Case "mnUFirmName" : RaiseEvent mnUFirmName_Click()
                Case "mnuCDSList" : RaiseEvent mnuCDSList_Click()
                Case "mnuFindFirm" : RaiseEvent mnuFindFirm_Click()
            End Select
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub

#Region "Grid onClick Events..."
    Private Sub grVwDepositoryDetail_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwDepositoryDetail.FocusedRowChanged
        Try
            ' A negative handle means no data row has focus, so nothing is loaded.
            If grVwDepositoryDetail.FocusedRowHandle < 0 Then Exit Sub
            Dim row As Integer = grVwDepositoryDetail.FocusedRowHandle
            ' The cells are read by column name as strings, and the two values are the keys passed
            ' to both loaders below.
            Dim depoVal As String = grVwDepositoryDetail.GetRowCellValue(row, "iDepository")
            Dim dpCode As String = grVwDepositoryDetail.GetRowCellValue(row, "iDPCode")
            GetDepositoryInfo(depoVal, dpCode)
            ' Moves the navigator to the same position, so later navigator clicks start from the
            ' row the user picked in the grid.
            dnFillDisplay.Position = grVwDepositoryDetail.FocusedRowHandle
            GetFirmInfo(depoVal, dpCode)
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub
#End Region

    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' Starts from the navigator's current position. First and Last set an absolute index,
            ' PrevPage and NextPage step by one, and any other button keeps the position. For
            ' example, position 3 with NextPage gives 4.
            dnFillDisplayFocusedRowNo = dnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First" : dnFillDisplayFocusedRowNo = 0
                Case "PrevPage" : dnFillDisplayFocusedRowNo = dnFillDisplayFocusedRowNo - 1
                Case "NextPage" : dnFillDisplayFocusedRowNo = dnFillDisplayFocusedRowNo + 1
                Case "Last" : dnFillDisplayFocusedRowNo = dtDepository.Rows.Count() - 1
            End Select

            ' The bounds check stops out-of-range indexes. PrevPage at row 0 gives -1, and Last on
            ' an empty table also gives -1, so neither loads anything.
            If dnFillDisplayFocusedRowNo >= 0 AndAlso dnFillDisplayFocusedRowNo < dtDepository.Rows.Count Then
                ' Here iDepository and iDPCode are used as column keys into dtDepository, not as
                ' the literal names used in the grid handler.
                Dim depoVal As String = dtDepository.Rows(dnFillDisplayFocusedRowNo)(iDepository).ToString
                Dim dpCode As String = dtDepository.Rows(dnFillDisplayFocusedRowNo)(iDPCode).ToString
                GetDepositoryInfo(depoVal, dpCode)
                grVwDepositoryDetail.FocusedRowHandle = dnFillDisplayFocusedRowNo
                ' This path passes Nothing as the DP code, while the grid path passes the row's DP
                ' code.
                GetFirmInfo(dtDepository.Rows(dnFillDisplayFocusedRowNo)(iDepository).ToString, Nothing)
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves thirteen text boxes. The sender's Name goes to the validator, so it can
    ''' apply a rule for each control.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtContactPerson1.KeyPress, cTxtPagerNo.KeyPress, cTxtFAX.KeyPress, cTxtMobileNo.KeyPress, cTxtPinCode.KeyPress, cTxtAddress1.KeyPress, cTxtContactPerson2.KeyPress, ctxtAddress3.KeyPress, cTxtAddress2.KeyPress, cCtxtDpName.KeyPress, cTxtTelPhoneNo2.KeyPress, cTxtTelPhoneNo3.KeyPress, cTxtTelephoneNo1.KeyPress
        Try
            Dim items As String = ""
            Dim objClsValidate As New clsValidate.CustomValidationRule
            ' sender.Name is resolved late-bound. The result is a string that CBool must read as a
            ' Boolean, and a string it cannot read raises an exception that is logged below, which
            ' lets the key through.
            items = objClsValidate.Validate(Me, e.KeyChar, sender.Name.ToString, "KeyPress", False)
            If Not CBool(items) Then
                ' Setting the character to ChrW(0) discards the keystroke.
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub

#Region "Control Validation..."
    Private Sub cCtxtDpName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cCtxtDpName.Validating
        Try
            ' A blank DP name is refused in every mode except VIEW. Cancelling keeps focus on the
            ' field until it is filled.
            If cCtxtDpName.Text = "" And Pub_Criteria <> "VIEW" Then
                toolTipController.ShowToolTip(cCtxtDpName, "Please enter DP name.", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub

   
#End Region


    Private Sub cCboDepository_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cCboDepository.SelectedIndexChanged
        Try
            ' Choosing NSDL prefills "IN", the prefix that cTxtDpCode_Validating demands for NSDL.
            ' Any other choice clears the code.
            If cCboDepository.Text = "NSDL" Then
                cTxtDpCode.Text = "IN"
            Else
                cTxtDpCode.Text = ""
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub

#Region "Zero or One Validations..."
    Private Sub cTxtDpCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtDpCode.Validating
        Try
            If Pub_Criteria <> "VIEW" Then
                If cTxtDpCode.Text = "" Then
                    toolTipController.ShowToolTip(cTxtDpCode, "Please enter DP code.", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                Else
                    If cCboDepository.Text = "NSDL" Then
                        ' Length is checked first so that Substring cannot throw on a
                        ' one-character code such as "I". Because comparison ignores case,
                        ' "in1234" passes.
                        If cTxtDpCode.Text.Length < 2 OrElse cTxtDpCode.Text.ToString.Substring(0, 2) <> "IN" Then
                            toolTipController.ShowToolTip(cTxtDpCode, "DP code must start with IN.", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                            e.Cancel = True
                        End If
                    End If

                    Dim ds As DataTable
                    Dim sErrorMsg As String = ""
                    Dim Strmesg As String = ""
                    ' The duplicate lookup runs even after the prefix check has cancelled, so both
                    ' messages can appear. It builds a query in mode 2 from the company, the firm
                    ' EditValue and the typed DP code.
                    Strmesg = clsDepositoryMaster.getLDDepositoryMast(CompanyCode, 2, "", CStr(CmbFirmName.EditValue), cTxtDpCode.Text, iPublic)
                    ds = GetDatabaseValue(Strmesg, DBName, ServerName, DBUserId(0), sErrorMsg, iPublic)
                    ' Any returned row counts as an existing DP code and keeps focus in the field.
                    If ds.Rows.Count.ToString > 0 Then
                        Dim dilog As DialogResult
                        dilog = DevExpress.XtraEditors.XtraMessageBox.Show("DP code already exists.", "Depository Master", MessageBoxButtons.OK)
                        e.Cancel = True
                    End If
                End If
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub
    Private Sub cTxtPinCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtPinCode.Validating
        Try
            If Pub_Criteria <> "VIEW" Then
                If cTxtPinCode.Text = "" Then
                    toolTipController.ShowToolTip(cTxtPinCode, "Please enter pin code.", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                ElseIf cTxtPinCode.Text.Length < 6 Then
                    toolTipController.ShowToolTip(cTxtPinCode, "Pin code must be of 6 digits.", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub

    Private Sub grVwFirmName_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwFirmName.FocusedRowChanged
        Try
            If grVwFirmName.FocusedRowHandle >= 0 Then
                ' When an internal code is shown, the depository details are reloaded with it as
                ' the depository value and the firm row's iDPCode.
                If ctxtInternalCode.Text <> "" Then GetDepositoryInfo(ctxtInternalCode.Text, grVwFirmName.GetFocusedRowCellValue("iDPCode"))
                ' Only rows flagged 1 in isFirmNameSelected copy a firm name into the combo. The
                ' row handle is used directly as an index into dtcboFirmName, so the grid and
                ' table orders must agree.
                If grVwFirmName.GetRowCellValue(grVwFirmName.FocusedRowHandle, "isFirmNameSelected") = 1 Then
                    CmbFirmName.Text = dtcboFirmName.Rows(grVwFirmName.FocusedRowHandle)("FirmName")
                End If
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try
    End Sub
#End Region

    Private Sub CmbFirmName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbFirmName.KeyDown
        ' Space opens the drop-down, so the list can be reached from the keyboard.
        If e.KeyCode = Keys.Space Then
            CmbFirmName.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if attached with AddHandler.
    ''' </summary>
    Private Sub cCboDepository_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Space Then
            cCboDepository.ShowPopup()
        End If
    End Sub

    Private Sub CmbFirmName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbFirmName.Validating
        ' Firm name is required in every mode except VIEW.
        If CmbFirmName.Text = "" And Pub_Criteria <> "VIEW" Then
            toolTipController.ShowToolTip(CmbFirmName, "Please select firm name.", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub CmbFirmName_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFirmName.EditValueChanged
        ' After a firm is chosen, focus moves on to the DP name. The Boolean that Focus returns is
        ' discarded.
        Dim b = cCtxtDpName.Focus
    End Sub

    Private Sub grConDepository_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConDepository.Load
        ' Selects the first depository row when the grid loads and gives the grid focus.
        grVwDepositoryDetail.SelectRow(0)
        Dim b = grConDepository.Focus
    End Sub

    Private Sub grConFirmName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConFirmName.Load
        ' Loading the firm grid also selects depository row 0 and returns focus to the depository
        ' grid, not to the firm grid.
        grVwDepositoryDetail.SelectRow(0)
        grConDepository.Focus()
    End Sub

    Private Sub LeState_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeState.HandleCreated
        ' The state list is filled when the lookup's window handle is created, which puts off the
        ' load until the control is first created on screen.
        FillStateName()
    End Sub

    Private Sub LeCity_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeCity.HandleCreated
        ' The city list is deferred in the same way as the state list.
        FormLoadCitiesList()
    End Sub

    Private Sub LeCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LeCity.KeyDown
        If e.KeyCode = Keys.Space Then
            LeCity.ShowPopup()
        End If
    End Sub
    Private Sub LeState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LeState.KeyDown
        If e.KeyCode = Keys.Space Then
            LeState.ShowPopup()
        End If
    End Sub

    Private Sub cTxtDpCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtDpCode.KeyPress
        Dim items As String = ""
        Dim objClsValidate As New clsValidate.CustomValidationRule
        If cCboDepository.Text = "CDSL" Then
            ' The mask is reset on every key press, so it always follows the current depository
            ' choice.
            cTxtDpCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
            ' CDSL codes must start with exactly two letters, followed by up to 46 digits. The
            ' validator receives "DpCode" as the control name instead of the real name.
            cTxtDpCode.Properties.Mask.EditMask = "[A-Za-z]{2}[0-9]{0,46}"
            items = objClsValidate.Validate(Me, e.KeyChar, "DpCode", "KeyPress", False)
        Else
            cTxtDpCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
            ' Other depositories allow zero to two letters, then up to 46 digits, which accepts
            ' the "IN" prefix that NSDL fills in.
            cTxtDpCode.Properties.Mask.EditMask = "[A-Za-z]{0,2}[0-9]{0,46}"
            items = objClsValidate.Validate(Me, e.KeyChar, sender.Name.ToString, "KeyPress", False)
        End If
        If Not CBool(items) Then
            e.KeyChar = ChrW(0)
        End If
    End Sub
End Class
