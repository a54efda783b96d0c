<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, never from the finalizer
        ' path, where other managed objects may already be gone. The Nothing check covers a form
        ' whose designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run in both paths so the XtraForm releases its window handle and
        ' child controls. Skipping it would leak the handle even after components are disposed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Private mCucat As String
    ''' <summary>
    ''' Handlers for these actions are attached by the hosting code. A RaiseEvent with no subscriber
    ''' does nothing, so a form opened without a host silently ignores the action.
    ''' </summary>
    Public Event frmAdd As frmAddEventHandler
    Public Event frmEdit As frmEditEventHandler
    Public Event frmDelete As frmDeleteEventHandler
    Public Event frmRefresh As frmRefreshEventHandler
    Public Event frmSave As frmSaveEventHandler
    Public Event frmBrowse As frmBrowseEventHandler
    Public Event frmFind As frmFindEventHandler
    Public Event frmExcel As frmExcelEventHandler
    Public Event frmExit As frmExitEventHandler
    ''' <summary>
    ''' A Boolean field starts False. It is True only after code sets it.
    ''' </summary>
    Private IsExiting As Boolean
End Class
