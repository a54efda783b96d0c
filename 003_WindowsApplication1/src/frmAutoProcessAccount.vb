' Declares the designer-side half of a DevExpress XtraForm: a toolbar manager, a tab control with
' two pages, three grid controls, two date editors, two buttons and several picture editors inside
' group controls. The constructor builds those designer controls first and then calls
' InitializeForm, so that setup can rely on every control field already being assigned. The
' remaining fields hold per-instance state such as file names and paths, upload URLs, serial
' numbers, certificate names, selected-client strings and a DataSet, which start as String.Empty
' or Nothing until assigned. Dispose releases the designer component container before handing off
' to the base form.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Collections.Generic
Imports DevExpress.Spreadsheet
Imports Oracle.ManagedDataAccess.Client
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR.clsGeneric


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, any handler in this class with a Handles
    ''' clause on them is attached whenever a control is assigned to the field, and reassigning a
    ''' field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents barMgrUcc As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar4 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents grconClientList As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwClientList As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repochkld As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NACCOUNTTYPE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1354 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grpCDSLAccountSignature As DevExpress.XtraEditors.GroupControl
    Friend WithEvents picBonsdlSignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picldsignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picBocdslSignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpCDSLPOASignature As DevExpress.XtraEditors.GroupControl
    Friend WithEvents picCDSLPOASignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picNsdlPOASignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents ImageCollectionNewM As DevExpress.Utils.ImageCollection
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpagVerifyClient As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpagVerifyLog As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' The two DateEdit controls sit on this panel and give the from and to ends of a date range;
    ''' the panel itself carries no range check, so any ordering of the two dates has to be enforced
    ''' where they are read.
    ''' </summary>
    Friend WithEvents Pnldate As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ddptodt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpfromdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblfromdt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbltodt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConAutoProcessLog As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrvwAutoProcessLog As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefreshLog As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grconDummyClientlist As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwDummyClientlist As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController

    ''' <summary>
    ''' Fields given String.Empty start as a zero-length string, so length or equality checks on
    ''' them work before any assignment, whereas uninitialised String fields such as
    ''' strSavefiledirectry start as Nothing.
    ''' </summary>
    Private strWorkingFolder As String = String.Empty
    Private blnExcludeHeaderChars As Boolean = False
    ''' <summary>
    ''' A class-level Dim is Private in Visual Basic, so these helper objects are reachable only
    ''' inside this form, and each is Nothing until something assigns it.
    ''' </summary>
    Dim m_oLDtoolbar As LDToolBar = Nothing
    Dim m_ClsValidate As clsValidate = Nothing
    Dim objToolTip As CCMToolTipCtrl = Nothing
    Dim objRejectionDetailList As RejectionDetailList = Nothing
    ''' <summary>
    ''' This ArrayList has no initializer and stays Nothing until created, so calling Add or Count
    ''' on it before that point throws a NullReferenceException.
    ''' </summary>
    Private arrloclientList As ArrayList
    ''' <summary>
    ''' Field initializers run before the constructor body, so this dialog and the two TORVEDOR
    ''' objects below exist before InitializeComponent runs; a new one is created for each form
    ''' instance.
    ''' </summary>
    Dim objOFD As New OpenFileDialog
    Private strOpenFileSharecertificatesample As String
    Private strSavefilepath As String = String.Empty
    Private strSavefiledirectry As String
    Private sr1 As System.IO.StreamReader


    Private m_strApscountsampleFilename As String = String.Empty
    Private m_strApscountsamplefilepath As String = String.Empty
    Private m_strcertfilename As String = String.Empty
    Private m_intApscount As Integer = 0
    ''' <summary>
    ''' This DataTable is Nothing until assigned; m_intApscount next to it starts at 0
    ''' independently, so the count and the table are not tied together by the declarations.
    ''' </summary>
    Private m_dttempapscount As DataTable
    Private m_strUniqueBocdsluploadfilename As String
    Private m_strUniqueldcdsluploadfilename As String
    Private m_strUniqueAnsluploadfilename As String
    Private m_strUniqueAcdsluploadfilename As String
    Private m_strCDSLChasisnumber As String
    Private m_strCDSLLicencekey As String
    Private m_strCDSLservicename As String
    Private m_strCDSLorderno As String
    Private m_strCDSLkyc As String
    Private m_strClientid As String
    Private m_strCDSLuploadurl As String
    Private m_strNSDLuploadurl As String
    Private m_strCDSLserialno As String
    Private m_strNSDLserialno As String
    Private m_strNSDLcertpsw As String
    Private m_strCDSLcertpsw As String
    Private m_strCDSLcertname As String
    Private m_strNSDLcertname As String
    Private m_strcommondocfile As String
    Private m_strcommondocfile1 As String
    Private m_strshareappfilename As String
    Private m_strshareappfilename1 As String
    Private m_strCopyWithAttechments As String
    Private m_strOnlycopy As String

    Private m_strcommondocfilepath As String
    Private m_strUnknownError As String

    Private m_strPayment As String
    Private m_strShareAppFormPath As String
    Private m_strShareCertificateImagePath As String
    Private m_strAddrprofpath As String
    Private m_strAddrprofpath1 As String
    Private m_strGetSignPath As String
    ''' <summary>
    ''' Unlike the neighbouring Private fields, these three are Public, so code outside the form can
    ''' read or overwrite them on any instance.
    ''' </summary>
    Public lcnsdlbouploadurl As String
    Public lcnsdlboserialno As String
    Public lcnsdlbocertpsw As String
    Private m_strUniqueBonsdluploadfilename As String = String.Empty
    Private m_strBonsdlsignaturefilename As String = String.Empty

    Private m_strFATCQuestionnaireFilename As String


    Dim objMasterClientsetting As New TORVEDOR.clsMasterClientsetting
    Dim objSelectedClient As New TORVEDOR.clsImportExport
    Private m_strselectclientcdsl As String = String.Empty
    Private dsexcel As DataSet
    ''' <summary>
    ''' This flag starts False for every new form instance and records a change of the from date
    ''' only when some code sets it.
    ''' </summary>
    Private m_blnfromdtchanged As Boolean = False
    Private m_strselectclientnsdl As String = String.Empty

    ''' <summary>
    ''' The order matters: InitializeComponent creates and assigns the WithEvents control fields, so
    ''' InitializeForm running after it can touch those controls without hitting Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        InitializeForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call; on the finalizer path it is False
        ' and managed components are left alone. The null check covers a form whose designer code
        ' never created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both the explicit and finalizer paths and releases the form's own
        ' window resources; skipping it would leave them held.
        MyBase.Dispose(disposing)
    End Sub
End Class
