' Holds the form's constructor, disposal and form-level state: a connection object, helper
' objects, several DataTables, a file dialog, a stream reader field and a check-edit repository
' item. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Data
Imports System.Data.SqlTypes
Imports System.IO
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraSpreadsheet.API.Native
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Private moLDToolBar As LDToolBar = New LDToolBar
    ''' <summary>
    ''' Field initializers run when the form is constructed, before the body of New, so these
    ''' objects already exist when InitializeComponent runs.
    ''' </summary>
    Private moLdconn As LDconnection = New LDconnection
    Private moDataTable As DataTable = New DataTable
    Private moLdcommFunc As LDcommonFunctions = New LDcommonFunctions
    Private moSelectTable As DataTable = New DataTable
    Private moExgroupTable As DataTable = New DataTable
    Private moAllResult As DataTable = New DataTable
    Private moLDResult As DataTable = New DataTable
    Private mCucat As String
    Private IsExiting As Boolean
    Private FileDialog As New System.Windows.Forms.OpenFileDialog
    Private lcFileName As String
    ''' <summary>
    ''' These two paths start as empty strings, unlike lcFileName, which stays Nothing until it is
    ''' assigned.
    ''' </summary>
    Private mcfile As String = String.Empty
    Private sInputLine As String
    Private srFileReader As System.IO.StreamReader
    Private repochk As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private lcgetfilepath As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on an explicit Dispose call and only if it was
        ' created, while the base Dispose runs every time.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
