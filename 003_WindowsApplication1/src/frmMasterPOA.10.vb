' A DevExpress form implementing IMenuDetails, with a private event for each menu action, a few
' state fields, and disposal of its components container.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports CCMService.Entity
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer

    Private moClientMasterHelper As ClientMaster_Helper
    Private mCucat As String
    ''' <summary>
    ''' Each menu action has its own private event, so only code inside this class can raise it or
    ''' attach handlers to it.
    ''' </summary>
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmPrint As frmPrintEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmExit As frmExitEventHandler
    Private mnDPid As Integer
    Private IsExiting As Boolean

    ' NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True and a container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base disposal runs in every case, whether or not components were released.
        MyBase.Dispose(disposing)
    End Sub

End Class
