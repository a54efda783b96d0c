' Declares the controls and private state of a DevExpress upload-documents form: a client-list
' grid with document columns, lookups, a holder-number combo, date and transaction filters, and
' save, refresh and exit buttons. The fields keep mode, transaction and document strings, an empty
' document-detail table and preview controls between events. Field initializers run first, then
' the constructor sets the WaitForm flag for this form before the controls are built. Dispose
' releases the components container and then always calls the base form's Dispose.
Imports System.Net.Http
Imports System.Text.Json
Imports CCMService.CcmService
Imports TORVEDOR.clsUtility
Imports System.ServiceModel
Imports CCMService.Authentication
Imports System.IO.Compression
Imports LdSchil.ldutil
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets the form's handlers attach to these controls with Handles clauses,
    ''' and lets other code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpUpload As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpView As DevExpress.XtraEditors.GroupControl
    Friend WithEvents pcDocument As DevExpress.XtraEditors.PopupContainerEdit
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grConClientList As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwClientList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CCLIENTCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCLIENTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CDOCDESC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PDOC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CFILENAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepDocument As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents btnLoadDoc As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leDocId As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents leActype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents COWNCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DMODIFYDATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkCKYCDocument As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents NCOMMONCLIENTNUMBER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NDOCUMENTID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PnlHolder As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cboHolderNo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents NHOLDER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdImageEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkEkycDoc As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblPoaPanNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lePoaPanNumber As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CPANNUMBER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents pnlModifyFilter As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ctxtTranNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ddptodt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpfromdt As DevExpress.XtraEditors.DateEdit

    ''' <summary>
    ''' These strings start empty rather than Nothing, so string comparisons and concatenation on
    ''' them work before any value is assigned.
    ''' </summary>
    Dim strDoc As String = ""
    Dim strViewdoc As String = ""
    Dim RepComboBox As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim blnLoaded As Boolean
    Dim strmode As String = ""
    Dim strTranCode As String = ""
    Dim astrEditDocTrancode As String = ""
    Dim blnEdit As Boolean
    ''' <summary>
    ''' Created empty here, so the table is never Nothing while the form exists, even before any
    ''' detail rows are loaded.
    ''' </summary>
    Dim dtDocumentDetail As DataTable = New DataTable
    ''' <summary>
    ''' Public so code outside the form can read or set the chosen document's file name; it is empty
    ''' until assigned.
    ''' </summary>
    Public gcDocFileName As String = ""
    ''' <summary>
    ''' Built with the form, so one popup container instance lasts for the whole life of the form.
    ''' </summary>
    Dim dcContainer As New PopupContainerControl

#Region "Melvatra"
    ''' <summary>
    ''' The PDF viewer and picture editor are created by field initializers, which VB runs before
    ''' the constructor body, so both exist even before InitializeComponent is called.
    ''' </summary>
    Dim PdfViewer As New DevExpress.XtraPdfViewer.PdfViewer
    Dim PicDoc As New PictureEdit
    Dim str1 As String = ""
    Dim astrientyType As String = ""
    Dim utilobjecy As New LDcommonFunctions
    Dim isuserCcmAdmin As String = ""
#End Region
    Dim abtnFlag As String = ""
    ''' <summary>
    ''' Public flag that starts False for each new form; callers can read it to see whether the
    ''' picture was marked as edited.
    ''' </summary>
    Public mbpicedited As Boolean = False
    Dim objDMSService As New TORVEDOR.clsUtility

    Public Sub New()
        ' The WaitForm flag is set before InitializeComponent, so it takes effect for this form
        ' before its controls are built.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method rather than into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from a finalizer, and
        ' AndAlso skips the call when no components container was created.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        ' Always called, so the base XtraForm cleans up whether or not components existed.
        MyBase.Dispose(disposing)
    End Sub

End Class
