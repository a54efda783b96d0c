Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports System.Windows
Imports System.Math
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Text.RegularExpressions  ' Regex Check
Imports CCMService.Entity
Imports CCMService.Message

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmidbidsamast
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Dispose(False) comes from the finalizer, where other managed objects must not be
        ' touched, so the container is released only on an explicit dispose. components stays
        ' Nothing when the designer created no container-owned components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths and after the container, so the form's own handle and child controls
        ' are released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#Region "Class Variables Declaration"

    ' Class level declarations
    Dim moLDToolBar As LDToolBar
    ''' <summary>
    ''' Nothing until assigned, so any use before the data is loaded must check for Nothing.
    ''' </summary>
    Dim moDataTable As DataTable
    Dim moLdcommFunc As LDcommonFunctions
    ''' <summary>
    ''' Option Compare Text makes =, &lt;&gt; and Like on this and every other string in this file
    ''' ignore case.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' Starts as False without an initialiser.
    ''' </summary>
    Dim IsExiting As Boolean
    ' User defined event declarations
    ' Events to be associated with Toolbar
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmExit As frmExitEventHandler

#End Region 'Class variables Declaration

End Class
