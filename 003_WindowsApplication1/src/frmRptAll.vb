' Declares the controls and the working state of a DevExpress report form, including a toolbar bar
' manager, a date-range filter, option radio groups, filter and condition inputs, and a results
' grid. The constructor builds the controls through InitializeComponent. Dispose releases the
' designer's component container before the base form is disposed. The remaining fields hold
' report, connection, query and date values that the form's other code shares across its event
' handlers.
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPdfViewer
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraLayout.Customization



Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices


Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Imports AxWMPLib

Imports DevExpress.XtraPdfViewer.Commands
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.BarCodes

Imports System.Windows.Forms
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpreadsheet
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRptAll
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Container for designer-created non-visual components; Dispose releases it as a whole, so
    ''' components added here need no separate cleanup.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The bar manager hosts Bar1 and docks it through the four barDockControl fields that follow,
    ''' which sit on the form's edges.
    ''' </summary>
    Friend WithEvents BarManagerRptAll As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImgList As DevExpress.Utils.ImageCollection
    Friend WithEvents lblStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents pnlmain As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pandate As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chkDate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnfilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ddpTodate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpFromDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblTodate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFromdate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboStyleFormats As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblwindowdef As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Panfranking As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblFranking As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rdOption As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents UsrRptComFilter1 As usrRptComFilter
    Friend WithEvents grConMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwmain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents panInward As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rdoptionInward As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents ctxtCondition As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCondition As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CboReport As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents chkfirstTransmit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cboFilter As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblfilter As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtFilter As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leAccountType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblAcType As System.Windows.Forms.Label
    Friend WithEvents txtUccCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblmodifynumber As System.Windows.Forms.Label
    Friend WithEvents lblreport As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkinward As DevExpress.XtraEditors.CheckEdit

    ''' <summary>
    ''' Built during field initialization, before the constructor body runs, from the application's
    ''' startup folder.
    ''' </summary>
    Dim pobjAppearances As New DevExpress.XtraGrid.Design.XAppearances(Application.StartupPath & "")
    Dim pobjReport As clsReport
    Dim pobjletter As clsletter
    ''' <summary>
    ''' Created with the form, whereas pobjCon below starts as Nothing until some code assigns it.
    ''' </summary>
    Dim pobjConnect As New LDconnection
    Dim pobjToolBar As LDToolBar
    Dim pdtbData As Data.DataTable
    Dim dsData As Data.DataTable
    Dim pobjCon As LDconnection
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so concatenating or testing it before the
    ''' first query is built cannot fail on a null reference.
    ''' </summary>
    Dim strQuery As String = ""
    Dim iUserId As Integer
    Dim alusersId As ArrayList

    Dim Strvalue1 As String
    Dim strObjectNo As String
    Dim STRcolumnwidth As String
    Dim txtCalendarNo As String = String.Empty
    Dim ReportTitle As String

    ''' <summary>
    ''' Both flags start False and stay False until other code of the form sets them.
    ''' </summary>
    Dim chkTitle As Boolean = False
    Dim chkContent As Boolean = False
    Dim mstrActionType As String
    ''' <summary>
    ''' Declared WithEvents and created together with the form, so handlers bound with Handles
    ''' clauses are attached from construction onward.
    ''' </summary>
    Private WithEvents moShortCutMenu As New clsShortCutMenu
    ''' <summary>
    ''' Unassigned Date fields hold the minimum Date value, not a null, so an unset range cannot be
    ''' told apart by a Nothing check.
    ''' </summary>
    Dim DtpFromDate As Date
    Dim DtpTodate As Date


    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control above is Nothing until
    ''' it is created there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()


    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose; during finalization they
        ' are left alone, and the null check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base XtraForm is always disposed last, whichever branch was taken above.
        MyBase.Dispose(disposing)
    End Sub

End Class
