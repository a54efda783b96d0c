' Sets up the lifetime of a DevExpress form: the constructor builds the designer controls, Dispose
' frees the designer component container before the base form, and the class keeps an expand flag
' and empty data tables.
Imports DevExpress.XtraLayout
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.ButtonPanel
Imports WindowsApplication1.Usercontrols
Imports System.Data.SqlClient
Imports CCMService
Imports CCMService.Common
Imports System.Web.UI

Partial Public Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created none, and it is only freed on
        ' explicit disposal, not finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called last, so the owned components are already released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#Region "Declarations"
    Dim objCommon As New LDcommonFunctions
    ''' <summary>
    ''' Starts False, so the form begins collapsed.
    ''' </summary>
    Dim bIsExpanded As Boolean = False
    ''' <summary>
    ''' Each table starts empty with no columns until filled.
    ''' </summary>
    Dim dtVendor As New DataTable
    Dim dtVerifyClient As New DataTable
    Dim dtSelectedVerifyClient As New DataTable
    Dim dtClientInfo As New DataTable
#End Region

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before anything touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
