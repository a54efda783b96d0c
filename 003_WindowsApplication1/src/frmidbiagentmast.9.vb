Option Compare Text

Imports CCM
Imports CCM.Core
Imports CCM.Core.Entities
Imports DevExpress.Utils
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports CCMBsnsLogicLayer
Imports CCMBsnsLogicLayer.Common
Imports CCMBsnsLogicLayer.NORBENOAgentMasterTableAdapters

Partial Public Class frmidbiagentmast
#Region "Declaration"

    Private moLDToolBar As LDToolBar
    Private moDataTable As DataTable
    Private moLdcommFunc As LDcommonFunctions

    Private mCucat As String

    ''' <summary>
    ''' One event per toolbar action: the form's own toolbar raises them and its own handlers take them, so they
    ''' are as private as their delegate types.
    ''' </summary>
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmExit As frmExitEventHandler

    Private IsExiting As Boolean


#End Region


End Class
