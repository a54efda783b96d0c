' Declares the designer-side members of an XtraForm: DevExpress controls for a grid, date-criteria
' and lookup selectors and format checkboxes, plus private state holding file names and paths, a
' dataset, an import reader and table, a worker thread, export texts, numbered parameter strings
' and helper class instances. None of these fields has an initializer, so each starts as Nothing,
' False or zero until assigned.
Imports System.IO
Imports System.Threading
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports WindowsApplication1.LDFrameWork
Imports TORVEDOR
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports System.Security.Cryptography
Imports Oracle.ManagedDataAccess.Client
Imports System.Web.Script.Serialization
Imports System.Dynamic
Imports CCMService
Imports DevExpress.XtraBars.Utils
Imports CCMService.Entity
Imports CCMService.Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are declared WithEvents, assigning a new control to one of them moves any
    ''' Handles-clause event handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents GrMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlkrastatus As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmbDateCriteria As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblkradate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lekraupdateFlag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leTriggerDate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblTriggerDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chknewformat As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' Unlike chknewformat, this is a plain Windows Forms CheckBox rather than a DevExpress editor,
    ''' so the XtraForm skin does not paint it.
    ''' </summary>
    Friend WithEvents chkpcr As System.Windows.Forms.CheckBox

#Region "DECLARATIONS"

    ''' <summary>
    ''' An untyped ArrayList, so items come back as Object and need a cast when read.
    ''' </summary>
    Private cArrTables As ArrayList
    Private cFilename As String
    Private cdiFilename As String
    Private cLogFileName As String
    Private cEcasFile As String
    Private cByDataset As String
    Private dsDbfData As DataSet
    Private mclsTbar As LDToolBar
    Private dtSave As DataTable
    Private pcbtnclicked As String

    Private cletters As String
    Private cFilePath As String
    Private tFilePath As String

    Private cLDFileName As String

    ''' <summary>
    ''' Code running on this thread must not touch the form's controls directly; Windows Forms
    ''' requires such calls to be marshalled back with Invoke or BeginInvoke.
    ''' </summary>
    Private pc_thread As Thread
    ''' <summary>
    ''' Stored as a Double, so counts stay exact only up to 2^53.
    ''' </summary>
    Private pc_dRecordCount As Double
    Private pc_sAppPath As String
    Private pblnfocused As Boolean


    ''' <summary>
    ''' A repository item is only a template for in-place grid editors and does nothing until
    ''' assigned to a column or added to a grid's repository.
    ''' </summary>
    Private chkheader As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit


    Private pctemptablename As String ''2251,2252
    Private gdefaultbackupword As Integer ''2251,2252

    Private cExpText1 As String
    Private cExpText2 As String
    Private cExpText3 As String
    Private cExpText4 As String
    Private cExpText5 As String
    Private cExpText6 As String
    Private cExpText7 As String
    Private cExpText8 As String
    Private cExpText9 As String
    Private blnExpFlag As Boolean
    Private nExpCounter As Integer
    Private ofdImport As System.Windows.Forms.OpenFileDialog
    Private cImportFileName As String
    Private cImportFilePath As String
    ''' <summary>
    ''' Keeps its file open while assigned, so it needs Close or Dispose once reading ends.
    ''' </summary>
    Private srImport As System.IO.StreamReader
    Private dtImport As DataTable
    ''' <summary>
    ''' Public, unlike the other state fields, so a caller can set it on an instance before showing
    ''' the form.
    ''' </summary>
    Public pbcalledforsearchckyc As Boolean
    Private blnckycFlag As Boolean
    Private cParam1 As String
    Private cParam2 As String
    Private cParam3 As String
    Private cParam4 As String
    Private cParam5 As String
    Private cParam6 As String
    Private cParam7 As String
    Private cParam8 As String
    Private cParam9 As String
    Private cParam10 As String
    Private cParam11 As String
    Private cParam12 As String
    Private cParam13 As String
    Private cParam14 As String
    Private cParam15 As String
    Private cParam16 As String
    Private cParam17 As String
    Private cParam18 As String
    Private cParam19 As String
    Private cParam20 As String
    Private cParam21 As String
    Private cParam22 As String

    Private filecreated As Boolean
    ''' <summary>
    ''' The field has the same name as its type, so inside this class the bare name clsImportExport
    ''' means this field. Any reference to the type itself must keep the TORVEDOR qualification.
    ''' </summary>
    Private clsImportExport As TORVEDOR.clsImportExport
    Private mclsMasterClientsetting As clsMasterClientsetting
    Private mclsMasterLookup As clsMasterLookup
    Private mclsLdmasterdetails As clsLdmasterdetails
    Private pckycajob As Boolean
    Private IsAgentBased As Boolean


#End Region
    
End Class
