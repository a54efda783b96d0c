' Partial definition of a DevExpress form that declares its helper objects, shared state fields
' and five public events, and handles construction and disposal. The constructor sets a wait
' indicator entry for the form before building its controls, and Dispose releases the designer's
' component container before the base form is disposed.
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Constants
Imports Chilkat
Imports System.Environment
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid
Imports TORVEDOR
Imports System.Math
Imports DevExpress.XtraPrinting
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmProfileSetting
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim LDToolBar As New LDToolBar
    Dim GDT As New DataTable
    Dim LDcommonFunctions As New LDcommonFunctions
    Dim frm_Command As String = ""
    ''' <summary>
    ''' Declared with upper bound 2, so it holds three elements, indexes 0 to 2.
    ''' </summary>
    Public gNewdata(2) As String
    Dim errorDescription As String
    Dim PopupFlag, HideBarFlag, flagShLoader As Boolean

    ''' <summary>
    ''' Each event uses its own delegate type, so handlers must match that signature.
    ''' </summary>
    Public Event ProfileEvent1 As ProfileEvent1Handler
    Public Event ProfileEvent2 As ProfileEvent2Handler
    Public Event ProfileEvent3 As ProfileEvent3Handler
    Public Event ProfileEvent4 As ProfileEvent4Handler
    Public Event ProfileEvent5 As ProfileEvent5Handler

#Region "Form Control"
    Private LDImportExport As New clsImportExport()
#End Region

#Region " Constructors Region "
    Public Sub New()
        ' Runs before InitializeComponent, so the wait indicator entry for this form is set while
        ' its controls are still being built.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container may be Nothing, so the check avoids a call on a null reference; base
        ' disposal still runs either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
