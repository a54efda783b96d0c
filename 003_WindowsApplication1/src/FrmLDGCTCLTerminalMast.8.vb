' Part of a DevExpress form class: this part releases the form's designer components when the form
' is disposed, declares private events for add, edit, delete, save, Excel, find, browse and exit,
' and holds a few class-level fields.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.DXErrorProvider
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLDGCTCLTerminalMast
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components may be Nothing, so it is checked first; when disposing is False, other
        ' managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in both cases, after any owned components are released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem

    ''***************************************************************Class level variables Declaration******************************************************'

    Dim mbClose As Boolean

    ''' <summary>
    ''' These events are Private, so only code inside this class can raise or handle them.
    ''' </summary>
    Private Event FrmAdd As FrmAddEventHandler
    Private Event FrmEdit As FrmEditEventHandler
    Private Event FrmDelete As FrmDeleteEventHandler
    Private Event FrmSave As FrmSaveEventHandler
    Private Event FrmExcel As FrmExcelEventHandler
    Private Event FrmFind As FrmFindEventHandler
    Private Event FrmBroswse As FrmBroswseEventHandler
    Private Event FrmExit As FrmExitEventHandler

    Private mcuact As String

    ''' <summary>
    ''' Dim at class level makes these fields Private, and each starts as Nothing until assigned.
    ''' </summary>
    Dim mcFirm As String
    Dim mcProductCode As String

End Class
