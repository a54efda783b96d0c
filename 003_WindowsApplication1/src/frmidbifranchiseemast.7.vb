Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmidbifranchiseemast
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit Dispose call. On the finalizer
        ' path, disposing is False and the managed objects it holds may already be finalized. The
        ' container stays Nothing when the form has no non-visual components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs even when components is Nothing, so the form's own window handle and
        ' child controls are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

	''' <summary>
	''' Dim at class level makes these fields Private, so only this form can reach them.
	''' </summary>
	Dim moLDToolBar As LDToolBar
	Dim moDataTable As DataTable
	Dim moLdcommFunc As LDcommonFunctions
	Dim mCucat As String
	Dim Regex As Object
#Region "Events"

	''' <summary>
	''' Each toolbar action is exposed as a public event, so any subscriber can respond to it. The
	''' delegate types fix each handler's signature.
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

#End Region

	Private IsExiting As Boolean

End Class
