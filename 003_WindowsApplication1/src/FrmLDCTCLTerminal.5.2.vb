' Checks entry fields on the CTCL terminal form: two required-field handlers cancel validation
' when left blank unless mcUserAct is "R", and two key-press handlers pass each typed character to
' a shared rule checker. Option Compare Text makes the mode test case-insensitive, so "r" also
' skips the checks.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    '// Declare the Delegate 
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmBrowseEventHandler()

    '''''''''' Data DEFINITIONS
    Dim mcUserAct As String

    Private Sub cTxtODCtclNo_Validating(sender As Object, e As CancelEventArgs) Handles cTxtODCtclNo.Validating
        ' With mcUserAct equal to "R", an empty ID passes.
        If cTxtODCtclNo.Text = "" And Not mcUserAct = "R" Then
            moCcmToolTip.ShowToolTip(Me.cTxtODCtclNo, "CTCL ID No Alloted Cannot be Left Empty", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            ' Cancelling keeps focus in the box until a value is typed.
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub DtODAlloted_Validating(sender As Object, e As CancelEventArgs) Handles DtODAlloted.Validating
        If DtODAlloted.Text = "" And Not mcUserAct = "R" Then
            moCcmToolTip.ShowToolTip(Me.DtODAlloted, "CTCL Id Alloted Date Cannot be Left Empty", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            ' Same rule as the ID box; the date editor's Text is tested, not its value.
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub cTxtPinCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtPinCode.KeyPress
        Dim lbReplyValue As Boolean
        Dim objValidate As New clsValidate.CustomValidationRule
        ' The rule applied comes from the sender's Properties.Tag, so each editor carries its own
        ' rule.
        lbReplyValue = objValidate.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
        ' ChrW(Keys.None) is character 0, which drops the rejected keystroke.
        If lbReplyValue = False Then e.KeyChar = ChrW(Keys.None)
    End Sub

    Private Sub cTxtTelephone_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtTelephone.KeyPress
        Dim lbReplyValue As Boolean
        Dim objValidate As New clsValidate.CustomValidationRule
        lbReplyValue = objValidate.Validate(Me, e.KeyChar, sender.properties.tag, "Validation", False)
        ' The telephone box uses the same tag-driven check.
        If lbReplyValue = False Then e.KeyChar = ChrW(Keys.None)
    End Sub

End Class
