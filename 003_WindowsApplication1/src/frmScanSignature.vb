' Declares the controls and form-level state of a DevExpress XtraForm built around signature
' scanning, and handles its creation and disposal. The constructor runs InitializeComponent
' between two WaitForm.Instance assignments, each given a message and this form, so the
' designer-built layout exists before other code uses the controls. The WithEvents fields and the
' plain Dim fields are shared by every part of this partial class. Dispose releases the designer's
' components container before the base form.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports LdSchil
Partial Public Class frmScanSignature
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are declared WithEvents so methods of this partial class can bind to their
    ''' events with Handles clauses; assigning a new object to a field moves those bindings to it.
    ''' </summary>
    Friend WithEvents grpclsign As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' This and AxImgMain are two separate AxImgEdit ActiveX image controls, so the form needs that
    ''' COM library registered on the machine to load.
    ''' </summary>
    Friend WithEvents ImgCl As AxImgeditLibCtl.AxImgEdit
    Friend WithEvents grConClient As DevExpress.XtraGrid.GridControl
    Friend WithEvents grViewClient As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grConNSDlAuthSign As DevExpress.XtraGrid.GridControl
    Friend WithEvents grViewNSDlAuthSign As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnResetScanner As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSelectScanner As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnScanSignature As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are editor templates that grid columns use for their cells, not standalone
    ''' controls on the form.
    ''' </summary>
    Friend WithEvents repCheckSelection As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents pnlscanoptions As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblscanoptions As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents AxImgMain As AxImgeditLibCtl.AxImgEdit
    Friend WithEvents leActype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblactype As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rdgrptypeofrecord As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkScanAuth As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkScan As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Dim EmployeeIDfromtext As String = ""
    Dim SignatureCaptureFilepath As String = ""
    ''' <summary>
    ''' Created when the form is constructed, separately from the designer's
    ''' RepositoryItemComboBox1; this declaration does not attach it to any grid or column.
    ''' </summary>
    Dim repErStatus As New RepositoryItemComboBox
    ''' <summary>
    ''' Starts as False until other code sets it.
    ''' </summary>
    Dim blnIsScanningCompleted As Boolean
    ''' <summary>
    ''' Starts at 0, which in a DevExpress GridView is the handle of the first data row.
    ''' </summary>
    Dim xrowhandles As Integer = 0
    Dim _displayNameFile As String = ""
    Dim sfilepath As String = ""
    Dim sfilefullname As String = ""
    Dim FileExtension As String = ""

    Sub New()

        ' This call is required by the designer.
        WaitForm.Instance("Initialize Components...", Me) = True
        InitializeComponent()

        WaitForm.Instance("Loading Form..", Me) = True

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on the Dispose(True) path, and AndAlso skips the call when
        ' no components container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs in both branches, so the form's own resources are released even
        ' when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
