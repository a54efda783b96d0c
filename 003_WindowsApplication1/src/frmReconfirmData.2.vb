' Asks the user to type a mobile number or email ID again and checks it against an expected value.
' The caller sets mcoption and mcvalue before showing the form. Load then sets the input length,
' casing and Tag character string for that option. KeyPress checks each key against that Tag, and
' Enter compares the text and sets the verified flag read through pbverified. Option Compare Text
' makes that comparison case-insensitive.
Option Compare Text

Public Class frmReconfirmData
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ctxtValue As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Only "M" and "E" are handled; any other value leaves mctext empty and the editor unlimited.
    ''' </summary>
    Public mcoption As String = ""
    Public mcvalue As String = ""
    Dim mctext As String = ""
    Dim mbexit As Boolean = False
    Dim mbverified As Boolean = False
    Public Property pbverified()
        Get
            pbverified = mbverified
        End Get
        Set(value)
            mbverified = value
        End Set
    End Property
    Private Sub frmReconfirmData_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Every close is cancelled until Enter sets mbexit, so the close box alone cannot dismiss
        ' the form.
        If mbexit = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmReconfirmData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.KeyPreview = True
            ctxtValue.Enabled = True
            ctxtValue.Focus()
            Select Case mcoption
                Case "M"
                    mctext = "Mobile Number"
                    ctxtValue.Properties.MaxLength = 10
                    ' KeyPress passes this Tag string to the validation rule with each typed
                    ' character.
                    ctxtValue.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
                Case "E"
                    mctext = "Email ID"
                    ctxtValue.Properties.MaxLength = 80
                    ctxtValue.Properties.CharacterCasing = CharacterCasing.Lower
                    ctxtValue.Properties.Tag = "!#$%^&*()+~`<>?/':;,{}[]""|="
            End Select
            Me.Text = "Reconfirm " & mctext
        Catch Ex As Exception
            generalmodule.CatchOperations(Ex, Me)
        End Try
    End Sub
    Private Sub ctxtValue_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtValue.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Only the typed text is trimmed, not mcvalue.
            If ctxtValue.Text.Trim() <> mcvalue Then
                DevExpress.XtraEditors.XtraMessageBox.Show(mctext & " Not Matched", "ZENSATRO - " & Me.Text)
                ctxtValue.Text = String.Empty
                ' This must be set before Close, or FormClosing cancels the close.
                mbexit = True
                mbverified = False
                Me.Close()
            Else
                mbexit = True
                mbverified = True
                Me.Close()
            End If
        End If
    End Sub
    Private Sub ctxtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtValue.KeyPress
        Try
            Dim objectValidate As New WindowsApplication1.clsValidate.CustomValidationRule
            Dim isValidated As Boolean = objectValidate.Validate(sender, e.KeyChar, sender.Properties.Tag, " Validation", False)
            If isValidated = False Then
                ' Chr(0) discards the rejected keystroke.
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub
End Class
