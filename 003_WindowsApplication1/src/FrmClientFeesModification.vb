' Holds the designer-side part of a DevExpress XtraForm that implements IMenuDetails. It declares
' the layout items, button, labels, status text boxes and grid column, plus private working state
' that the form's other code uses: a TORVEDOR.clsModification helper, toolbar, shared functions, a
' scratch DataTable, two grid-lookup repository items, and strings for action mode, fee code,
' upload status and fee type. The constructor sets WaitForm.Instance before building the controls,
' and Dispose releases the designer container before the base form.
Imports System.Data.SqlClient
Imports System.Exception
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmClientFeesModification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing unless the designer adds container-owned components, and the
        ' disposing flag keeps managed objects untouched on finalizer-driven calls.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path, so base cleanup happens whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents CmdShowSign As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtCdslStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtNsdlStatus As DevExpress.XtraEditors.TextEdit
    Private WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn

    Private moClsModification As New TORVEDOR.clsModification
    Private moToolbar As New LDToolBar
    Private moCommonFunctions As New LDcommonFunctions
    Private mbFillDisplayData As Boolean
    Private moTempTable As New DataTable
    Private msUserName As String
    Private moToolTip As New CCMToolTipCtrl
    ''' <summary>
    ''' Dim at class level is Private; both lookup repository items are created with the form.
    ''' </summary>
    Dim mocmbClientNoSearchCriteria1 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim mocmbClientNoSearchCriteria2 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private msActionMode As String = ""
    ''' <summary>
    ''' This field is Public, so other code can read or set it directly, and it starts as "" instead
    ''' of Nothing.
    ''' </summary>
    Public moCommonClientNumber As String = ""
    Private miGridRow As Integer
    Private msFeeCode As String = ""
    Private msUploadedStatus As String = ""
    Private msFeesTypeCode As String = ""

    Public Sub New()
        ' Set before InitializeComponent, so it is already in place while the designer controls
        ' are being created.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

End Class
