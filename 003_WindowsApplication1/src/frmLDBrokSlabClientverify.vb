' Designer half of a DevExpress XtraForm that holds the form's state and sets up its controls. The
' constructor sets a WaitForm entry for this form and then builds the controls, and Dispose frees
' the designer's component container. The DataTables start empty, isInit starts False and the date
' format starts as an empty string.
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Compression
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Export
Imports DevExpress.XtraPrinting
Imports System.ComponentModel
Imports System.Security
Imports System.Collections.Generic
Imports System.Resources
Imports Microsoft.VisualBasic
Imports TORVEDOR
Imports System.Data.OleDb
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Imports TORVEDOR.LDCHECKITEMS256
Imports DevExpress.XtraGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLDBrokSlabClientverify
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim ldcon As New LDconnection
    Dim cm As New LDcommonFunctions '(common functions)
    Dim isInit As Boolean = False
    Private dtrecord As New DataTable
    Private dtgrid As New DataTable
    Private dtloadcarry As New DataTable
    Private dtloadjobbing As New DataTable
    Dim mcMODE As String
    Public mncount As Integer
    Public mcOption As String
    Private mcDateFormat As String = "" 'filtering date format


    Public Sub New()
        ' Assigns True to the WaitForm Instance property keyed by "Display" and this form before
        ' InitializeComponent runs, so it is set before any control is built.
        WaitForm.Instance("Display", Me) = True
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose call, and only if one exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class dispose runs every time, whatever the disposing flag is.
        MyBase.Dispose(disposing)
    End Sub

End Class
