Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars

Imports DevExpress.Utils

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Printing


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from the finalizer
        ' path. components stays Nothing when no designer component needed a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's own handle and controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' The processing window is switched on before InitializeComponent, so it covers the time spent
    ''' building this form's controls.
    ''' </summary>
    Sub New()
        ' passing Form Instance and Disable state to Show Processing Window   
        WaitForm.Instance("Processing", Me) = True
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private goToolBar As LDToolBar = New LDToolBar
    Private moDistinctDT As New DataTable
    Private moLDCommon As New LDcommonFunctions
    ''' <summary>
    ''' WithEvents lets Handles clauses on this form subscribe to the menu's events. Replacing the
    ''' instance moves those handlers to the new object.
    ''' </summary>
    Private WithEvents moShortCutMenu As New clsShortCutMenu
    Dim msWhereClauseBuilder As String
    Dim mblnFirstTabClick As Boolean
    Dim mblnFestivalBar As Boolean

    Event enablerecord As enablerecordEventHandler
    Event nonqueryonopen As nonqueryonopenEventHandler

    ''' <summary>
    ''' Like the fields above, this runs when the form is constructed, before the constructor body.
    ''' The path is based on the executable's folder, not the current working directory.
    ''' </summary>
    Private muXAppearances As DevExpress.XtraGrid.Design.XAppearances = New DevExpress.XtraGrid.Design.XAppearances(Application.StartupPath & "")
End Class
