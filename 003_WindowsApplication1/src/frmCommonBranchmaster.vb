' A DevExpress form's designer-managed part: it declares the form's control fields, its shared
' data tables and helper objects, its public events, and its disposal. The constructor sets a
' WaitForm entry for this form before it builds the controls. Dispose releases the designer's
' component container and then hands off to the base form. The DataTable fields start as Nothing,
' apart from tblLDFirm, and stay that way until other members of the class assign them.
Imports WindowsApplication1.LDCommonSearch
Imports WindowsApplication1.CCMCall
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting.NativeBricks
Imports System.Linq.Dynamic
Imports DevExpress.XtraBars.ToolbarForm

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCommonBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on the explicit Dispose path, where disposing is True,
        ' and only if the designer created it; on the finalizer path, managed components are left
        ' alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, after the container is disposed, so the form's own
        ' handle and child controls are released last.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Both providers are declared WithEvents, so handlers can attach to them through Handles
    ''' clauses; the same holds for every control field below.
    ''' </summary>
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgCommanBranchMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents ctxtStatusBarText As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents GrpUtiCityMaster As DevExpress.XtraEditors.GroupControl
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ctxtLDBranch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFirmname As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCDSLDPID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBranchCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtBranchCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblLDBranch As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNSDLDPID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtNSDLBranch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblNSDLBranch As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtCDSLBranch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCDSLBranch As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leLDFirmName As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leCDSLDPID As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents leNSDLDPID As DevExpress.XtraEditors.LookUpEdit
    ''' <summary>
    ''' The grid control shows its data through grVwCommonBranch, whose seven columns are declared
    ''' next; GridView2 is a second view declared on the same form.
    ''' </summary>
    Friend WithEvents grConCommonBranch As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwCommonBranch As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CCOMMONBRANCHCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CFIRMNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CLDBRANCHCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NCDSLDPID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCDSLBRANCHCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CNSDLDPID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CNSDLBRANCHCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView

#Region "Member Variable Declarations"
    ''' <summary>
    ''' These helpers and tblLDFirm are created with New as field initializers, so they exist before
    ''' the constructor body runs.
    ''' </summary>
    Dim clsLDToolBar As New LDToolBar
    Dim ObjLDCommonFunction As New LDcommonFunctions
    Dim tblLDFirm As New DataTable
    ''' <summary>
    ''' These four tables have no initializer and are Nothing until assigned, so any code that reads
    ''' them earlier gets a null reference.
    ''' </summary>
    Dim tblNSDLDepository As DataTable
    Dim tblCDSLDepository As DataTable
    Dim tblBranchmaster As DataTable
    Dim tblCommonBranchmaster As DataTable
    Dim tblGridData As DataTable
    Dim cTooltip As New CCMToolTipCtrl
    ''' <summary>
    ''' Both string fields start as empty strings rather than Nothing.
    ''' </summary>
    Dim vstac As String = ""
    ''' <summary>
    ''' lnNSDLFirmnumber is Public, so code outside the form can read or set it; it holds 0 until
    ''' assigned, and blnStatus holds False.
    ''' </summary>
    Public lnNSDLFirmnumber As Integer
    Private vsLDBRANCHCODE As String = ""
    Private blnStatus As Boolean
    Private objMasterOther As New TORVEDOR.clsMasterother

#End Region

    ''' <summary>
    ''' Each of the nine events uses its own handler delegate type, and being Public, any holder of
    ''' the form can subscribe with AddHandler.
    ''' </summary>
    Public Event FormEvent1 As FormEvent1EventHandler
    Public Event FormEvent2 As FormEvent2EventHandler
    Public Event FormEvent3 As FormEvent3EventHandler
    Public Event FormEvent4 As FormEvent4EventHandler
    Public Event FormEvent5 As FormEvent5EventHandler
    Public Event FormEvent6 As FormEvent6EventHandler
    Public Event FormEvent7 As FormEvent7EventHandler
    Public Event FormEvent8 As FormEvent8EventHandler
    Public Event FormEvent9 As FormEvent9EventHandler

    Public Sub New()

        ' The flag is set before InitializeComponent, so it is already in place while the designer
        ' code creates and lays out the controls.
        WaitForm.Instance("IsSplashMode", Me) = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
