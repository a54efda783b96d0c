' Designer-side part of a DevExpress form that releases its component container on disposal and
' declares the form's private state fields and command events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNachRegistrationEntry
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only during an explicit dispose, and only when the
        ' container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, including finalization, so the form's own resources
        ' are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer


#Region "New Code "


    Dim mncomclnumber As Integer

    Dim mcUact As String

    Dim tnMaxColumns As Integer

    Dim IsExiting As Boolean

#Region " Delegates and Event "

    Dim mbFormClose As Boolean

    ' Event declaration.
    Private Event frmEdit As frmEditEventHandler
    Private Event frmAdd As frmAddEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmFind As frmFindEventHandler

#End Region

#End Region

End Class
