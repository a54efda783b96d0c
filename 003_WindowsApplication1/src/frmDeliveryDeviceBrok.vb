' Declares the designer-managed half of a partial Windows Forms class built on FrmLdBase and
' implementing IZensatroOperation and IOperationRole. It holds the DevExpress layout, editor and
' grid controls as WithEvents fields, disposes the designer's component container, and offers two
' constructors. Both constructors run InitializeComponent first and InitializeFormSettings last,
' so the controls exist before settings are applied. The string-taking constructor stores
' pcDelBrok between those two calls so the settings step can see it. Private fields at the end
' hold a device object, a helper, an untyped value and an operation-parameters object for the
' form's logic.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports CCMService.BusinessEntity
Imports DevExpress.DXperience.Demos
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo.DB
Imports TORVEDOR
Imports DevExpress.XtraEditors.Mask

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDeliveryDeviceBrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is True only for an explicit Dispose call; on the finalizer path it
        ' is False and the managed container is left alone. The Nothing check covers the case
        ' where components was never assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs on both paths and after the container, so FrmLdBase cleanup still
        ' happens when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events, and assigning a new instance
    ''' to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents LayCtrlNarration As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtChecker As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMaker As DevExpress.XtraEditors.TextEdit
    Friend WithEvents colSelect As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colFirmCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCFIRMNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGrpCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents laygrpRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConDelbrokslab As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwDelbrokslab As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dtxtMinBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents repCboRs As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents ctxtBrokDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBrokCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepTxtBrokCode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents ColStart As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColEnd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColPBrok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColPBrokRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColDBrok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColDBrokRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCCMROWID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepTxtStartEnd As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents leDevice As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkIsBrokDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtxtMaxOrderBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem8 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleLabelItem9 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' The parameterless path leaves pcDelBrok at String.Empty, so InitializeFormSettings sees an
    ''' empty value here.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        InitializeFormSettings()
    End Sub

    ''' <summary>
    ''' Field initializers run before either constructor body, so pcDelBrok is already String.Empty
    ''' when InitializeComponent runs; only the second constructor replaces it.
    ''' </summary>
    Public pcDelBrok As String = String.Empty
    Public Sub New(ByVal pcDelBrok As String)
        InitializeComponent()
        ' Me is required because the parameter of the same name shadows the field; without it the
        ' parameter would be assigned to itself and the field would stay empty.
        Me.pcDelBrok = pcDelBrok
        ' Runs after the assignment so the value passed in is visible during settings
        ' initialization; swapping these two lines would make it see String.Empty instead.
        InitializeFormSettings()
    End Sub

    ''' <summary>
    ''' Created by a field initializer, so each form instance gets its own object before
    ''' InitializeComponent runs, unlike the fields below.
    ''' </summary>
    Private ClsDevice As TORVEDOR.clsLdmasterdetails = New TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Declared with Dim at class level, so it is private to the class and stays Nothing until
    ''' assigned.
    ''' </summary>
    Dim clsDeliveryBrok_Helper As LdDeliveryDeviceBrok_Helper
    ''' <summary>
    ''' Typed As Object, so any member call through it needs late binding, which Option Strict On
    ''' would reject at compile time.
    ''' </summary>
    Dim dtypefeilds As Object
    ''' <summary>
    ''' Also Nothing until assigned; any code reading it before then must handle that.
    ''' </summary>
    Dim oParameters As Helpers.OperationParameters

End Class
