' Makes string comparisons in this file case-insensitive, and declares part of a DevExpress form:
' a Dispose override that frees the designer's component container before the base form, plus
' private state fields and private events.
Option Compare Text

Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports System.Timers

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created no components, and disposing is False
        ' on the finalizer path, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Private mcUact As String
    Private tnMaxColumns As Integer
    Private IsExiting As Boolean
    Private mbFormClose As Boolean
    Private mbaddnew As Boolean
    Private mbentiredate As Boolean
    Private mnTransaction As Integer
    Private mnSubtransaction As Integer
    Private mcCouriercode As String
    Private mncommonclno As Integer
    Private mcrefnumber As String

    ''' <summary>
    ''' Being Private, these events can only be raised and handled from within this class.
    ''' </summary>
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmPrint As frmPrintEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmExit As frmExitEventHandler

End Class
