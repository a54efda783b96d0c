Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Net.Sockets
Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private components As System.ComponentModel.IContainer
    Dim objVal As New clsValidate

    Friend WithEvents repolecdslCMID As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslTMID As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is freed only on an explicit Dispose, because during finalization its
        ' components may already be collected. It stays Nothing if nothing was added.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs in both cases so the base control still releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
