' Designer-side part of a DevExpress XtraForm that holds its state fields, private toolbar-style
' events, and a Dispose override that frees the component container before the base form cleans
' up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

#Region "Variable"
#Region "  Report Declaration "
    Dim mbclose As Boolean
    Dim mcUserAction As String
#End Region
#Region "  ToolHandler Event Declaration"
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
#End Region

    Private moFirmNumber As String
    Private mnCount As Integer

    Private moInternalCode As String
    Dim lcDeleteRow As String

#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only on an explicit Dispose; from a finalizer disposing is False,
        ' and the Nothing check covers a missing container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
