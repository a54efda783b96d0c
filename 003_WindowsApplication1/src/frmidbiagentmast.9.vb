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
    ''' These events have no access modifier, so Visual Basic makes them Public. The host subscribes
    ''' to them to carry out the toolbar actions, and each handler delegate type fixes the signature
    ''' it must match.
    ''' </summary>
    Event frmAdd As frmAddEventHandler
    Event frmEdit As frmEditEventHandler
    Event frmDelete As frmDeleteEventHandler
    Event frmRefresh As frmRefreshEventHandler
    Event frmBrowse As frmBrowseEventHandler
    Event frmSave As frmSaveEventHandler
    Event frmFind As frmFindEventHandler
    Event frmExcel As frmExcelEventHandler
    Event frmExit As frmExitEventHandler

    Private IsExiting As Boolean


#End Region


End Class
