' Partial form class that releases the designer's component container on disposal and declares
' instance fields for the other parts of the class: a toolbar, a grid DataTable, helper and
' connection objects, a checkbox repository item, a thread, several message and file-name strings,
' datasets and two counters. The constructor only builds the designed controls. Option Compare
' Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms.Control

Imports System.Xml.XPath
Imports DevExpress.Printing.Core
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Runtime.InteropServices
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Xml.Serialization
Imports System.Threading
Imports Chilkat
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFatcaDetailsExport
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose (disposing True), not during
        ' finalization, and only if the designer created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released even when
        ' there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Private mclstoolbar As LDToolBar
    Private moLDViewGrid As DataTable
    Private IsExiting As Boolean
    ''' <summary>
    ''' In VB, field initializers such as these New objects run before the constructor body, so they
    ''' already exist when InitializeComponent runs.
    ''' </summary>
    Dim moLdcommFunc As New LDcommonFunctions
    Dim ldconn As New LDconnection
    Dim Repchkselect As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim mThreadExport As System.Threading.Thread
    Dim lcSql1 As String = ""
    Dim mcThreadMsg As String = ""
    Dim mcSourceFile As String
    Dim mcTargetFile As String
    Dim lcfthostname As String = ""
    Dim lcResult As String = ""
    Dim moThreadData As DataSet
    Dim mcThreadErrmsg As String = ""
    Dim loDataSet As New DataSet
    Dim lcTempTableName As String = ""
    Dim lnselectall As Integer = 0
    Dim selectcount As Integer = 0

    ''' <summary>
    ''' InitializeComponent creates the designed controls, so any code that uses them must run after
    ''' this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
