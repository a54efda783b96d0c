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
    ''' One event per toolbar action lets a subscriber react to add, edit, delete, refresh, save,
    ''' browse, find, export and exit without touching the form's internals.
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
