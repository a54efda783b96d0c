Imports VelneRa.CommonComponent.CommonComponents
Imports VelneRa.CommonComponent.CommonFunctions
Imports VelneRa.Alerts.frmAlertBox
Imports VelneRa.MasterUsercontrol

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmidbidstmast
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Private mCucat As String

    ''' <summary>
    ''' One event per toolbar action (add, edit, delete, refresh, save, browse, find, export, exit): the form's own
    ''' toolbar raises them and its own handlers take them, so they are as private as their delegate types.
    ''' </summary>
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmExit As frmExitEventHandler

    ''' <summary>
    ''' Starts as False, as every Boolean field does, until code sets it.
    ''' </summary>
    Dim IsExiting As Boolean

    ''' <summary>
    ''' The debugger steps over this designer-maintained method rather than stopping inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the explicit Dispose path frees the designer's container. During finalization
        ' (disposing = False), other managed objects may already be gone and must not be touched.
        ' components stays Nothing when no designer component needed a container, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, including when components is Nothing, so the form's
        ' own window handle and resources are always released.
        MyBase.Dispose(disposing)
    End Sub
End Class
