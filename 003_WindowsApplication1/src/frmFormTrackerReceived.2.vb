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
    Private c14dc4d9078dab3e9fad72f327397b567 As System.ComponentModel.IContainer

    Private c1942517ba2fd8aff5e877a645a2404ce As LDToolBar = New LDToolBar()

    ''' <summary>
    ''' The eight working tables are created with the form, so each is non-null and empty until
    ''' filled.
    ''' </summary>
    Private c0ebbfc86111978cdc266fad584273e6d As System.Data.DataTable = New System.Data.DataTable()
    Private c046bd0580430ab704c4f353936b198cf As System.Data.DataTable = New System.Data.DataTable()
    Private cbd7a3cbbf421a708f7a1e5d423668c42 As System.Data.DataTable = New System.Data.DataTable()
    Private c8ac2eb3df4fd353de59defdc9df1e468 As System.Data.DataTable = New System.Data.DataTable()
    Private cca1c5afa6b9a184fcb9bad6ea3db138d As System.Data.DataTable = New System.Data.DataTable()
    Private cd487e966d647fe81aa3f55012edf147f As System.Data.DataTable = New System.Data.DataTable()
    Private c7b2c58aa35c1182b4acdc1acaaa93b87 As System.Data.DataTable = New System.Data.DataTable()
    Private c891abf708705143426a3c57b8c954c94 As System.Data.DataTable = New System.Data.DataTable()

    Dim c60bb6b4d3aa3e0cf716e83a7f009ac4e As LDcommonFunctions = New LDcommonFunctions()
    ''' <summary>
    ''' The counter starts at zero and the strings start empty rather than Nothing, so they can be
    ''' compared before being assigned.
    ''' </summary>
    Dim ca5107d176891ea9553f15a2be7324544 As Integer = 0
    Dim c8b8711696ad5e51b046d59bff067e6eb As String = ""
    Dim c5b60fb5785cc1ec642a977f1ad3298d3 As String = ""
    Dim cd79bdf33eaac6436d42389620641862b As String = ""
    Dim ca3aeba3de055d73033b979d65f728797 As String = ""
    Dim cc2f17a7634d142c8aec2ca999617d6df As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Dim c6d2a6f75bb2e0e0efde139d0e1e276a4 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Dim cf15f370c7634a2d59216da6e1e95c6a0 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
    Private ce6b52eb6ec45c704d32eefe2b5696efe As TORVEDOR.clsMasterLookup = New TORVEDOR.clsMasterLookup()
    Private caadd2cc20b682b2ff7c5640192ba7c97 As TORVEDOR.clsMasterother = New TORVEDOR.clsMasterother()

#End Region

    Public Sub New()
        ' This runs before InitializeComponent, so the screen is registered with the shared wait
        ' indicator before any designer-created control exists. Field initializers above have
        ' already run by this point.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Keeps the debugger from stepping into this method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on the explicit Dispose path, not when called from a
        ' finalizer, and is skipped when it was never created.
        If disposing AndAlso c14dc4d9078dab3e9fad72f327397b567 IsNot Nothing Then c14dc4d9078dab3e9fad72f327397b567.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
