' Declares the state of a DevExpress form as one part of a partial class. Data tables, editor
' repository items, helper objects and path strings are all created when the instance is built, so
' none of these fields is Nothing when other methods first read them. The constructor sets the
' wait form entry for this form before the designer's InitializeComponent runs, and Dispose
' releases the designer's component container before handing off to the base form.
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports TORVEDOR
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns.AppearanceObjectEx
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.Drawing.Imaging
Imports System.Drawing
Imports DevExpress.XtraSplashScreen
Imports System.Data.Sql
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.Spreadsheet
Imports DevExpress.Pdf.ContentGeneration.Operators
Imports Renci.SshNet.Security
Imports System.Windows.Forms
Imports DevExpress.DataAccess.Native.Excel
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraRichEdit.Model
Imports System.Drawing.Drawing2D


Partial Public Class frmFormTrackerReceived
    Inherits DevExpress.XtraEditors.XtraForm

#Region "  Private Declaration  "

    'Required by the Windows Form Designer
    Private componentContainer As System.ComponentModel.IContainer

    Private moLdFormToolBar As LDToolBar = New LDToolBar()

    ''' <summary>
    ''' Each table starts empty with no columns, so code that fills one must add or load its schema
    ''' first.
    ''' </summary>
    Private mdtRecordList As System.Data.DataTable = New System.Data.DataTable()
    Private moSelectedCourierTable As System.Data.DataTable = New System.Data.DataTable()
    Private cbd7a3cbbf421a708f7a1e5d423668c42 As System.Data.DataTable = New System.Data.DataTable()
    Private c8ac2eb3df4fd353de59defdc9df1e468 As System.Data.DataTable = New System.Data.DataTable()
    Private cca1c5afa6b9a184fcb9bad6ea3db138d As System.Data.DataTable = New System.Data.DataTable()
    Private cd487e966d647fe81aa3f55012edf147f As System.Data.DataTable = New System.Data.DataTable()
    Private c7b2c58aa35c1182b4acdc1acaaa93b87 As System.Data.DataTable = New System.Data.DataTable()
    Private c891abf708705143426a3c57b8c954c94 As System.Data.DataTable = New System.Data.DataTable()

    Dim moLdCommonFunc As LDcommonFunctions = New LDcommonFunctions()
    Dim mnScrollValue As Integer = 0
    Dim mcDispatchFilePath As String = ""
    Dim c5b60fb5785cc1ec642a977f1ad3298d3 As String = ""
    Dim mcDatedFileSuffix As String = ""
    Dim mcFileLine As String = ""
    ''' <summary>
    ''' These repository items belong to this form instance and are built once, before any grid can
    ''' use them.
    ''' </summary>
    Dim cc2f17a7634d142c8aec2ca999617d6df As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Dim c6d2a6f75bb2e0e0efde139d0e1e276a4 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Dim cf15f370c7634a2d59216da6e1e95c6a0 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
    Private ce6b52eb6ec45c704d32eefe2b5696efe As TORVEDOR.clsMasterLookup = New TORVEDOR.clsMasterLookup()
    Private moMasterOther As TORVEDOR.clsMasterother = New TORVEDOR.clsMasterother()

#End Region

    Public Sub New()
        ' Runs before InitializeComponent, so the wait form entry is set while the form's controls
        ' do not yet exist.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A call with False skips managed components, and the Nothing check covers a container
        ' that was never created.
        If disposing AndAlso componentContainer IsNot Nothing Then componentContainer.Dispose()
        ' Runs in every case, so the base form releases its own resources whether or not the
        ' container was disposed.
        MyBase.Dispose(disposing)
    End Sub

End Class
