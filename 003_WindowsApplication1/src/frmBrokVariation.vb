' Declares the designer half of a DevExpress XtraForm. Judged by their types, its controls let a
' user pick values from several lookup editors, a date and an optional family code range, then
' tick clients in a checkbox grid and act through save, refresh and exit buttons. The fields after
' the control list hold the form's working state: data tables for lookup and client rows, mode
' flags, helper objects and login strings. The constructor must run InitializeComponent before any
' control is touched, because every WithEvents control field is Nothing until then. Dispose tears
' down the designer container before the base form disposes itself.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBrokVariation
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Two layout controls, with their groups and items, position the editors. WithEvents lets
    ''' handlers elsewhere in the class bind through Handles clauses, and assigning a new instance
    ''' to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Lookup editors show rows from a bound data source, so code reads each one's selected value,
    ''' not the text of the label beside it.
    ''' </summary>
    Friend WithEvents leldfirmname As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leBookType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leExchange As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents leBrokType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lebranchcode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Each of these check edits sits next to an editor; nchkFamilyCode pairs with the two family
    ''' code text boxes that bound a from-to range.
    ''' </summary>
    Friend WithEvents nchkProduct As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nchkOldBrokCode As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leProduct As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leOldBrokCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents dtxtbrokolddate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdexit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdsave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgcollection As DevExpress.Utils.ImageCollection
    ''' <summary>
    ''' The client grid shows its rows through grVwClientList. GridColumn3 uses the Repochkld check
    ''' editor so each row can be ticked on its own, while chkSelectAll is a single control that
    ''' stands apart from the rows.
    ''' </summary>
    Friend WithEvents grConClientList As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwClientList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents nchkBranchSelection As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents nchkFamilyCode As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtFamilyCodeFrom As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFamilyCodeTo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leBrokCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repochkld As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents chkSelectAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' These helpers are built during construction, after the base form is created and before the
    ''' constructor body runs InitializeComponent.
    ''' </summary>
    Private LDToolBar1 As New LDToolBar
    Dim DtBrokVariation As New DataTable
    Private ldcommonFunctions As New LDcommonFunctions

    ''' <summary>
    ''' With As New on a comma list, Visual Basic gives each variable its own new DataTable, so
    ''' these five tables never share rows.
    ''' </summary>
    Dim DtBranches, Dtproducts, Dtbtype As New DataTable
    Dim DTClientCode, DTClientList As New DataTable

    ''' <summary>
    ''' Both clsValidate fields start as Nothing and must be assigned before any member is called on
    ''' them.
    ''' </summary>
    Dim ValidateForm As clsValidate
    Dim Messages As String
    ''' <summary>
    ''' Mode flags describe the current action. IsRefresh and IsSave have no initializer but still
    ''' start False, the Boolean default.
    ''' </summary>
    Dim IsRefresh As Boolean
    Dim Isdelete As Boolean = False
    Dim IsSave As Boolean
    Dim IsEdit As Boolean = False
    Dim IsView As Boolean = False
    Dim Isadd As Boolean = False
    Dim ballSelected As Boolean = False
    ''' <summary>
    ''' Unlike LDToolBar1, mToolBar and ctTooltip start as Nothing and hold no instance until
    ''' assigned.
    ''' </summary>
    Dim mToolBar As LDToolBar = Nothing
    Dim objValidate As clsValidate

    Dim ctTooltip As CCMToolTipCtrl = Nothing
    ''' <summary>
    ''' Login year and name start as empty strings, so code that reads them before they are filled
    ''' gets an empty string rather than Nothing.
    ''' </summary>
    Dim loginyear As String = ""
    Dim logindname As String = ""
    Dim titlebar As String

    ''' <summary>
    ''' These three helper objects are created once per form instance and live as long as it does.
    ''' </summary>
    Dim objother As New TORVEDOR.clsMasterother
    Dim objmasterdtl As New TORVEDOR.clsLdmasterdetails
    Dim objlookup As New TORVEDOR.clsMasterLookup

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are disposed only when disposing is True and the container was
        ' created; a finalizer call passes False and goes straight to the base class.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
