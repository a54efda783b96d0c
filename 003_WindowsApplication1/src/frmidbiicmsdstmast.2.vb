' Partial XtraForm that creates an LDToolBar, an empty DataTable and an LDcommonFunctions object
' as fields, sets WaitForm.Instance for itself before building the designer controls, and disposes
' its designer components.
Imports System.ComponentModel
Imports System.Collections.Generic

Imports System.Text.Json
Imports Renci.SshNet

Partial Public Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    Private toolbar As LDToolBar = New LDToolBar
    Dim griddata As Data.DataTable = New Data.DataTable
    Private funClass As LDcommonFunctions = New LDcommonFunctions

    '-----------------------------------------< Form Events >----------------------------------------------

    Public Sub New()
        ' This runs before InitializeComponent, so the value is already set while the controls are
        ' built.
        WaitForm.Instance("", Me) = True
        Call InitializeComponent()

    End Sub

    'XtraForm overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing when the designer added none, so it is checked before Dispose
        ' is called.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
