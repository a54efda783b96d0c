' Designer-side portion of a DevExpress XtraForm that releases the form's component container on
' disposal and declares a label, a layout item, a few private fields, and private events for the
' form's actions, which only code within this class can raise or handle.
Imports CDSLTrueCopy.CDSLCommonLibrary
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports CCMBusinessLogic
Imports CCMBusinessEntities
Imports DevExpress.Data


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is disposed only on an explicit Dispose call (disposing True)
        ' and only once the designer has created it, because managed objects must not be touched
        ' during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call comes last so the XtraForm releases its own handle and controls after the
        ' container is cleared.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem

#Region " Variables Used in Form "
    Private moccmToolTip As CCMToolTipCtrl
    Dim mcUact As String
    Private IsExiting As Boolean
#End Region

#Region "Custom Events and dlgates"
    ''Defining new instance interface for events
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmExit As frmExitEventHandler
#End Region

End Class
