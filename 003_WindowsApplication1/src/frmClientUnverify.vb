' Declares the fields of a DevExpress XtraForm built around a grid view whose columns are named
' for client code, name, status and common client number, with two check-box repository editors
' and three picture editors for signatures, laid out in a split container, group controls and
' panels. Alongside the controls it keeps form state: a FormPurpose value, a helper object, four
' DataTables that start empty, two flags and a counter. The constructor's only step is
' InitializeComponent.
Imports DevExpress.XtraEditors

Imports TORVEDOR
Imports CCMService.Entity
Imports CCMService.Common.Constants
Imports System.Data.Common
Imports System.Net.Http
Imports System.Web.Script.Serialization
Imports System.Security.Cryptography
Imports System.Text.Json
Imports System.Net.Http.Headers
Imports WindowsApplication1.frmClientInitiate

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientUnverify
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles attach to this grid view's events.
    ''' </summary>
    Friend WithEvents grVwUnVerifyClient As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CCLIENTCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCLIENTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Unverify As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are editor templates that the grid reuses for cells; this one and
    ''' RepositoryReject are both check-box editors.
    ''' </summary>
    Friend WithEvents RepositoryVerify As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents NSTATUS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NCOMMONCLIENTNUMBER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryReject As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents grpCDSLAccountSignature As DevExpress.XtraEditors.GroupControl
    Friend WithEvents picCDSLBoSignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picNSDLBoSignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents grpCDSLPOASignature As DevExpress.XtraEditors.GroupControl
    Friend WithEvents pctPOASignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl

    Private eFormPurpose As FormPurpose

    Dim lcFunctions As LDcommonFunctions = New LDcommonFunctions

    ''' <summary>
    ''' All four tables exist from construction, so reading one before it is filled yields zero rows
    ''' rather than Nothing.
    ''' </summary>
    Dim lDtbFOdetail As DataTable = New DataTable
    Dim lDtbLDBackoffice As DataTable = New DataTable
    Dim ldTbLdcdsl As DataTable = New DataTable
    Dim lDtbLdnsdl As DataTable = New DataTable

    ''' <summary>
    ''' blnExit has no initializer, so it takes the Boolean default of False.
    ''' </summary>
    Dim blnExit As Boolean
    Dim blTableFound As Boolean = False

    ''' <summary>
    ''' Public counter with no initializer, so it starts at 0.
    ''' </summary>
    Public mncount As Integer
    Private mstrCHKINITIATEALL As String

    ''' <summary>
    ''' The Friend WithEvents controls above hold no objects until InitializeComponent runs, so it
    ''' is called first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
