' A DevExpress form whose Load and FormClosing events are wired to handlers with empty bodies.
Imports System
Imports System.Windows.Forms

Public Class frmgriddata
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmgriddata_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub frmgriddata_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

End Class
