' Handles events for a depository master form, where each depository row is keyed by an internal
' code and a firm number. Toolbar clicks become parameterless form events. Focus changes in the
' grid and clicks on the navigator keep three things in step, passing through DisplayRecords and
' GetFirmNumberGrid: the detail editors, the navigator position and the firm grid. Validating and
' KeyPress handlers enforce the field rules, but every required-field check is skipped while
' mcUserAction is "R". Option Compare Text makes every string "=" here case-insensitive, so "nsdl"
' matches "NSDL" and "exit" matches "Exit".
Option Compare Text
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports System
Imports System.Drawing
Imports System.Data
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Text.RegularExpressions
Partial Public Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Declarations "

#Region " Events Decalarations"
    ''' <summary>
    ''' Parameterless delegate signatures, one for each toolbar action name that
    ''' LDBarManager_ItemClick dispatches on.
    ''' </summary>
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
#End Region
#End Region
#Region "Private Events"
    ''' <summary>
    ''' The Name of the clicked bar item picks the form event to raise. Names outside the eight
    ''' listed do nothing, and any exception a subscriber throws is passed to CatchOperations with
    ''' this form.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            If e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Negative row handles, such as group rows, are ignored. For a data row, the internal code and
    ''' firm number are read from the focused row and used to refresh the editors and the firm grid.
    ''' </summary>
    Private Sub grVwDepositoryDetail_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwDepositoryDetail.FocusedRowChanged
        Try
            Dim lcInwardKey As String
            Dim lcEmployee As String
            Dim lnFocusRow As Integer
            If grVwDepositoryDetail.FocusedRowHandle >= 0 Then
                lnFocusRow = grVwDepositoryDetail.FocusedRowHandle
                lcInwardKey = grVwDepositoryDetail.GetRowCellValue(lnFocusRow, "CINTERNALCODE")
                lcEmployee = grVwDepositoryDetail.GetRowCellValue(lnFocusRow, "CFIRMNUMBER")
                Call DisplayRecords(lcInwardKey, lcEmployee)
                ' The navigator position is set from the row handle, so the navigator and the grid
                ' point at the same index.
                dnFillDisplay.Position = grVwDepositoryDetail.FocusedRowHandle
                GetFirmNumberGrid(lcInwardKey, lcEmployee)

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' mnCount starts from the current navigator position and is moved according to the button
    ''' type. Other buttons leave it unchanged, so the current row is shown again.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim lcCommand As String
        Try
            mnCount = dnFillDisplay.Position
            lcCommand = e.Button.ButtonType.ToString
            If lcCommand = "First" Then
                mnCount = 0
            ElseIf lcCommand = "Previous" Then
                mnCount = mnCount - 1
            ElseIf lcCommand = "Next" Then
                mnCount = mnCount + 1
            ElseIf lcCommand = "Last" Then
                mnCount = moDataTable.Rows.Count - 1
            End If
            ' Bounds guard. On row 0, Previous gives -1, and on the last of 5 rows, Next gives 5.
            ' In both cases nothing is displayed and the focus stays where it is.
            If mnCount >= 0 And mnCount < moDataTable.Rows.Count Then
                Call DisplayRecords(moDataTable.Rows(mnCount)("CINTERNALCODE"), moDataTable.Rows(mnCount)("cfirmnumber"))
                grVwDepositoryDetail.FocusedRowHandle = grVwDepositoryDetail.GetRowHandle(mnCount)
                ' Unlike the grid focus handler, this call passes Nothing as the firm number, so
                ' only the internal code selects the firm grid rows.
                GetFirmNumberGrid(moDataTable.Rows(mnCount)("CINTERNALCODE"), Nothing)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
   
    ''' <summary>
    ''' One KeyPress handler is shared by the name, address, contact, phone and pin editors. Each
    ''' editor's Properties.Tag, read late-bound through sender, tells Validate which characters to
    ''' check. Validate returns a string that CBool turns into a Boolean, and a False result
    ''' replaces the key with Chr(0) so the keystroke is dropped.
    ''' </summary>
    Private Sub cCtxtDpName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cCtxtDpName.KeyPress, _
   cTxtAddress1.KeyPress, cTxtAddress2.KeyPress, ctxtAddress3.KeyPress, cTxtContactPerson1.KeyPress, _
   cTxtContactPerson2.KeyPress, cTxtTelephoneNo1.KeyPress, cTxtTelPhoneNo2.KeyPress, cTxtTelPhoneNo3.KeyPress, _
   cTxtMobileNo.KeyPress, cTxtFAX.KeyPress, cTxtPagerNo.KeyPress, cTxtPinCode.KeyPress
        Try
            Dim lcType As String = ""
            Dim loValidate As New clsValidate.CustomValidationRule
            lcType = loValidate.Validate(Me, e.KeyChar, sender.properties.Tag, "Validation", False)
            If Not CBool(lcType) Then e.KeyChar = Chr(0)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub cCtxtDpName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cCtxtDpName.Validating
        Try
            ' Setting e.Cancel keeps focus in the name editor until it holds text.
            If cCtxtDpName.Text = "" And mcUserAction <> "R" Then
                moccmToolTip.ShowToolTip(cCtxtDpName, " Dp Name can Not be Left Blank.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Choosing NSDL seeds the DP code with its required "IN" prefix. Any other depository clears
    ''' the code.
    ''' </summary>
    Private Sub cCboDepository_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cCboDepository.SelectedIndexChanged
        Try
            If cCboDepository.Text = "NSDL" Then
                cTxtDpCode.Text = "IN"
            Else
                cTxtDpCode.Text = ""
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
        Private Sub cTxtDpCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtDpCode.Validating
        Dim lcQuery As String
        Dim lcError As String
        Try
            ' Checks run in order: blank, then the NSDL prefix, then uniqueness. A prefix failure
            ' sets Cancel but does not stop the duplicate lookup below.
            If mcUserAction <> "R" Then
                If cTxtDpCode.Text = "" Then
                    moccmToolTip.ShowToolTip(cTxtDpCode, "DP Code Cannot left blank.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    e.Cancel = True
                Else
                    If cCboDepository.Text = "NSDL" Then
                        ' The length test runs first, so Substring(0, 2) is never called on text
                        ' shorter than two characters. For example, "I" fails the check without
                        ' throwing.
                        If cTxtDpCode.Text.Length < 2 OrElse cTxtDpCode.Text.ToString.Substring(0, 2) <> "IN" Then
                            moccmToolTip.ShowToolTip(cTxtDpCode, "Dp Code Should Start with 'IN' ", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                            e.Cancel = True
                        End If
                    End If
                    lcError = "" : lcQuery = ""
                    ' Single quotes are doubled before being put into the SQL text. A DP code
                    ' counts as a duplicate only within the firm currently in
                    ' CmbFirmName.EditValue, so the same code may exist under a different firm.
                    lcQuery = "select cdpcode  from ldbo.tbldepositorymaster@cmldlink where cdpcode = '" & cTxtDpCode.Text.Replace("'", "''") & "' and tbldepositorymaster.cfirmnumber='" & Convert.ToString(CmbFirmName.EditValue).Replace("'", "''") & "'"
                    Dim loDt As DataTable = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcError)
                    Dim lnCount As Integer = loDt.Rows.Count
                    ' Any returned row means the code already exists for this firm. The user then
                    ' gets a message box instead of a tooltip, and focus stays put.
                    If lnCount.ToString > 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Dp Code Already Exist.", "ZENSATRO -Depository Master", MessageBoxButtons.OK)
                        e.Cancel = True
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cTxtPinCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtPinCode.Validating
        Try
            If mcUserAction <> "R" Then
                ' Pin code is required and must have at least 6 characters. Longer input is not
                ' rejected here, so length limits beyond this depend on the editor's own settings.
                If cTxtPinCode.Text = "" Then
                    moccmToolTip.ShowToolTip(cTxtPinCode, "Pincode Cannot be left Balnk.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    e.Cancel = True
                ElseIf cTxtPinCode.Text.Length < 6 Then
                    moccmToolTip.ShowToolTip(cTxtPinCode, "Pincode Should be 6 digit long.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grVwFirmName_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwFirmName.FocusedRowChanged
        Try
            ' The test is "> 0", so the row with handle 0 never triggers this refresh. The detail
            ' is reloaded only when an internal code is already shown.
            If grVwFirmName.FocusedRowHandle > 0 Then
                If ctxtInternalCode.Text <> "" Then
                    DisplayRecords(ctxtInternalCode.Text, grVwFirmName.GetFocusedRowCellValue("FirmNumber"))
                End If
                ' When the row's Select cell equals 1, the Firm value at the same index in
                ' moFirmAll is copied into the combo. This assumes the grid handle matches the
                ' table row index.
                If grVwFirmName.GetRowCellValue(grVwFirmName.FocusedRowHandle, "Select") = 1 Then
                    CmbFirmName.Text = moFirmAll.Rows(grVwFirmName.FocusedRowHandle)("Firm")
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub CmbFirmName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbFirmName.KeyDown
        ' The Space key opens the dropdown, so the user can pick from the list without the mouse.
        If e.KeyCode = Keys.Space Then
            CmbFirmName.ShowPopup()
        End If
    End Sub

    Private Sub cCboDepository_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Space Then
            cCboDepository.ShowPopup()
        End If
    End Sub

    Private Sub CmbFirmName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbFirmName.Validating
        If CmbFirmName.Text = "" And mcUserAction <> "R" Then
            moccmToolTip.ShowToolTip(CmbFirmName, "Firm cannot be left blank ", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftBottom, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub CmbFirmName_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFirmName.EditValueChanged
        ' Choosing a firm moves focus straight to the DP name editor, which triggers the firm
        ' combo's Validating check as focus leaves it.
        cCtxtDpName.Focus()
    End Sub

    Private Sub grConDepository_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConDepository.Load
        ' Selects the first depository row and focuses that grid when the grid loads.
        grVwDepositoryDetail.SelectRow(0)
        grConDepository.Focus()
    End Sub

    Private Sub grConFirmName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConFirmName.Load
        ' The firm grid's Load does the same as the depository grid's Load: it selects row 0 of
        ' the depository grid and focuses that grid.
        grVwDepositoryDetail.SelectRow(0)
        grConDepository.Focus()
    End Sub

    Private Sub LeState_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeState.HandleCreated
        ' The state and city lookups are filled when their window handles are created, which
        ' happens before they are first shown.
        GetState()
    End Sub
    Private Sub LeCity_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeCity.HandleCreated
        GetCity()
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
    ''' <summary>
    ''' The mask is reset on every keystroke to match the current depository, so changing the
    ''' depository takes effect on the next key typed.
    ''' </summary>
    Private Sub cTxtDpCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtDpCode.KeyPress
        Dim lcType As String = ""
        Dim loValidate As New clsValidate.CustomValidationRule
        If cCboDepository.Text = "CDSL" Then
            cTxtDpCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
            ' For CDSL, the mask accepts exactly eight digits. Validate receives a literal list of
            ' letters and symbols instead of the editor Tag, and whether a key is then kept
            ' depends on that routine's rule.
            cTxtDpCode.Properties.Mask.EditMask = "(\d{8})"
            lcType = loValidate.Validate(Me, e.KeyChar, "ABCDEFGHIJKLMNOPQRSTUVWXYZ~!@#$%^&*=+`{}|][:<>?/'", "Validation", False)
        Else
            cTxtDpCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
            cTxtDpCode.Properties.Mask.EditMask = "((\+\8)?[IN]{2,2})(\d{6})"
            lcType = loValidate.Validate(Me, e.KeyChar, sender.properties.Tag, "Validation", False)
        End If
        If Not CBool(lcType) Then e.KeyChar = Chr(0)
    End Sub

#End Region
End Class
