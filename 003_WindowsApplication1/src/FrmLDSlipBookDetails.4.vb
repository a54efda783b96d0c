' Handles field checks, the Escape shortcut, start-up loading and toolbar dispatch for a slip-book
' details form. Option Compare Text makes every string comparison with = in this file
' case-insensitive, so the toolbar names below match whatever casing the bar items carry. Load
' builds the toolbar from a permission list, fills the depository list and dt, then shows the
' first row of dt. Later toolbar clicks are routed by item name to the matching action method.
' Validating handlers refuse to let focus leave an empty required field, and KeyPress handlers
' drop keys that fail the integer rule.
Option Compare Text

Imports TORVEDOR.TORVEDOR
Imports TORVEDOR.LDComboBox
Imports TORVEDOR.LDReport
Imports TORVEDOR.RadioEx
Imports DevExpress.XtraEditors

Partial Public Class FrmLDSlipBookDetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Builds and toggles the form's toolbar in Load, which calls it with no null check, so it must
    ''' be assigned before the form loads.
    ''' </summary>
    Dim objToolbar As LDToolBar
    Dim objLDFunctions As LDcommonFunctions
    ''' <summary>
    ''' Filled by PopulateDatasource; Load reads only its first row to choose the record shown at
    ''' start-up.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Shared by the Validating handlers to point at the field that blocked leaving it.
    ''' </summary>
    Dim cControlToolTip As CCMToolTipCtrl

    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar

