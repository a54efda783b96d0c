' Part of a DevExpress form that frees its designer components when disposed and declares toolbar
' events, such as add, save and exit, for listeners.
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmutiRmmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only on an explicit Dispose, not during finalization, and the
        ' container may be Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so the form's own resources are released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#Region "MenuEvents"
    ''Declare the toolbar variable
    Dim mCucat As String
    Dim Empcode As String
    '''declare Events
    Public Event frmAdd As frmAddEventHandler

    Public Event frmEdit As frmEditEventHandler

    Public Event frmDelete As frmDeleteEventHandler

    Public Event frmRefresh As frmRefreshEventHandler

    Public Event frmSave As frmSaveEventHandler

    Public Event frmBrowse As frmBrowseEventHandler

    Public Event frmFind As frmFindEventHandler

    Public Event frmPrint As frmPrintEventHandler

    Public Event frmExcel As frmExcelEventHandler

    Public Event frmExit As frmExitEventHandler

    Private IsExiting As Boolean
#End Region
End Class
