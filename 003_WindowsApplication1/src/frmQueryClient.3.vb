' Keeps the form open unless isClosing is set, and turns an Escape key press into a CloseRequested
' event whose handler asks the user to confirm. Escape sets Received_strQueryname to "X" before
' raising the event, so it stays "X" whatever the user answers.
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports CCMService, CCMService.Authentication, CCMService.Entity
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports Oracle.ManagedDataAccess.Client
Imports Renci.SshNet
Imports System.Math
Imports DevExpress.XtraSplashScreen
Imports AxWMPLib
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports System.Threading
Imports DevExpress.XtraBars.Ribbon

Partial Public Class frmQueryClient
    Inherits DevExpress.XtraEditors.XtraForm

    Dim Received_strQueryname As String
    ''' <summary>
    ''' While False, FormClosing cancels every close attempt, including the window's close button.
    ''' </summary>
    Dim isClosing As Boolean

    Private Sub frmQueryClient_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not isClosing Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmQueryClient_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Keys.Escape is 27, so Chr gives the Escape character that KeyPress reports.
        If e.KeyChar = Chr(Keys.Escape) Then
            Received_strQueryname = "X"
            RaiseEvent CloseRequested()
        End If

    End Sub

    Private Event CloseRequested As CloseRequestedEventHandler

    Private Sub frmQueryClient_CloseRequested() Handles Me.CloseRequested
        ' Only Yes reaches the assignment; No leaves the value the Escape handler already set.
        If XtraMessageBox.Show("Reports are being Processed do you want to close this window?", "Close " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Received_strQueryname = "X"
        End If
    End Sub
End Class
