' Partial designer half of a DevExpress form: it declares branch, city and state lookup editors, a
' branch-name text box, a tooltip controller, a toolbar, a data table and nine public events for
' navigation, display, clear, close, save, delete, new and print. The constructor sets the wait
' state before the designer builds the controls, and Dispose frees the component container before
' the base form.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraVerticalGrid.Rows
Imports TORVEDOR
Imports System.ComponentModel.DataAnnotations
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports ZENSATROService.ServiceClient
Imports DevExpress.XtraReports.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmidbidsamast
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents leBranchCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtBranchName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit

    Dim toolbar As New LDToolBar
    ''' <summary>
    ''' Each form instance gets its own table, which starts with no columns or rows.
    ''' </summary>
    Private dt As New DataTable
    Dim cfunctions As New LDcommonFunctions
    Dim maxflag As String

    Public Event NavigateClick As NavigateClickEventHandler
    Public Event FillDisplay As FillDisplayEventHandler
    Public Event UpdateDisplay As UpdateDisplayEventHandler
    Public Event ClearFormHandel As ClearFormHandelEventHandler
    Public Event CloseForm As CloseFormEventHandler
    Public Event SaveClick As SaveClickEventHandler
    Public Event DeleteClick As DeleteClickEventHandler
    Public Event NewClick As NewClickEventHandler
    Public Event PrintClick As PrintClickEventHandler

    Private recordstatus As Boolean


    Sub New()

        ' Set before InitializeComponent, keyed by the please-wait message text and this form.
        WaitForm.Instance(MessageLanguage.PLEASEWAIT_ALERT_MESSAGE, Me) = True

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' On finalizer calls (disposing False), and when no container was created, only the base
        ' form cleans up.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
