' Checks input and runs the menu actions for a back-office terminal form, keeping terminal, client
' and firm data in the termin and Ldfibs tables. Validating handlers query those tables through
' ModDataCall.LD_DataTable to reject a blank terminal, a terminal code already held by the ticked
' firms on the chosen exchange, and client codes with no match, while KeyPress handlers filter
' characters through clsValidate.CustomValidationRule. The shared mode string mcuact switches most
' checks off in "R" and is set to "I", "U" or "D" by the add, edit and delete menu events, each of
' which must pass Checkrole first. Navigation and browsing reload the record and the firm grid by
' terminal code, and Option Compare Text makes every string comparison here, mode checks included,
' case-insensitive.
Option Compare Text
Imports System.Data.OracleClient
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports CommonModule.UI.UI
Imports CommonModule.UI
Partial Public Class FrmLdBackOfficeTerminal
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
#Region "Handle Event"
    ''' <summary>
    ''' Outside "R" mode a blank terminal cancels the focus change, while a duplicate only shows a
    ''' tooltip and refocuses the box without setting e.Cancel. The duplicate check covers only the
    ''' firms ticked in the firm grid and the exchange chosen in leexchangeCode.
    ''' </summary>
    Private Sub cTxtTerminalNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtTerminalNo.Validating
        Try
            If Not mcuact = "R" Then
                If cTxtTerminalNo.Text = "" Then
                    moccmToolTip.ShowToolTip(cTxtTerminalNo, "Terminal cannot be left Blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.RightCenter, True)
                    e.Cancel = True
                Else
                    Dim lcFirmNumbercode As String
                    lcFirmNumbercode = ""
                    ' RowCount counts the rows the grid view currently shows, so only visible
                    ' ticked rows are put in the firm list.
                    For liRow As Integer = 0 To Me.GrVwFirmNumber.RowCount - 1
                        If Me.GrVwFirmNumber.GetRowCellValue(liRow, "Select") = 1 Then
                            ' The firm number is read from the grid row itself, so sorting or
                            ' filtering the grid does not change the firm picked. For example,
                            ' ticking the rows for firms 101 and 205 gives "'101','205',".
                            lcFirmNumbercode = lcFirmNumbercode & "'" & Me.GrVwFirmNumber.GetDataRow(liRow).Item("FirmNumber").ToString.Replace("'", "''") & "',"
                        End If
                    Next
                    Dim lcExecuteQuery As String
                    Dim lcResultMessage As String
                    Dim loResultDT As DataTable
                    lcExecuteQuery = ""
                    lcResultMessage = ""
                    loResultDT = New DataTable
                    ' The closing "''" takes up the trailing comma of the firm list, so ticking
                    ' 101 and 205 gives "in ('101','205','')". Each value has its apostrophes
                    ' doubled so it stays inside its SQL literal.
                    lcExecuteQuery = "select distinct termin.termin from termin where termin.termin='" & cTxtTerminalNo.Text.Replace("'", "''") & "' and termin.firmnumber in (" & lcFirmNumbercode & "'') and termin.exchange='" & Convert.ToString(leexchangeCode.EditValue).Replace("'", "''") & "' "

                    ' lcResultMessage is passed in with the query, and a Nothing result skips the
                    ' duplicate check without any message.
                    loResultDT = ModDataCall.LD_DataTable(lcExecuteQuery, gcUserId, gcUserPass, gcDataString(0), lcResultMessage)
                    If Not loResultDT Is Nothing Then
                        ' Any returned row means the code is already in use for one of the ticked
                        ' firms on this exchange.
                        If loResultDT.Rows.Count > 0 Then
                            moccmToolTip.ShowToolTip(cTxtTerminalNo, "Terminal Code already exsit", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.RightCenter, True)
                            cTxtTerminalNo.Focus()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Handles cTxtBlankCode despite its name. A blank code clears the name, re-enables the jobbing
    ''' client and disables both character spinners. A non-blank code does the reverse, so only one
    ''' of the blank code and the jobbing client can be typed into at a time.
    ''' </summary>
    Private Sub cTxtProClient_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtBlankCode.Validating
        Try
            If mcuact <> "R" Then
                If cTxtBlankCode.Text = "" Then
                    cTxtProClientName.Text = ""
                    cTxtJobbingClient.Enabled = True
                    SPLeftChar.Enabled = False
                    SpRightChar.Enabled = False
                Else
                    Me.cTxtJobbingClient.Enabled = False
                    Me.SPLeftChar.Enabled = True
                    Me.SpRightChar.Enabled = True
                    Dim dt As New DataTable
                    Dim lcMessage As String = ""
                    Dim lcQuery As String = ""
                    ' Ldfibs@cmldlink reads the client table across the Oracle database link
                    ' cmldlink, the same source the other two client-code checks use.
                    lcQuery = " select ldfibs.oowncode from Ldfibs@cmldlink where ldfibs.oowncode = '" & cTxtBlankCode.Text.Replace("'", "''") & "' "
                    dt = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcMessage)
                    ' No matching oowncode row cancels validation, which keeps the focus in the
                    ' box until a known code is entered or the box is cleared.
                    If dt.Rows.Count = 0 Then
                        moccmToolTip.ShowToolTip(cTxtBlankCode, "Client Code Does not Exist.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.RightCenter, True)
                        e.Cancel = True
                        cTxtBlankCode.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the blank-code check: a non-blank jobbing client disables cTxtBlankCode, and
    ''' clearing it re-enables that box and empties the jobbing client name.
    ''' </summary>
    Private Sub cTxtJobbingClient_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtJobbingClient.Validating
        Try
            If mcuact <> "R" Then
                If cTxtJobbingClient.Text = "" Then
                    cTxtJobbingClientName.Text = ""
                    cTxtBlankCode.Enabled = True
                Else
                    Me.cTxtBlankCode.Enabled = False
                    Dim dt As New DataTable
                    Dim lcMessage As String = ""
                    Dim lcQuery As String = ""
                    lcQuery = " select ldfibs.oowncode from Ldfibs@cmldlink where ldfibs.oowncode = '" & cTxtJobbingClient.Text.Replace("'", "''") & "' "
                    dt = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcMessage)
                    If dt.Rows.Count = 0 Then
                        moccmToolTip.ShowToolTip(cTxtJobbingClient, "Client Code Does not Exist.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.RightCenter, True)
                        e.Cancel = True
                        cTxtJobbingClient.Focus()
                    End If

                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Both dependent controls are disabled only when the delete character is blank outside "R"
    ''' mode. In every other case, including any "R" mode visit, they are enabled.
    ''' </summary>
    Private Sub cTxtCharacter_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtdelCharInCode.Validating
        Try
            If cTxtdelCharInCode.Text = "" And mcuact <> "R" Then
                CmbcharAppearanceIncode.Enabled = False
                cTxtDeliveryCode.Enabled = False
            Else
                CmbcharAppearanceIncode.Enabled = True
                cTxtDeliveryCode.Enabled = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The rule applied comes from the control's Properties.Tag, read late-bound from sender.
    ''' Setting KeyChar to Chr(0) swallows a rejected keystroke before it reaches the box.
    ''' </summary>
    Private Sub cTxtTerminalNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtTerminalNo.KeyPress
        Try
            Dim lclValidity As Boolean
            Dim lcCustomValidation As New clsValidate.CustomValidationRule
            lclValidity = lcCustomValidation.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
            If lclValidity = False Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same tag-driven character filter as the terminal number box, with the rule taken
    ''' from this box's tag.
    ''' </summary>
    Private Sub cTxtIncludeExcludeCode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtIncludeExcludeCode.KeyPress
        Try
            Dim lclValidity As Boolean
            Dim lcCustomValidation As New clsValidate.CustomValidationRule
            lclValidity = lcCustomValidation.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
            If lclValidity = False Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The right-character spinner filters keystrokes by its own tag rule, in the same way.
    ''' </summary>
    Private Sub SpRightChar_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SpRightChar.KeyPress
        Try
            Dim lclValidity As Boolean
            Dim lcCustomValidation As New clsValidate.CustomValidationRule
            lclValidity = lcCustomValidation.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
            If lclValidity = False Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The left-character spinner filters keystrokes by its own tag rule as well.
    ''' </summary>
    Private Sub SPLeftChar_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SPLeftChar.KeyPress
        Try
            Dim lclValidity As Boolean
            Dim lcCustomValidation As New clsValidate.CustomValidationRule
            lclValidity = lcCustomValidation.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
            If lclValidity = False Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The three client boxes share GetClientCode on F2 and differ only in the control name they
    ''' pass.
    ''' </summary>
    Private Sub cTxtJobbingClient_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cTxtJobbingClient.KeyDown
        If e.KeyCode = Keys.F2 Then
            GetClientCode(sender.name)
        End If
    End Sub
    Private Sub cTxtDeliveryCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cTxtDeliveryCode.KeyDown
        If e.KeyCode = Keys.F2 Then
            GetClientCode(sender.name)
        End If
    End Sub
    Private Sub cTxtBlankCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cTxtBlankCode.KeyDown
        If e.KeyCode = Keys.F2 Then
            GetClientCode(sender.name)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same Ldfibs lookup as the other client boxes, but changes no other control's
    ''' enabled state. A blank code only clears the delivery client name.
    ''' </summary>
    Private Sub cTxtDeliveryCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtDeliveryCode.Validating
        Try
            If mcuact <> "R" Then
                If cTxtDeliveryCode.Text = "" Then
                    cTxtDeliveryClientName.Text = ""
                Else
                    Dim dt As New DataTable
                    Dim lcMessage As String = ""
                    Dim lcQuery As String = ""
                    lcQuery = " select ldfibs.oowncode from Ldfibs@cmldlink where ldfibs.oowncode = '" & cTxtDeliveryCode.Text.Replace("'", "''") & "' "
                    dt = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcMessage)
                    If dt.Rows.Count = 0 Then
                        moccmToolTip.ShowToolTip(cTxtDeliveryCode, "Client Code Does not Exist.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.RightCenter, True)
                        e.Cancel = True
                        cTxtDeliveryCode.Focus()

                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Outside "R" mode a blank exchange shows a tooltip and cancels leaving the box.
    ''' </summary>
    Private Sub leexchange_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        If leexchangeCode.Text = "" And mcuact <> "R" Then
            moccmToolTip.ShowToolTip(leexchangeCode, "Exchage cannot be left blank.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.RightCenter, True)
            e.Cancel = True
            Return
        End If
    End Sub
    ''' <summary>
    ''' FocusedRowHandle &gt; 0 skips the first data row, whose handle is 0, as well as the negative
    ''' handles DevExpress gives to special rows. The record is re-read for the terminal typed in
    ''' the box before the firm is copied.
    ''' </summary>
    Private Sub GrVwFirmNumber_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GrVwFirmNumber.FocusedRowChanged
        Try
            If GrVwFirmNumber.FocusedRowHandle > 0 Then
                DisplayRecords(Me.cTxtTerminalNo.Text)
                ' Only a ticked row copies its Firm value into the firm combo.
                If GrVwFirmNumber.GetRowCellValue(GrVwFirmNumber.FocusedRowHandle, "Select") = 1 Then
                    ' The firm is read from the focused grid row itself, whatever the grid's order.
                    CmbFirmNumber.Text = GrVwFirmNumber.GetFocusedDataRow.Item("Firm").ToString
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Escape calls the form's Refresh and Space opens the firm drop-down from the keyboard.
    ''' </summary>
    Private Sub CmbFirmNumber_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbFirmNumber.KeyDown
        If e.KeyCode = Keys.Escape Then
            Refresh()
        End If
        If e.KeyCode = Keys.Space Then
            CmbFirmNumber.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' The lookup's button loads the exchange list through GetExchange.
    ''' </summary>
    Private Sub leexchangeCode_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles leexchangeCode.ButtonClick
        GetExchange()
    End Sub
    Private Sub leexchangeCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles leexchangeCode.KeyDown
        If e.KeyCode = Keys.Space Then
            leexchangeCode.ShowPopup()
        End If
    End Sub
    Private Sub CmbcharAppearanceIncode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbcharAppearanceIncode.KeyDown
        If e.KeyCode = Keys.Space Then
            CmbcharAppearanceIncode.ShowPopup()
        End If
    End Sub
    ''' <summary>
    ''' GetProductCategory runs each time the lookup gains focus, not once when the form loads.
    ''' </summary>
    Private Sub LeProductCategory_GotFocus(sender As Object, e As EventArgs) Handles LeProductCategory.GotFocus
        GetProductCategory()
    End Sub
    Private Sub LeProductCategory_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles LeProductCategory.KeyDown
        If e.KeyCode = Keys.Space Then
            Me.LeProductCategory.ShowPopup()
        End If
    End Sub
    ''' <summary>
    ''' Starts from the navigator's own position and moves it for First, Last, Next or Prev; any
    ''' other button leaves it unchanged.
    ''' </summary>
    Private Sub DnFillDisplay1_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DnFillDisplay1.ButtonClick
        Dim mnPosition As Integer
        mnPosition = DnFillDisplay1.Position
        If e.Button.ButtonType = NavigatorButtonType.First Then   'First Button 
            mnPosition = 0
        ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then 'last button 
            mnPosition = moDtDataNavigator.Rows.Count - 1
        ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then     'Next 
            mnPosition = mnPosition + 1
        ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then     'Previous
            mnPosition = mnPosition - 1
        End If
        ' Moves that leave the range are ignored. With 5 rows, Next from position 4 gives 5 and
        ' Prev from 0 gives -1, so nothing is audited or reloaded.
        If mnPosition >= 0 And mnPosition < moDtDataNavigator.Rows.Count Then
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, FrmMenu.mnuLdBackOfficeTerminal)
            ' The record and the firm grid are both reloaded from the same row's termin value, so
            ' they stay on one terminal.
            DisplayRecords(moDtDataNavigator.Rows(mnPosition).Item("termin"))
            GetFirmNumberGrid(moDtDataNavigator.Rows(mnPosition).Item("termin").ToString.Trim, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Picking a firm moves the focus straight to the exchange, the next key field.
    ''' </summary>
    Private Sub CmbFirmNumber_EditValueChanged(sender As Object, e As EventArgs) Handles CmbFirmNumber.EditValueChanged
        leexchangeCode.Focus()
    End Sub
    ''' <summary>
    ''' Outside "R" mode an empty firm selection cancels leaving the combo.
    ''' </summary>
    Private Sub CmbFirmNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CmbFirmNumber.Validating
        If CmbFirmNumber.EditValue = "" And mcuact <> "R" Then
            moccmToolTip.ShowToolTip(CmbFirmNumber, "Firm Cannot be left Empty", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.RightCenter, True)
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Selects the first parameter row and focuses the grid as soon as it loads.
    ''' </summary>
    Private Sub grConTerminalParameter_Load(sender As Object, e As EventArgs) Handles grConTerminalParameter.Load
        grVwTerminalParam.SelectRow(0)
        Me.grConTerminalParameter.Focus()
    End Sub
    ''' <summary>
    ''' While inserting or updating, typing a delete character moves the focus to the appearance
    ''' combo and enables it.
    ''' </summary>
    Private Sub cTxtdelCharInCode_EditValueChanged(sender As Object, e As EventArgs) Handles cTxtdelCharInCode.EditValueChanged
        If mcuact = "I" Or mcuact = "U" Then
            CmbcharAppearanceIncode.Focus()
            CmbcharAppearanceIncode.Enabled = True
        End If
    End Sub

#End Region
#Region "IMenuDetails Implementation"

    ''' <summary>
    ''' Runs only when Checkrole allows LdBackTerminalAdd. The form is cleared and made editable in
    ''' "I" mode, with the navigator and the toolbar item named Exit disabled until the toolbar
    ''' leaves the New state.
    ''' </summary>
    Private Sub FrmLdTerminalParameters_frmAdd() Handles Me.frmAdd
        Try
            Dim lcProcessname = "LdBackTerminalAdd"
            Dim lcPackname = " "
            If Checkrole(lcProcessname, lcPackname) = True Then
                mcuact = "I"
                moldCommonFunction.LD_ClearControls(Me)
                moldCommonFunction.LD_EnableChange(Me, True)
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "New")
                For Each leitm In LDBarManager.Items
                    If leitm.name = "Exit" Then
                        leitm.enabled = False
                    End If
                Next
                DnFillDisplay1.Enabled = False
                ' The grid source is cleared before the firm list is rebuilt. GetFirmNumberGrid is
                ' then given the first navigator row's terminal, so moDtDataNavigator needs at
                ' least one row or the call fails into CatchOperations after mcuact is already
                ' "I".
                GrConFirmNumber.DataSource = Nothing
                GetAllFirmNumber()
                GetFirmNumberGrid(moDtDataNavigator.Rows(0).Item("termin").ToString.Trim, Nothing)
                Me.CmbFirmNumber.Focus()

                ' The three client name boxes stay disabled during an insert, and the firm combo
                ' is emptied after it takes focus.
                Me.cTxtJobbingClientName.Enabled = False
                Me.cTxtDeliveryClientName.Enabled = False
                Me.cTxtProClientName.Enabled = False
                Me.CmbFirmNumber.Text = ""

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the common browse dialog over every termin row with captioned columns, allowing more
    ''' than one value to be returned.
    ''' </summary>
    Private Sub FrmLdTerminalParameters_frmBrowse() Handles Me.frmBrowse
        Try
            Dim loBrow As FrmCommonBrowse
            loBrow = New FrmCommonBrowse
            Dim lcQueryString As String = ""
            Dim arrSplitString() As String

            lcQueryString += " select termin.firmnumber as ""Firm Number"",termin.termin as ""Terminal Code"", termin.exchange as ""Exchange"","
            lcQueryString += " termin.cinternetterminal as ""Internal terminal"", termin.clientocode as ""Client Code"", termin.charincode as ""Character"","
            lcQueryString += " termin.charwhere as ""Appearance"", termin.delocode as ""Code"" , termin.nproductcode as ""Product Code"", termin.leftchars as ""Left Characters"", termin.rightchars as ""Rigth Characters"","
            lcQueryString += " termin.blankocode as ""Pro Client Code"" from termin@cmldlink"

            With loBrow
                .pcBrowFormCap = " Browse: Terminal Parameter"
                .mbmultivalue = True
                .pcBrowQuery = lcQueryString
                .ShowDialog()
            End With
            ' The returned string is split on commas. Index 1 is used as the terminal code and
            ' index 0 as the firm number, the first two columns of the browse query.
            arrSplitString = Split(loBrow.pcBrowRetString, ",")
            ' The record and firm grid are loaded only when the dialog returned a value.
            If loBrow.pcBrowRetString <> Nothing Then
                DisplayRecords(arrSplitString(1))
                GetFirmNumberGrid(arrSplitString(1), arrSplitString(0))
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Runs only when Checkrole allows LdBackTerminalDel, and works in two passes.
    ''' </summary>
    Private Sub FrmLdTerminalParameters_frmDelete() Handles Me.frmDelete

        Try
            Dim lcProcessname = "LdBackTerminalDel"
            Dim lcPackname = " "
            If Checkrole(lcProcessname, lcPackname) = True Then
                ' "7" is the value stored in lcDeleteRow after the user answered No, so a later
                ' delete command goes straight to GetProcedure in "D" mode without asking again.
                If lcDeleteRow = "7" Then
                    mcuact = "D"
                    GetProcedure()
                    Exit Sub
                End If
                Dim lcAnswer As String
                lcAnswer = DevExpress.XtraEditors.XtraMessageBox.Show("Do You want to Delete this Record from all Firms ?", "ZENSATRO - Back Office Terminal", MessageBoxButtons.YesNoCancel)
                ' 6, 7 and 2 are the numeric values of DialogResult Yes, No and Cancel. Yes
                ' deletes the terminal from all firms through GetProcedure with the toolbar in its
                ' Delete state.
                If lcAnswer = 6 Then
                    Dim larr = New ArrayList
                    Dim lcFirmNumbercode As String = ""
                    mcuact = "D"
                    moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Delete")
                    GetProcedure()

                ElseIf lcAnswer = 7 Then
                    ' No marks the form for a per-firm delete: the Select column becomes editable
                    ' and the grid is rebound to moDTFirmNumber, so the firms can be ticked before
                    ' Delete is chosen again.
                    lcDeleteRow = lcAnswer
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Select Row From Firm Grid", "ZENSATRO - Derivatives Market", MessageBoxButtons.OK) = DialogResult.OK Then
                        GrVwFirmNumber.OptionsBehavior.Editable = True
                        GrVwFirmNumber.Columns.Item("Select").OptionsColumn.AllowEdit = True
                        GrConFirmNumber.DataSource = moDTFirmNumber
                    Else
                        Exit Sub
                    End If
                ElseIf lcAnswer = 2 Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs only when Checkrole allows LdBackTerminalEdit. In "U" mode the navigator and the Exit
    ''' item are disabled, and firm, exchange and terminal are locked, so only the other parameters
    ''' of the loaded terminal can change.
    ''' </summary>
    Private Sub FrmLdTerminalParameters_frmEdit() Handles Me.frmEdit
        Try
            Dim lcProcessname = "LdBackTerminalEdit"
            Dim lcPackname = " "
            If Checkrole(lcProcessname, lcPackname) = True Then
                mcuact = "U"
                moldCommonFunction.LD_EnableChange(Me, True)
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")
                For Each leitm In LDBarManager.Items
                    If leitm.name = "Exit" Then
                        leitm.enabled = False
                    End If
                Next
                DnFillDisplay1.Enabled = False
                cTxtIncludeExcludeCode.Focus()
                Me.CmbFirmNumber.Enabled = False
                Me.leexchangeCode.Enabled = False
                Me.cTxtTerminalNo.Enabled = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

End Class
