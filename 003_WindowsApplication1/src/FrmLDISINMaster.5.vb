' Designer-side part of the FrmLDISINMaster DevExpress form, holding its disposal override,
' DevExpress label and layout items declared WithEvents, and class-level fields shared by every
' part of this partial class.
Imports CCMService.Entity
Imports CCMService.Common
Imports System.ServiceModel
Imports System.ComponentModel
Imports CCMChilkatReadMail
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports CCMService.Authentication

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLDISINMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose; when disposing is False, or
        ' no components were created, this step is skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed after the component container so its own handle and child
        ' controls go last.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls.
    ''' </summary>
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Fills unused space in the layout.
    ''' </summary>
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' These fields start as Nothing, False or 0 until assigned elsewhere in the class.
    ''' </summary>
    Dim moldToolBar As LDToolBar
    Dim moldCommonFunction As LDcommonFunctions
    Dim moAllFirm As DataTable
    Dim moDTFirmNumber As DataTable
    Dim modtDataNavigator As DataTable
    Dim mcFirm As String
    Dim mbClose As Boolean
    Dim mcuact As String
    Dim moCCMtoolTip As CCMToolTipCtrl
    Dim mnCount As Integer
    Dim lcDeleteRow As String
End Class
