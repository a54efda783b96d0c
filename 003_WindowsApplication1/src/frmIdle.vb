' Acts as a lock prompt: the form will not close until the typed password matches gTrayPass, and
' its only other way out ends the whole application after confirmation. OK sets Passed before
' calling Close so that the FormClosing handler lets that close through. Any error in the handlers
' goes to ErrHand.PublicErrHand with this form.
Option Compare Text
Imports System.Data.OleDb
Imports ccm
Imports CCM.ccm
Imports CCMSERVICELOG
Imports LdSchil

Public Class frmIdle
    Dim Passed As Boolean = False

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Try
            ' CompareMethod.Binary overrides the file's Option Compare Text, so the match is
            ' case-sensitive; "abc" does not unlock when gTrayPass is "ABC".
            If StrComp(ctxtPassword.Text, gTrayPass, CompareMethod.Binary) = 0 Then

                Passed = True
                Me.Close()

            Else

                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Wrong password." & vbCrLf & "Please try again.")
                ctxtPassword.Focus()
                Exit Sub

            End If
        Catch er As Exception
            Call ErrHand.PublicErrHand(er, Me)
        End Try


    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Try
            ' Confirming ends the whole process with End rather than closing this form.
            If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to exit?", Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                End ' Quit application.
            End If

        Catch er As Exception
            Call ErrHand.PublicErrHand(er, Me)
        End Try


    End Sub

    Private Sub frmIdle_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            If Passed = False Then
                ' Any close request that reaches FormClosing is cancelled until OK has set Passed.
                e.Cancel = True
            End If
        Catch er As Exception
            Call ErrHand.PublicErrHand(er, Me)
        End Try


    End Sub

    Private Sub frmIdle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.Text = App_Edition
            ctxtPassword.Focus()
        Catch er As Exception
            Call ErrHand.PublicErrHand(er, Me)
        End Try


    End Sub

End Class
