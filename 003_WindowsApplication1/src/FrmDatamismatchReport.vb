' Declares the state of a partial class: the data tables, toolbar, helper objects, flags and
' counters, plus a tab page, grid control, grid view and check-box editor that are created in code
' as fields rather than declared elsewhere.
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.BarCodes

Partial Public Class FrmDatamismatchReport
    Dim dtMismatchData As New DataTable
    Dim oToolBar As New LDToolBar
    Dim oCommonFunctions As New LDcommonFunctions
    Dim blnadded As Boolean
    Dim bln_isAllColumnssext As Boolean
    Dim dt_column_infogrid_col As New DataTable
    Dim Gotrow1 As String = ""
    Dim ContentsBrush As SolidBrush = Nothing
    Dim blnFirstBuilder As Boolean = False
    Dim dtcheckstatus As New DataTable
    Dim tabchng As Integer
    Dim rountotal As Integer
    Dim pagechk As Boolean
    Private WithEvents moShortCutMenu As New clsShortCutMenu
    Dim tabDatagrid As New DevExpress.XtraTab.XtraTabPage
    Dim gcMismatch As New DevExpress.XtraGrid.GridControl
    Dim cgvData As New DevExpress.XtraGrid.Views.Grid.GridView
    Dim chkEdit1 As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    ''' <summary>
    ''' Field initializers run before this body, so the tables and grid objects already exist when
    ''' InitializeComponent executes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
