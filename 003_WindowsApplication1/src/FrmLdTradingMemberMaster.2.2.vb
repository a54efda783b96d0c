' Filters keystrokes in two text boxes of a DevExpress trading-member form, passing each typed
' character and the control's tag to a custom validation rule and dropping any character the rule
' rejects. The constructor sets the wait form state before the controls are built. Option Compare
' Text makes string comparisons in this file case-insensitive.
Option Compare Text
Imports CCMService.Framework
Imports CCMService.Entity
Imports CCMService.Enumeration
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Partial Public Class FrmLdTradingMemberMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim moldToolBar As New LDToolBar
    Dim moAllFirm As New DataTable
    Dim moDTFirmNumber As New DataTable
    Dim moDtDataNavigtor As New DataTable
    Dim moCommonFunction As New LDcommonFunctions
    Dim mcuact As String = ""
    Dim mcFirm As String = ""
    Dim moccmTooltip As New CCMToolTipCtrl
    Dim lcDeleteRow As String = ""

    Public Sub New()
        ' This runs before InitializeComponent, so it takes effect while the form's controls are
        ' still being created.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub cTxtTradingMember_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtTradingMember.KeyPress
        Try
            Dim llValidate As Boolean
            Dim oclsvalidate As New clsValidate.CustomValidationRule
            ' The sender is late-bound, and its Properties.Tag picks the validation applied to the
            ' typed character.
            llValidate = oclsvalidate.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
            If llValidate = False Then
                ' Setting KeyChar to Chr(0) cancels the keystroke, so nothing is inserted.
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            ' Any exception from validation goes to CatchOperations instead of leaving the event
            ' handler.
            CatchOperations(ex, Me)
        End Try

    End Sub
    Private Sub cTxtReplaceClientCode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtReplaceClientCode.KeyPress
        Try
            Dim llValidate As Boolean
            Dim oclsvalidate As New clsValidate.CustomValidationRule
            ' This uses the same rule as the trading member box, but this control's own tag
            ' decides which characters pass.
            llValidate = oclsvalidate.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
            If llValidate = False Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
