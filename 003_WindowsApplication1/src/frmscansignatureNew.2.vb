' Guards the scanning form's closing and maps keyboard shortcuts onto its actions; whether the
' form closes depends on the bCancel flag set elsewhere, and the shortcuts reuse the buttons'
' click handlers.
Imports System.ServiceModel
Imports CCMService.Authentication
Imports CCMService.Entity
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Oracle.ManagedDataAccess.Client
Imports clientlevel.clsclientlevel
Imports System.Drawing.Imaging
Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    Private Property sSQL As Object
        Get
            Return sSQLValue
        End Get
        Set(ByVal value As Object)
            sSQLValue = value
        End Set
    End Property

    ''' <summary>
    ''' Aliases the scFirstHolderCode field, so writing either name changes both.
    ''' </summary>
    Private Property clientCode As Object
        Get
            Return scFirstHolderCode
        End Get
        Set(ByVal value As Object)
            scFirstHolderCode = value
        End Set
    End Property

    Private Sub frmscansignature_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancels every close while bCancel is False, so it must be True before the form can shut.
        If Me.bCancel = False Then
            e.Cancel = True
        End If

        ' Runs even when the close was cancelled, re-enabling the scan menu either way.
        frmclientinfo.mnuScan.Enabled = True
    End Sub

    Private Sub frmscansignature_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ExitForm()
            End If
            If e.Control = True Then
                If e.KeyCode = Keys.R Then
                    btnRefresh.PerformClick()
                ElseIf e.KeyCode = Keys.X Then
                    btnExit.PerformClick()
                End If
            End If

        Catch ex As Exception
            ' Exceptions from any shortcut action go to HandleException instead of escaping the
            ' key event.
            HandleException(ex, Me)
        End Try

    End Sub

End Class