#Region "Validating"

    ''' <summary>
    ''' Setting e.Cancel keeps focus in the combo while nothing is selected or typed, so the user
    ''' cannot tab away until a depository is chosen.
    ''' </summary>
    Private Sub CmbDepository_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CmbDepository.Validating
        Try
            If CmbDepository.Text = "" Then
                cControlToolTip.ShowToolTip(CmbDepository, "Please select Depository", System.Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            Call MessageBox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same rule as the depository combo: an empty book type holds focus here.
    ''' </summary>
    Private Sub CmbBookType_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CmbBookType.Validating
        Try
            If CmbBookType.Text = "" Then
                cControlToolTip.ShowToolTip(CmbBookType, "Please select Book Type", System.Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            Call MessageBox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only emptiness is checked here; the digits-only rule is enforced key by key in the KeyPress
    ''' handler below.
    ''' </summary>
    Private Sub cTxtBookNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtBookNumber.Validating
        Try
            If cTxtBookNumber.Text = "" Then
                cControlToolTip.ShowToolTip(cTxtBookNumber, "Please enter Book Number", System.Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            Call MessageBox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each typed key is checked against the integer rule; replacing KeyChar with ChrW(0) makes the
    ''' box ignore a rejected key. Errors are reported with the form as owner, unlike the Validating
    ''' handlers, which pass Nothing.
    ''' </summary>
    Private Sub cTxtBookNumber_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtBookNumber.KeyPress
        Try
            Dim objValidate As New clsValidate.CustomValidationRule
            Dim bValid As Boolean = objValidate.Validate(Me, e.KeyChar, sender.Parent.Name, DefaultValidationRules.Integer, False)
            If Not bValid Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            Call MessageBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same integer-only key filter as the book number box.
    ''' </summary>
    Private Sub cTxtStartNumber_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtStartNumber.KeyPress
        Try
            Dim objValidate As New clsValidate.CustomValidationRule
            Dim bValid As Boolean = objValidate.Validate(Me, e.KeyChar, sender.Parent.Name, DefaultValidationRules.Integer, False)
            If Not bValid Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            Call MessageBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same integer-only key filter as the book number box.
    ''' </summary>
    Private Sub cTxtEndNumber_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtEndNumber.KeyPress
        Try
            Dim objValidate As New clsValidate.CustomValidationRule
            Dim bValid As Boolean = objValidate.Validate(Me, e.KeyChar, sender.Parent.Name, DefaultValidationRules.Integer, False)
            If Not bValid Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            Call MessageBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same integer-only key filter as the book number box.
    ''' </summary>
    Private Sub cTxtEntriesAllowed_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtEntriesAllowed.KeyPress
        Try
            Dim objValidate As New clsValidate.CustomValidationRule
            Dim bValid As Boolean = objValidate.Validate(Me, e.KeyChar, sender.Parent.Name, DefaultValidationRules.Integer, False)
            If Not bValid Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            Call MessageBox(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Same integer-only key filter, written as a one-line If.
    ''' </summary>
    Private Sub cTxtSlipBookUsed_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtSlipBookUsed.KeyPress
        Try
            Dim objValidate As New clsValidate.CustomValidationRule
            Dim bValid As Boolean = objValidate.Validate(Me, e.KeyChar, sender.Parent.Name, DefaultValidationRules.Integer, False)
            If Not bValid Then e.KeyChar = ChrW(0)
        Catch ex As Exception
            Call MessageBox(ex, Me)
        End Try

    End Sub

#End Region

#Region "Basic Controls"

    ''' <summary>
    ''' Escape closes the form only after the user confirms with OK. Choosing Cancel leaves the form
    ''' open with its data untouched.
    ''' </summary>
    Private Sub FrmLDSlipBookDetails_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("All data will be LOST" + vbCrLf + "When Using Esc Key ?", Message, MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                    Call CloseForm()
                End If
            End If
        Catch ex As Exception
            Call MessageBox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Pins the form to the top-left corner, builds the toolbar, and loads the first record of dt
    ''' into the controls.
    ''' </summary>
    Private Sub FrmLDSlipBookDetails_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Left = 0
            Me.Top = 0
            Dim arlPermissionList As New ArrayList
            With arlPermissionList
                .Add("Save")
                .Add("Delete")
                .Add("Edit")
                .Add("Cancel")
                .Add("Modify")
                .Add("New")
                .Add("Find")
                .Add("Print")
            End With
            ' The toolbar is built from these eight names, which match the names
            ' LDBarManager_ItemClick checks.
            objToolbar.LD_ToolBar(Me, Me.LDBarManager, Me.Bar1, arlPermissionList)
            objToolbar.LD_EnableDisableToolBar(Me.LDBarManager, "Save")
            objLDFunctions.LD_EnableChange(Me, False)
            ' Order matters: the depository list is filled before dt, and dt is filled before its
            ' first row is read below.
            LoadDepository()
            PopulateDatasource()
            ConvertUpperToLower()
            ' Rows(0) needs PopulateDatasource to have filled dt with at least one row. An empty
            ' table skips both loads.
            If dt.Rows.Count > 0 Then
                LoadData(dt.Rows(0)("ST_SLIP_BOOK_ID").ToString(), dt.Rows(0)("ST_DEPOSITORY_TYPE_CODE").ToString(), dt.Rows(0)("N_BOOK_NUMBER").ToString(), dt.Rows(0)("VC2_BOOK_TYPE").ToString())
                ' sender is passed through, so the call receives the form itself as its event
                ' source.
                LoadRemaingBookNumbers(dt.Rows(0)("ST_SLIP_BOOK_ID").ToString(), dt.Rows(0)("ST_DEPOSITORY_TYPE_CODE").ToString(), dt.Rows(0)("N_BOOK_NUMBER").ToString(), dt.Rows(0)("VC2_BOOK_TYPE").ToString(), sender)
            End If
            ' Hidden after both loads succeed or are skipped. Any exception above skips this line.
            WaitForm.Instance.Visible = False
        Catch ex As Exception
            Call MessageBox(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Routes a toolbar click by item name. Because of Option Compare Text, "save" would also match
    ''' "Save". A name outside these eight does nothing.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            If e.Item.Name = "Save" Then
                SaveClick()
            ElseIf e.Item.Name = "Cancel" Then
                CancelClick()
            ElseIf e.Item.Name = "Modify" Then
                ModifyClick()
            ElseIf e.Item.Name = "New" Then
                NewClick()
            ElseIf e.Item.Name = "Find" Then
                FindClick()
            ElseIf e.Item.Name = "Delete" Then
                DeleteClick()
            ElseIf e.Item.Name = "Edit" Then
                EditClick()
            ElseIf e.Item.Name = "Print" Then
                PrintClick()
            End If
        Catch ex As Exception
            Call MessageBox(ex, Nothing)
        End Try
    End Sub


#End Region

End Class
