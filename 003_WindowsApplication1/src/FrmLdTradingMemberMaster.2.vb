' Event handlers for the trading member master form. Code fields are filtered keystroke by
' keystroke through a validation rule, and required fields are checked on Validating, which shows
' an exclamation tooltip and cancels the focus change. The toolbar and navigator clicks move
' through the records held in mdt and the grid, and each move redisplays the record and updates
' navigation state. mStrEditMode is the shared state: while adding or editing it turns on most
' required-field checks and stops grid focus changes from redisplaying. Option Compare Text makes
' every string comparison here, including the toolbar item name checks, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports System.Data.OleDb
Imports DevExpress.Utils

Partial Public Class FrmLdTradingMemberMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Toolbar helper: Load uses it to build the bar from the button list and to start with Save
    ''' disabled.
    ''' </summary>
    Dim mObjToolbar As LDToolBar
    ''' <summary>
    ''' Record table read by row index. Its "Tm_Exh_Cd" column supplies the key passed to display
    ''' and navigation calls.
    ''' </summary>
    Dim mdt As DataTable
    ''' <summary>
    ''' While False, FormClosing cancels every close attempt, so the form can only close after this
    ''' is set True.
    ''' </summary>
    Dim NavManager As Boolean
    ''' <summary>
    ''' Common helper that Load uses to initialise the controls' colours and enabled state.
    ''' </summary>
    Dim mObjCommon As LDcommonFunctions
    ''' <summary>
    ''' Current action. Compared with ACTION_EDIT and ACTION_ADD_NEW to decide whether
    ''' required-field checks apply and whether grid focus changes redisplay.
    ''' </summary>
    Dim mStrEditMode As String
    ''Used for tooltip information
    Dim mObjtooltip As CCMToolTipCtrl
#Region " Control Events  "

    ''' <summary>
    ''' Each key is passed to the "CodeValidation" rule with the form and the control's type name. A
    ''' False result overwrites KeyChar so the key is not accepted as typed.
    ''' </summary>
    Private Sub cTxtTradingMember_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtTradingMember.KeyPress
        Try
            Dim clsValid As New clsValidate.CustomValidationRule
            If clsValid.Validate(Me, e.KeyChar, sender.GetType.Name, "CodeValidation", False) = False Then
                e.KeyChar = ""
            End If
        Catch ex As Exception
            DeployJobException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same "CodeValidation" rule as the trading member field.
    ''' </summary>
    Private Sub cTxtReplaceClientCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtReplaceClientCode.KeyPress
        Try
            Dim clsValid As New clsValidate.CustomValidationRule
            If clsValid.Validate(Me, e.KeyChar, sender.GetType.Name, "CodeValidation", False) = False Then
                e.KeyChar = ""
            End If
        Catch ex As Exception
            DeployJobException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other required-field checks, this one does not look at mStrEditMode, so an empty
    ''' field blocks leaving it in any mode.
    ''' </summary>
    Private Sub cTxtReplaceClientCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtReplaceClientCode.Validating
        Try
            If cTxtReplaceClientCode.Text = "" Then
                Call mObjtooltip.ShowToolTip(cTxtReplaceClientCode, "Please Fill this Field", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            DeployJobException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the separate "ClientCodeValidation" rule instead of "CodeValidation".
    ''' </summary>
    Private Sub cTxtTMClientCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtTMClientCode.KeyPress
        Try
            Dim clsValid As New clsValidate.CustomValidationRule
            If clsValid.Validate(Me, e.KeyChar, sender.GetType.Name, "ClientCodeValidation", False) = False Then
                e.KeyChar = ""
            End If
        Catch ex As Exception
            DeployJobException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Any close attempt, including the one after Escape is confirmed, is cancelled unless
    ''' NavManager is True.
    ''' </summary>
    Private Sub FrmLdTradingMemberMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If NavManager = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            DeployJobException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Escape asks for confirmation first, and only a Yes answer calls CloseForm.
    ''' </summary>
    Private Sub FrmLdTradingMemberMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close this form", "Confirmation Message", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Me.CloseForm()
                End If
            End If
        Catch ex As Exception
            DeployJobException(ex, Nothing)
        End Try
    End Sub

    Private Sub FrmLdTradingMemberMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Pins the form to the top-left corner of its container.
            Me.Left = 0
            Me.Top = 0

            ' Ordered list of toolbar button names handed to LD_ToolBar. The order here is the
            ' order the buttons are added.
            Dim ToolBtn As New ArrayList
            With ToolBtn
                .Add(ButtonAddNew)
                Dim intEditIndex As Int32 = .Add(ButtonEdit)
                Dim intDeleteIndex As Int32 = .Add(ButtonDelete)
                Dim intSaveIndex As Int32 = .Add(ButtonSave)
                .Add(ButtonCancel)
                .Add(ButtonFirstRecord)
                .Add(ButtonPreviousRecord)
                .Add(ButtonNextRecord)
                .Add(ButtonLastRecord)
            End With
            WaitForm.Instance.UserControlState(False) = False

            ''For Change Color and Initialise
            Call mObjCommon.LD_EnableChange(Me, False)

            ''Add To Toolbar
            Call mObjToolbar.LD_ToolBar(Me, LDBarManager, MainBar, ToolBtn)
            ' Save starts disabled until an add or edit action enables it.
            Call mObjToolbar.LD_EnableDisableToolBar(Me.LDBarManager, "ButtonSave", False)
            ''For Combo fill and Initilaization
            Call dtr_exc_seg_combo()
            ' The combos are filled before mdt is read below, and mdt must not be Nothing by that
            ' point.
            Call LD_FillFirmCombo()
            ' The exchange segment combo is filled for the first record's Tm_Exh_Cd. An empty
            ' table skips this step.
            If mdt.Rows.Count > 0 Then
                Call LD_FillExchSegmentCombo(mdt.Rows(0).Item("Tm_Exh_Cd").ToString)
            End If

            Call FolderDirection_And_Map()

            ''For navigation
            If mdt.Rows.Count > 0 Then
                ' With an empty table the first-record positioning is skipped, but LD_Navigation
                ' below still runs.
                Call LD_MovePrevious(mdt.Rows(0).Item("Tm_Exh_Cd").ToString)
            End If
            ''For Editing first record 
            Call LD_Navigation()
        Catch ex As Exception
            DeployJobException(ex, Me)
        End Try
    End Sub

    Private Sub grConTradingMember_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConTradingMember.Load
        ' Selects the first grid row and moves focus to the grid. The grid is cast to Control to
        ' reach Focus.
        grVwTradingMember.SelectRow(0)
        CType(grConTradingMember, Control).Focus()
    End Sub

    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' The target index starts at the navigator's current position. Buttons other than
            ' Next, Prev, First and Last leave it unchanged, so the current record is shown again.
            Dim i As Int32 = Me.dnFillDisplay.Position
            If e.Button.ButtonType = NavigatorButtonType.Next Then
                i = i + 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
                i = i - 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.First Then
                i = 0
            ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
                i = mdt.Rows.Count - 1
            End If

            ' Out-of-range targets do nothing. For example, Position 4 in a 5-row table plus Next
            ' gives 5, which fails i < 5. Last on an empty table gives -1, which fails i >= 0.
            If i >= 0 And i < mdt.Rows.Count Then
                Me.Call_Display(mdt.Rows(i).Item("Tm_Exh_Cd").ToString)
                Call LD_Navigation(mdt.Rows(i).Item("Tm_Exh_Cd").ToString, Nothing)
            End If
        Catch ex As Exception
            DeployJobException(ex, Me)
        End Try
    End Sub

    Private Sub grvwTradingMember_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwTradingMember.FocusedRowChanged
        Try
            ' Outside add or edit mode, moving in the grid shows the focused record. During add or
            ' edit the form's contents are left untouched.
            If mStrEditMode <> ACTION_EDIT And mStrEditMode <> ACTION_ADD_NEW Then
                If grVwTradingMember.RowCount > 0 Then
                    ' Rows whose Tm_Tm_Cd cell yields no value are skipped, so nothing is
                    ' displayed for them.
                    If grVwTradingMember.GetFocusedRowCellValue("Tm_Tm_Cd") <> Nothing Then
                        Call Call_Display(grVwTradingMember.GetFocusedRowCellValue("Tm_Tm_Cd").ToString)
                        Call LD_Navigation(grVwTradingMember.GetFocusedRowCellValue("Tm_Tm_Cd").ToString, Nothing)
                    End If
                End If
            End If
        Catch ex As Exception
            DeployJobException(ex, Me)
        End Try
    End Sub

    Private Sub LDBarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            ' Dispatches on the clicked item's Name.
            If e.Item.Name = ButtonRefresh Then
                Call MenuRefresh_TradingMember()
            ElseIf e.Item.Name = ButtonCancel Then
                Call MenuCancel()
            ElseIf e.Item.Name = ButtonSave Then
                Call MenuSave()
            ElseIf e.Item.Name = ButtonEdit Then
                ' MenuEdit is given the Save button name.
                Call MenuEdit(ButtonSave)
            ElseIf e.Item.Name = ButtonDelete Then
                Call MenuDelete()
            ElseIf e.Item.Name = ButtonAddNew Then
                LD_MenuAddNew()
            ElseIf e.Item.Name = ButtonFirstRecord Then
                Call MenuButtonFirstRecord()
            ElseIf e.Item.Name = ButtonPreviousRecord Then
                Call MenuButtonPreviousRecord()
            ElseIf e.Item.Name = ButtonNextRecord Then
                ' Next and Last move the grid directly and rely on FocusedRowChanged to display
                ' the record, while First and Previous go through their own menu routines.
                Call grVwTradingMember.MoveNext()
            ElseIf e.Item.Name = ButtonLastRecord Then
                Call grVwTradingMember.MoveLast()
            End If
        Catch ex As Exception
            DeployJobException(ex, Me)
        End Try
    End Sub

    Private Sub ChkCmbFirm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ChkCmbFirm.KeyDown
        ' Space opens the firm check-combo popup from the keyboard.
        If e.KeyCode = Keys.Space Then
            CType(ChkCmbFirm, PopupContainerEdit).ShowPopup()
        End If

    End Sub

    Private Sub leexchange_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leexchange.GotFocus
        ' Rebuilds the exchange/segment combo every time the exchange lookup gains focus.
        Call dtr_exc_seg_combo()
    End Sub

    Private Sub ChkCmbFirm_EditValueChanged(sender As Object, e As EventArgs) Handles ChkCmbFirm.EditValueChanged
        ' Changing the firm selection moves focus to the exchange lookup. That raises GotFocus,
        ' which refills the exchange/segment combo for the new selection.
        CType(leexchange, Control).Focus()
    End Sub

    Private Sub ChkCmbFirm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ChkCmbFirm.Validating
        Try
            ' Required-firm check, only during add or edit.
            If mStrEditMode = ACTION_EDIT Or mStrEditMode = ACTION_ADD_NEW Then
                If ChkCmbFirm.EditValue = "" Then
                    Call mObjtooltip.ShowToolTip(ChkCmbFirm, "Please Check Firm", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            DeployJobException(ex, Nothing)
        End Try
    End Sub

    Private Sub leexchange_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leexchange.Validating
        Try
            ' Required-exchange check, only during add or edit. It compares the lookup's EditValue
            ' with an empty string.
            If mStrEditMode = ACTION_EDIT Or mStrEditMode = ACTION_ADD_NEW Then
                If leexchange.EditValue = "" Then
                    Call mObjtooltip.ShowToolTip(leexchange, "Please Select Exchange", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            DeployJobException(ex, Nothing)
        End Try
    End Sub

    Private Sub cTxtTradingMember_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtTradingMember.Validating
        Try
            ' Required trading member code, only during add or edit.
            If mStrEditMode = ACTION_EDIT Or mStrEditMode = ACTION_ADD_NEW Then
                If cTxtTradingMember.Text = "" Then
                    Call mObjtooltip.ShowToolTip(cTxtTradingMember, "Please Fill This Field", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            DeployJobException(ex, Nothing)
        End Try
    End Sub

    Private Sub cTxtTMClientCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtTMClientCode.Validating
        Try
            ' Required TM client code, only during add or edit.
            If mStrEditMode = ACTION_EDIT Or mStrEditMode = ACTION_ADD_NEW Then
                If cTxtTMClientCode.Text = "" Then
                    Call mObjtooltip.ShowToolTip(cTxtTMClientCode, "Please Fill This Field", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            DeployJobException(ex, Nothing)
        End Try
    End Sub

#End Region

End Class
