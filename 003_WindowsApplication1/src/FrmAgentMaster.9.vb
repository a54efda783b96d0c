' Handles disposal of the form's designer component container and declares the public events for
' its menu actions, frmAdd through frmExit; Option Compare Text makes string comparisons here
' case-insensitive.
Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True and a container exists; on the
        ' finalizer path they are left untouched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Private mCucat As String
    Dim IsExiting As Boolean
#Region "FORM BASE EVENTS"
    Public Event frmAdd As frmAddEventHandler
    Public Event frmEdit As frmEditEventHandler
    Public Event frmDelete As frmDeleteEventHandler
    Public Event frmRefresh As frmRefreshEventHandler
    Public Event frmSave As frmSaveEventHandler
    Public Event frmExcel As frmExcelEventHandler
    Public Event frmBrowse As frmBrowseEventHandler
    Public Event frmFind As frmFindEventHandler
    Public Event frmExit As frmExitEventHandler
#End Region

End Class
