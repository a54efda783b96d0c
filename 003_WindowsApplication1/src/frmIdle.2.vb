' Locks the application behind a password prompt for the signed-in user: the form will not close
' until the typed password matches gcUserPass, and the only other way out is quitting the whole
' program. OK_Button_Click sets mbFormClose before calling Close, and frmIdle_FormClosing cancels
' every close while that flag is False, so that order is what lets the form go.
Option Compare Text

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math

Imports DevExpress
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars


Public Class frmIdle
    ''' <summary>
    ''' Set only after a correct password; while False, FormClosing cancels any close, including the
    ''' title-bar button.
    ''' </summary>
    Private mbFormClose As Boolean = False

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            ' StrComp with CompareMethod.Binary keeps the password check case-sensitive even
            ' though Option Compare Text makes plain = comparisons in this file ignore case.
            If StrComp(ctxtPassword.Text, gcUserPass, CompareMethod.Binary) = 0 Then
                mbFormClose = True
                Me.Close()
            Else
                XtraMessageBox.Show("Password Not Matched")
                ctxtPassword.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Try
            ' End stops the process at once, so the FormClosing guard never runs on this path.
            If XtraMessageBox.Show("Do You Want To Quit the Application?", Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                End

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmIdle_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If mbFormClose = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmIdle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = gcUserId
            ctxtPassword.Focus()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


End Class
