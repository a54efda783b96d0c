' Holds the form's disposal override plus state fields and four events shared across the partial
' frmSendSMS class; Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Windows.Forms.ListBox
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports System.Threading
Imports CCMSPLib
Imports CCMSPLib.SharedClass
Imports CCMSPLib.MySharedFun
Imports CCMSPLib.CommonLogic
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, not during finalization, and
        ' only if a container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs either way so the form's own resources are freed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Dim mbFormClose As Boolean
    Dim IsExiting As Boolean
    Dim moThread As Thread
    Dim StyleIndeterminate As Object
    ''' <summary>
    ''' Each event has its own delegate type, so handlers must match that signature.
    ''' </summary>
    Public Event frmSendSMS As frmSendSMSEventHandler
    Public Event frmRefresh As frmRefreshEventHandler
    Public Event frmExcel As frmExcelEventHandler
    Public Event frmExit As frmExitEventHandler
End Class
