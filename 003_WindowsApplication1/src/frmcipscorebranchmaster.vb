' A DevExpress form: its constructor builds the designer controls, shows a wait form and then
' calls InitializeSettings. Its fields hold a toolbar, a connection object, a data table, change
' flags and filter strings for use by its other members, and Dispose releases the designer's
' component container.
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports TORVEDOR
Imports DevExpress.Spreadsheet

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmcipscorebranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private ctrlMenuBar As New LDToolBar
    Private ClsConnection As New LDconnection
    Private DtDataTable As New DataTable
    Private ClsCommonfunctions As New LDcommonFunctions
    Private DblValueChanged As Boolean
    Private BlnBranchTypeChanged As Boolean
    Private StrcbranchType As String = String.Empty
    Private strName As String = String.Empty
    Private StrWhere As String = String.Empty

    Dim alModifiedRow As New Collections.ArrayList
    Dim strSaveFlag As String

    Event ViewRecord As ViewRecordEventHandler
    Event PrintRecords As PrintRecordsEventHandler
    Event ExportRecords As ExportRecordsEventHandler
    Event CloseScreen As CloseScreenEventHandler

    Dim clsdestbranch As New TORVEDOR.clsCompanySpecificMaster

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The wait form opens before InitializeSettings runs, so it stays on screen during that
        ' call; both fades are enabled and no exception is raised if one is already open.
        SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
        ' This call comes after InitializeComponent, so the designer-created controls already
        ' exist when it runs.
        InitializeSettings()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components is Nothing when the designer added no container-owned components, and it is
        ' only released on an explicit Dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
