' Declares form-level fields, sets WaitForm.Instance for this form before the designer controls
' are built, and releases the designer component container when the form is disposed.
Imports System.ComponentModel
Imports System.Data.OracleClient
Imports System.Net.Mail
Imports CCMService.Accessibility
Imports CCMService.Entity
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports LDCCMMBS
Imports ZENSATROUtilities
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports Microsoft.Win32
Imports Ns.Printing.Compatibility.VB6
Imports Renci.SshNet.Messages
Imports LdSchil

Imports System.Net.Http

Imports System.Text.Json


Partial Public Class FrmLdTerminalParameters
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim Toolbar As New LDToolBar

    Dim common As New LDcommonFunctions

    Dim dt As New DataTable
    Dim dt3 As New DataTable

    Dim currlocation As String = ""
    Dim ToolTipController1 As New CCMToolTipCtrl
    Dim dsAlarm As New DataTable

    Dim ds As New DataTable


    Public Sub New()
        ' The flag is set before InitializeComponent, so it is already in place while the controls
        ' are created.
        WaitForm.Instance("", Me) = True

        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer code may leave components as Nothing, and when disposing is False the managed
        ' components are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in every case, so the form's own resources are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
