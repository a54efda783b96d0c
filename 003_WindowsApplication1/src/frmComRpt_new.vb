' Builds a report form whose constructor fills a lookup editor used to choose where report output
' is sent, and whose Dispose releases the designer's component container. The lookup's source name
' is built from localized strings and, for one PtypeID value only, is salted with a random number
' and encrypted before it is handed to SearchLookUpEdit. Option Compare Text makes the string
' equality tests in this file case-insensitive.
Option Compare Text
Imports LDToolbar.LDToolBar
Imports System.Data.OleDb
Imports CCMService.Common
Imports CCMService.Common.CommonCryptoEngine
Imports System.DirectoryServices
Imports CCMService.Entity
Imports itextsharp.text
Imports itextsharp.text.pdf
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmComRpt_new
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The controls are declared WithEvents so that handlers written with a Handles clause attach
    ''' to them once InitializeComponent assigns them.
    ''' </summary>
    Friend WithEvents BarManagerRptAll As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ddpFromdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpTodate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LESendOutput As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cTxtFileName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblSendOutput As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents rdoptionInward As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents grpReportDest As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpDateSelection As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents rdoption As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lblStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imglist As DevExpress.Utils.ImageCollection
    Friend WithEvents chkPageSkip As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents UsrRptComFilter1 As WindowsApplication1.usrRptComFilter
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelInward As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Panelrdoption As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem

    Dim objTB As LDToolBar
    Dim tgsiIndex As Integer
    Dim objReport As clsReport
    Dim obj_letter As clsletter
    ''' <summary>
    ''' These start as empty strings rather than Nothing, so concatenating or comparing them never
    ''' meets a null reference.
    ''' </summary>
    Dim strExecFromDate As String = String.Empty
    Dim strExecTodate As String = String.Empty
    Dim dt_letterList As New DataTable
    Dim bFormLoading As Boolean


    ''' <summary>
    ''' InitializeComponent has to run first, because every later step reads or changes
    ''' LESendOutput, which it creates.
    ''' </summary>
    Public Sub New()
        Try
            InitializeComponent()
            Dim ptypename As String = GetLanguageString(5403)

            ptypename = GetLanguageString(1892723)
            ' Option Compare Text makes this comparison case-insensitive, so PtypeID matches
            ' whatever its letter case.
            If PtypeID = GetLanguageString(38015) Then

                ' Rnd returns a Single of at least 0 and below 1, and it is appended to the name.
                ' The name is logged once before EncryptSql and once after, so the trace shows
                ' both forms.
                iRandom = Rnd()
                ptypename += GetLanguageString(38018) + iRandom
                Logger.WriteLog(LogCategory.Trace, GetLanguageString(38023) + ptypename)
                ptypename = EncryptSql(ptypename, GetLanguageString(38056))
                Logger.WriteLog(LogCategory.Trace, GetLanguageString(38089) + ptypename)

            End If

            ' Setting ShowDropDown to Never stops the popup from opening on its own. Searching is
            ' then limited to the popup.
            LESendOutput.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            LESendOutput.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup

            ' This call receives the built name, which is encrypted only when the PtypeID branch
            ' above ran, together with PtypeID and the first element of itemid.
            SearchLookUpEdit(LESendOutput, ptypename, strRefptype, strPtname, itemid(0), Nothing, PtypeID)

            With LESendOutput.Properties
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(GetLanguageString(1892973), 100, GetLanguageString(1812666)))
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(GetLanguageString(1892988), 100, GetLanguageString(1892988)))
                ' Only the first column is shown. It is also both the display and the value
                ' member, so the selected value equals the text the user sees.
                .Columns(1).Visible = False
                .DisplayMember = GetLanguageString(1892973)
                .ValueMember = GetLanguageString(1892973)
                .DropDownRows = 3

            End With

            ' The initial text is set only after the columns and members are configured.
            LESendOutput.Text = GetLanguageString(976479)

        Catch ex As Exception
            ' Any failure is passed to Perror with this form rather than rethrown, so construction
            ' still finishes. Steps after the failing line are skipped, and the editor may be left
            ' partly set up.
            Perror(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The debugger steps over this designer-generated method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose, not when called from a finalizer.
        ' The base class is called in both cases.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
