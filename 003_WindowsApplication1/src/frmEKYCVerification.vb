' Declares the controls and private state of a DevExpress XtraForm as one part of a partial class.
' The controls are Friend WithEvents fields, so handlers elsewhere in the class can attach to
' their events with Handles clauses. The remaining fields hold data tables, user control
' instances, flags and strings that any method of the class can read or change. The designer
' attribute marks the class as designer-managed.
Imports newekyc
Imports TORVEDOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEKYCVerification
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' Friend fields like this one can be reached from any code in the same assembly. Assigning a
    ''' new instance to a WithEvents field moves its Handles-clause handlers to that new instance.
    ''' </summary>
    Friend WithEvents ddpdateofbirth As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' This tab control is declared with the five XtraTabPage fields that follow. Each page has its
    ''' own field, so code can reach a page directly rather than through the control's page
    ''' collection.
    ''' </summary>
    Friend WithEvents XtraTabControlDoc As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPagepdf As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPagedoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPageipv As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctxtDocDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdEsign As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmdNextPdf As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtpdfdesc As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Viewer control from the DevExpress.XtraPdfViewer library.
    ''' </summary>
    Friend WithEvents PdfViewer1 As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtEsignstatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdDocSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' A DevExpress LookUpEdit lists only what comes from the data source bound to it. These
    ''' lookups show nothing until one is assigned.
    ''' </summary>
    Friend WithEvents leKycchange As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lepandobmatch As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lepannamematch As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkConsentflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cMemoEditconsent As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cMemoEdit1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents cmdPrevious As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdpreviouspdf As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtlogintypecode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtlogintype As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem

#Region " Declarations "

    ''' <summary>
    ''' This field is declared without WithEvents, so its events can only be handled by attaching
    ''' handlers with AddHandler. It is Nothing until assigned.
    ''' </summary>
    Private tmr1 As Timer
    Private lodata As newekycdata
    Private lstapprove As Boolean
    ''' <summary>
    ''' The byte array stays Nothing until assigned, so code must check for Nothing before reading
    ''' its length or contents.
    ''' </summary>
    Private mbimage() As Byte

#Region "user control kyc"
    ''' <summary>
    ''' There is one public field per user control type, except the nominee/guardian type, which has
    ''' three fields so three separate instances can exist side by side. Each field is Nothing until
    ''' an instance is created.
    ''' </summary>
    Public lousrAcEkyckYCcheck As usrAcEkyckYCcheck
    Public lousrAcEkycProfile As usrAcEkycProfile
    Public lousrAcEkycBankandIncome As usrAcEkycBankandIncome
    Public lousrAcEkycOthers As usrAcEkycOthers
    Public lousrEkycAddress As usrEkycAddress
    Public lousrAcEkycTradingSegment As usrAcEkycTradingSegment
    Public lousrAcEkycNomGuardian As usrAcEkycNomGuardian
    Public lousrAcEkycNomGuardian2nd As usrAcEkycNomGuardian
    Public lousrAcEkycNomGuardian3rd As usrAcEkycNomGuardian

#End Region

    Private lstbineditable As Boolean
    ''' <summary>
    ''' Because this field is Shared, one value serves every instance of the form. Setting it from
    ''' one instance changes what all other instances read.
    ''' </summary>
    Public Shared mcformcode As String
    ''' <summary>
    ''' These DataTable fields start as Nothing, so each must be assigned before its rows are read.
    ''' </summary>
    Private lodtappidandtype As DataTable
    Private Loekycdetails As clsEkycdetails
    Private lodtekycstatus As DataTable
    Private lodtdocument As DataTable
    ''' <summary>
    ''' Integer fields start at 0 and Boolean fields at False. Before any code sets them, they read
    ''' as the first position and as every flag being off.
    ''' </summary>
    Private moindex As Integer

    Private lncurrentdisplay As Integer
    Private lbpdfmaximized As Boolean
    Private lbimagemaximized As Boolean
    Private lstrenderenable As Boolean
    Private lbvideomaximized As Boolean

    ''' <summary>
    ''' These string fields start as Nothing. VB's = comparison treats Nothing as equal to an empty
    ''' string, but calling a member such as Trim on one throws until it is assigned.
    ''' </summary>
    Private mcrjection As String
    Private mcreasoncode As String
    Private mcremarks As String
    Private Entity As String
    Private payload As String
    Private lspfxtext As String
    Private lsdesktop_path As String

    ''' <summary>
    ''' These three Boolean flags default to False until code sets them.
    ''' </summary>
    Private lbarear As Boolean
    Private lbareag As Boolean
    Private lbareab As Boolean
#End Region

End Class
