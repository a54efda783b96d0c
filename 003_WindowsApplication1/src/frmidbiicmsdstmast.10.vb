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
    ''' The toolbar's events, as private as their delegate types: the form's own toolbar raises them and its own
    ''' handlers take them; raising an event with no handler does nothing.
    ''' </summary>
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmExcel As frmExcelEventHandler

    ''' <summary>
    ''' A Boolean field starts as False, so the form begins in the not-exiting state unless code
    ''' sets it.
    ''' </summary>
    Private IsExiting As Boolean
End Class
