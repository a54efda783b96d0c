' Declares the controls and private state of a DevExpress form that derives from FrmLdBase and
' implements IZensatroOperation and IOperationRole, marked as Windows Forms designer code. Editors
' and layout items are declared WithEvents so that event handlers in other parts of the partial
' class can attach to them with Handles clauses.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDisplayTurnover
    Inherits WindowsApplication1.FrmLdBase
    Implements IZensatroOperation, IOperationRole

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field starts as Nothing. Handlers bound with Handles only attach once a
    ''' control instance is assigned to the field.
    ''' </summary>
    Friend WithEvents dtxtFreeIntraDay As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dtxtFreeDelivery As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboSubscInterval As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ctxtBrokCode As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Layout items place the editors inside a DevExpress LayoutControl, and the simple label items
    ''' show text-only cells within that layout.
    ''' </summary>
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem8 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem9 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem10 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem11 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem12 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem13 As DevExpress.XtraLayout.SimpleLabelItem
    ''' <summary>
    ''' A repository item is an editor definition that grid columns use for in-place editing, rather
    ''' than a control placed directly on the form.
    ''' </summary>
    Friend WithEvents reptxteditbrokShare As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents ChkBrokDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtCrossBrokApply As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem14 As DevExpress.XtraLayout.SimpleLabelItem
    ''' <summary>
    ''' Empty space items fill unused layout cells so the neighbouring items keep their sizes and
    ''' positions.
    ''' </summary>
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' These fields are not assigned here and stay Nothing until set, so any code reading them must
    ''' run after they are assigned.
    ''' </summary>
    Private _ldmaster As TORVEDOR.clsLdmasterdetails
    Private _helper As LanbeDexTurnover_Helper
    Private mcontroller As OperationRoleController
    Private _loggingInfo As Object
End Class
