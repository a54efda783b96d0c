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
    Private components As System.ComponentModel.IContainer

#Region "Private_variables"
    Public ntmcount As Integer = 0
    Dim moldconnfunctions As New LDToolBar
    Private mlodatatable As New DataTable
    Private WithEvents moContextMenuStrip As New ContextMenuStrip
    Dim lcCheckConnect As String = ""
    Dim mcThreadMsg As String = ""
    Dim mcThreadErrmsg As String = ""
    Dim mnTileCoun As Integer = 0
    ' Joined from frmMenu.32.vb, a piece of the other frmMenu version.
    Private _inactiveTimeRetriever As cIdleTimeStool
    Dim mcSourceFile As String
    Dim mcTargetFile As String
    Dim mErrorFile As String
    Private _LastSuccessfulLogIn As String
    Private _LastSuccessfulLogout As String
    Private _LastUnSuccessfulLogIn As String
    Private _UnSuccessfulLogInAttempts As String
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
