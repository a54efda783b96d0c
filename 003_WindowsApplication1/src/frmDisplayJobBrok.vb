' Declares part of the designer-generated partial form frmDisplayJobBrok, which derives from
' FrmLdBase, implements IZensatroOperation and IOperationRole, and holds its grid columns, text
' editors and layout items along with the form-level objects the rest of the class works with.
Imports TORVEDOR.clsLdmasterdetails
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDisplayJobBrok
    Inherits WindowsApplication1.FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These grid columns are declared WithEvents, so any Handles clause in the class binds to
    ''' whichever column instance the field currently holds, and assigning a new column to the field
    ''' moves those handlers with it.
    ''' </summary>
    Friend WithEvents ColDSquareRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColVSquare As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColVSquareRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColOpenPosition As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOpenPosRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRowId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColCcmRowId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ctxtMinOrderPer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkSetAsDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtFOMaxBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' SimpleLabelItem and EmptySpaceItem entries host no input control; they only add caption text
    ''' or spacing inside the layout.
    ''' </summary>
    Friend WithEvents SimpleLabelItem13 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem14 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ctxtMintotalcashbrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtopenbrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtmaxordbroleg2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtlotwisebrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxttotbrokleg2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleLabelItem16 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem15 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem17 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem18 As DevExpress.XtraLayout.SimpleLabelItem

    ''' <summary>
    ''' Dim at class level makes this field Private to the form, the same access as the fields
    ''' declared in the region below.
    ''' </summary>
    Dim objclsLdmasterdetails As TORVEDOR.clsLdmasterdetails
#Region "Form Variables Declarations"
    Private objGrpMaster As A.clsJobBrokMaster       'Master Class Object
    ''' <summary>
    ''' Typed As Object, so any member call through this field is late-bound and resolved at run
    ''' time, which requires Option Strict Off, and a misspelled member fails only when that call
    ''' runs.
    ''' </summary>
    Dim objclsDisci As Object
    Private objObjDispl As A.clsObjectDisplay             'Object Browser Class Object

#End Region
End Class
