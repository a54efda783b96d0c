' Asks the user to retype a phone number or email address and checks it against a known value. The
' caller sets mcoption and mcvalue before the form loads, and FormLoad uses mcoption to set the
' caption and input rules. Pressing Enter compares the input, stores the outcome in verified and
' closes the form. The caller then reads pbverified.
Option Compare Text

Imports DevExpress.XtraEditors

Public Class frmReconfirmData

    Public mcoption As String = ""
    Public mcvalue As String = ""
    Private vTitle As String = ""
    ''' <summary>
    ''' FormClosing cancels every close, including the title-bar button, until Enter sets this flag.
    ''' </summary>
    Dim closeAllowed As Boolean = False
    Dim verified As Boolean = False

    Private Sub FormClosing_Reconfirm(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If closeAllowed = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.KeyPreview = True
            Me.ctxtValue.Enabled = True
            Me.ctxtValue.Focus()

            ' Any other option leaves vTitle empty, so the caption becomes just "Konfirmasi ".
            Select Case Me.mcoption
                Case "1"
                    vTitle = "Nomor Handphone"
                    ctxtValue.Properties.MaxLength = 0
                    ctxtValue.Properties.Tag = "NUMERIC"
                Case "2"
                    vTitle = "Alamat Email"
                    ctxtValue.Properties.MaxLength = 80
                    ctxtValue.Properties.CharacterCasing = CharacterCasing.Lower
                    ctxtValue.Properties.Tag = "EMAIL"
            End Select
            Me.Text = "Konfirmasi " + vTitle
        Catch ex As Exception
            ExMessageBox(ex, Me)
        End Try
    End Sub

    Private Sub txtValue_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtValue.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.ctxtValue.Text.Trim() <> mcvalue Then
                Dim resp As DialogResult = XtraMessageBox.Show(vTitle & " yang dimasukkan tidak sesuai dengan data.", "Konfirmasi : " + Me.Text)
                Me.ctxtValue.Text = String.Empty
                closeAllowed = True
                verified = False
                Me.Close()
            Else
                closeAllowed = True
                verified = True
                Me.Close()
            End If
        End If
    End Sub

    Private Sub ctxtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtValue.KeyPress
        Try
            Dim validate As New clsValidate.CustomValidationRule
            ' The Tag set in FormLoad selects the rule, and a rejected key becomes Chr(0) so it is
            ' not entered.
            If Not validate.Validate(sender, e.KeyChar, sender.Properties.Tag, "", False) Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            ExMessageBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The setter converts whatever value it gets into the Boolean field.
    ''' </summary>
    Public Property pbverified As Object
        Get
            Return verified
        End Get
        Set(value As Object)
            verified = value
        End Set
    End Property

End Class
