' Declares editor items, helper objects and shared SQL connection settings for a DevExpress user
' control, builds its designer layout when created and frees designer components on disposal.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Security.Cryptography

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents repolecdslCMID As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslTMID As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

    Dim oValidation As New clsValidate
    Dim oclientlevel As New clientlevel.Cliole
    Dim oekycdata As New ekyc.ekycdata
    Dim oClientMaster As New TORVEDOR.clsClientMaster
    ''' <summary>
    ''' Shared, so every instance reads the same values; all three start empty until assigned.
    ''' </summary>
    Public Shared tcSqlsource As String = ""
    Public Shared tcSqluser As String = ""
    Public Shared tcSqlUsercredential As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose, never from the finalizer
        ' path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
