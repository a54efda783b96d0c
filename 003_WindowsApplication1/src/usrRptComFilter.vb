' Declares part of a DevExpress user control with a region tab holding a code text box, button,
' label and grid, arranged by a layout control. It also holds empty data tables and a data view,
' paired code and Hlp string fields, lookup editor repository items and a flag. The constructor
' sets up the designer controls, and Dispose releases the component container before the base
' control's own cleanup.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports CCMService
Imports CCMService.Authentication
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraTab
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class usrRptComFilter
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents TabRegion As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents butRegionCode As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtRegionCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblRegioncode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConRegion As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwRegion As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' The tables and view start as empty objects rather than Nothing, so code can read them before
    ''' any data is loaded.
    ''' </summary>
    Private dtComSource As New DataTable
    Private dtBranchSource As New DataTable
    Private dtClientSource As New DataTable
    Private dvComSource As New DataView
    ''' <summary>
    ''' Each code field pairs with an Hlp field, and all start as empty strings so comparisons and
    ''' concatenation work before a value is chosen.
    ''' </summary>
    Private StrOtherAcType As String = "" 'Ac Code
    Private StrOtherAcTypeHlp As String = "" 'Ac Name
    Private strOtherBranchCode As String = ""
    Private strOtherBranchCodeHlp As String = ""
    Private strOtherSearchCode As String = ""
    Private strOtherSearchCodeHlp As String = ""
    Private strOtherClientCode As String = ""
    Private strOtherClientCodeHlp As String = ""
    Private strOtherFirmCode As String = ""
    Private strOtherFirmCodeHlp As String = ""
    Private strZoneCode As String = ""
    Private strZoneCodeHlp As String = ""
    Private strRegionCode As String = ""
    Private strRegionCodeHlp As String = ""
    Private strTempComList As String = ""
    Private strTempAcTypeList As String = ""
    Private strTempBranchList As String = ""
    Private strTempClientlist As String = ""
    ''' <summary>
    ''' Unlike the other list fields, this one has no initializer, so it stays Nothing until
    ''' assigned.
    ''' </summary>
    Private strTempSearchlist As String
    Private CompanyID As Integer = 0
    ''' <summary>
    ''' Dim at class level makes these private fields, created once per control instance.
    ''' </summary>
    Dim lookup_Acc As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
    Dim lookup_Acc_from As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
    Dim lookupBTN As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Dim fv_Field As String
    Dim fv_FromValue As String
    Dim fv_ToValue As String
    Dim RepositoryItemCheckEdit2 As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Private Flag As Boolean = False

    ''' <summary>
    ''' Code added here that touches designer controls must come after InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is freed only on an explicit dispose, and only when one was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is always disposed, whatever the branch above did.
        MyBase.Dispose(disposing)
    End Sub

End Class
