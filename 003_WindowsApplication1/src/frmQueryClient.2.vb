' Declares the fields that frmQueryClient's other parts share (empty lookup tables, status flags,
' styling helpers and a table of tab views), plus the constructor that builds the designer
' controls and the disposal of the designer's components.
Option Explicit On

Imports CCMENTITY
Imports CCMSERVER

Imports System.Drawing.Drawing2D
Imports LdSchil

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Columns
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid.Handler
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Design
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.DXErrorProvider

Imports LDIO
Imports System.Net.Mail
Imports System.Windows.Forms.GridItemType
Imports System.ComponentModel.DataAnnotations
Imports ClientLevel

Partial Public Class frmQueryClient

    Inherits DevExpress.XtraEditors.XtraForm

    Dim myToolBars As LDToolBar = New LDToolBar

    ''' <summary>
    ''' Each table is created empty here, so code that reads one before it is filled sees zero rows
    ''' rather than Nothing.
    ''' </summary>
    Dim dt_Client_Region As DataTable = New DataTable
    Dim dt_Client_Sales_Rep As DataTable = New DataTable
    Dim dt_Business_Group As DataTable = New DataTable
    Dim dt_Business_Symbol As DataTable = New DataTable
    Dim dt_task_description As DataTable = New DataTable
    Dim dt_maint_pur_ord_by As DataTable = New DataTable
    Dim dt_Country_List As DataTable = New DataTable

    Dim myFunction As LDcommonFunctions = New LDcommonFunctions()
    Dim dtClientRecords As DataTable = New DataTable
    Dim dtWarehouse As DataTable = New DataTable

    Dim isCheck As Boolean = False
    Dim chkRenewal As CheckEdit = New CheckEdit()
    ''' <summary>
    ''' The path is plain string concatenation, and Application.StartupPath has no trailing
    ''' separator, so appPathStyles must supply its own.
    ''' </summary>
    Dim xAppStyles As XAppearances = New XAppearances(Application.StartupPath & appPathStyles)

    ''' <summary>
    ''' Each of the eight rows holds a tab key, its caption and an image file name, read as (row,
    ''' column); for example, marrQueryViews(7, 1) is "P.O".
    ''' </summary>
    Dim marrQueryViews(,) As String = {
        {"tabbedClient", "Client", "Client.PNG"},
        {"tabbedCostAndSales", "Cost & Sales", "Cost and Sales.PNG"},
        {"tabbedWarehouse", "Warehouse", "Warehouse.PNG"},
        {"tabbedSupplier", "Supplier", "SUPPLIER.PNG"},
        {"tabbedGroup", "Group", "Grp.PNG"},
        {"tabbedAddLine", "Add Line", "Add Line.PNG"},
        {"tabbedScripting", "Scripting", "Scripting.PNG"},
        {"tabbedPO", "P.O", "P.O2.bmp"}
    }

    ''' <summary>
    ''' All five flags start False each time a form is constructed.
    ''' </summary>
    Private cbIsDown As Boolean = False
    Private isProcessing As Boolean = False
    Private isLoaded As Boolean = False
    Private isUpdating As Boolean = False
    Private isChanged As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before any code touches the designer's controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components are disposed only on an explicit Dispose call, while the base call runs
        ' in both cases.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
