Imports DevExpress
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraNavBar
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

#Region "Private_variables"
    Dim moldconnfunctions As New LDToolBar
    Private mlodatatable As New DataTable
    Private WithEvents moContextMenuStrip As New ContextMenuStrip
    Dim lcCheckConnect As String = ""
    Dim mcThreadMsg As String = ""
    Dim mcThreadErrmsg As String = ""
    Dim mnTileCoun As Integer = 0
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from the finalizer, and
        ' only if the designer created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own window resources are freed.
        MyBase.Dispose(disposing)
    End Sub

End Class
