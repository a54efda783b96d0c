' Holds the control fields and form-wide state for a DevExpress XtraForm, plus its constructor and
' disposal. The constructor sets the shared WaitForm entry for this form, then calls
' InitializeComponent, which is expected to assign the WithEvents fields below. The module-level
' variables carry state between the form's handlers; most string ones start as empty strings so
' they can be compared or appended without a null check. Dispose releases the designer's component
' container before handing off to the base form.
Imports DevExpress.Pdf
Imports ZENSATRO_Constants
Imports TORVEDOR
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.DirectoryServices.Protocols

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared Friend WithEvents, so any handler with a Handles clause on it
    ''' rewires itself whenever the field is reassigned, and code elsewhere in the assembly can
    ''' reach it.
    ''' </summary>
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items such as this check edit are shared editor settings for grid cells, not
    ''' standalone controls, so changing one affects every cell that uses it.
    ''' </summary>
    Friend WithEvents chkScan As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkScanAuth As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents pnlscanoptions As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblscanoptions As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnResetScanner As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblactype As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leActype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnScanSignature As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSelectScanner As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents grpclsign As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConClient As DevExpress.XtraGrid.GridControl
    Friend WithEvents grViewClient As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repCheckSelection As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rdgrptypeofrecord As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents grConNSDlAuthSign As DevExpress.XtraGrid.GridControl
    Friend WithEvents grViewNSDlAuthSign As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AxImgMain As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents ImgCl As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnImportSign As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkboholderchange As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' These start as an empty string or zero rather than Nothing, so string comparisons and
    ''' concatenation work before any value has been assigned.
    ''' </summary>
    Dim TypeOfDoc As String = ""
    Dim bodocument As String = ""
    Dim SelectedDocs As String = ""
    ''' <summary>
    ''' Created when the field is initialised, which happens before the constructor body runs, so it
    ''' is never Nothing inside the form's methods.
    ''' </summary>
    Dim repItemSourcePriorityList As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim SourceNodeUpdated As Boolean
    Dim doctypeid As Integer = 0

    Dim dpi As Integer = 0
    Dim PrevCode As String = ""
    Dim CurrentClientCode As String = ""
    Dim CurrentDocumentPath As String = ""
    Dim CurrentFileName As String = ""
    ''' <summary>
    ''' ScanMode and palletecolction have no initialiser and hold Nothing until assigned.
    ''' </summary>
    Dim ScanMode As String
    Dim palletecolction As String
    Dim pageno As Integer = 0
    Dim ClientClsNopages As String = ""
    ''' <summary>
    ''' Both lists are only declared, not created, so they stay Nothing until some code assigns a
    ''' New list; calling Add on them before that throws a NullReferenceException.
    ''' </summary>
    Dim AuthorizedSignatoryLists As List(Of String)
    Dim BOHoldeImages As List(Of Image)

    Dim PartialFName As String

    Public Sub New()
        ' This runs before InitializeComponent, so it takes effect before any control on the form
        ' exists.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The attribute keeps the debugger from stepping into this routine by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the explicit Dispose path releases the container; the finalizer path passes False
        ' and leaves managed objects alone. components may be Nothing if no container was ever
        ' created, hence the check.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        ' Always called, even when disposing is False, so the base form can release its own
        ' resources and child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
