' Declares the fields, disposal and constructor for one part of a DevExpress form, with
' case-insensitive string comparison for this file's code.
Option Compare Text

Imports CCMService.Entity
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.XtraPrinting.Native.ExportOptionsPropertiesNames
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraEditors.DXErrorProvider
Imports Microsoft.VisualBasic.ApplicationServices
Imports DevExpress.XtraEditors.CheckedListBoxControl.CheckedListBoxItemCollection

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientReTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, not during finalization, and
        ' only if any were created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's own resources are released whether or not components existed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Private moLdcommFunc As New LDcommonFunctions
    Private IsExiting As Boolean
    ''' <summary>
    ''' This and the next three tables start empty.
    ''' </summary>
    Dim moClientReTransmit As New DataTable
    Dim moLDBackOffice As New DataTable
    Dim moCDSL As New DataTable
    Dim moNSDL As New DataTable
    Dim mncount As Integer = 0
    Dim mCucat As String
    ''' <summary>
    ''' These three connection strings start empty.
    ''' </summary>
    Dim mcLDconn As String = ""
    Dim mcCDSLconn As String = ""
    Dim mcNSDLconn As String = ""

    ''' <summary>
    ''' InitializeComponent builds the form's controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
