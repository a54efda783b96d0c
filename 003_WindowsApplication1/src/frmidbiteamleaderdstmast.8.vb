' Holds the form's setup and teardown: the constructor builds the designer controls, and Dispose
' frees them before the base form. Option Compare Text makes string comparisons in this file
' case-insensitive.
Option Compare Text
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmidbiteamleaderdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Private moLDToolBar As New LDToolBar
    Private moDataTable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    Private mCucat As String
    ''' <summary>
    ''' These events are private, so only this class can raise or handle them.
    ''' </summary>
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private IsExiting As Boolean

    Public Sub New()

        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only on an explicit Dispose, not during finalization, and are
        ' skipped when none were created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
