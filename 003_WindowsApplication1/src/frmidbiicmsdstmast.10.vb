Imports System.ComponentModel
Imports System.Data.SqlClient
Imports CCMService.Entity
Imports DevExpress.XtraEditors.DXErrorProvider

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not from the finalizer, so the
        ' component list is released only then. components stays Nothing until a component that
        ' needs it is added, hence the Nothing check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so the form's own resources are always released; keep
        ' it after the component cleanup.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Private mCucat As String

    ''' <summary>
    ''' These are plain Public Event declarations, so listeners attach with AddHandler, and raising
    ''' an event with no subscribers does nothing.
    ''' </summary>
    Public Event frmAdd As frmAddEventHandler
    Public Event frmEdit As frmEditEventHandler
    Public Event frmDelete As frmDeleteEventHandler
    Public Event frmRefresh As frmRefreshEventHandler
    Public Event frmSave As frmSaveEventHandler
    Public Event frmBrowse As frmBrowseEventHandler
    Public Event frmFind As frmFindEventHandler
    Public Event frmExit As frmExitEventHandler
    Public Event frmExcel As frmExcelEventHandler

    ''' <summary>
    ''' A Boolean field starts as False, so the form begins in the not-exiting state unless code
    ''' sets it.
    ''' </summary>
    Private IsExiting As Boolean
End Class
