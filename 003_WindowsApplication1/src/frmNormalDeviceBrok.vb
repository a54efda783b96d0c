' Declares the controls of a form built on the DevExpress layout control, which is a
' designer-generated partial class inheriting FrmLdBase and implementing two interfaces. Text
' editors, a lookup, an image combo box and a check box sit in layout items, and simple label
' items caption them. A few private fields hold helper objects that the rest of the class uses.
Imports CCMService

Imports CCMService.entity
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports CCMService.Common
Imports DevExpress.XtraLayout
Imports TORVEDOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNormalDeviceBrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses elsewhere in the partial class attach to these
    ''' controls' events, and the field is re-wired whenever a new instance is assigned to it.
    ''' </summary>
    Friend WithEvents SimpleLabelItem10 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents cboMinApplicability As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents SimpleLabelItem11 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents leDevice As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtxtFARContractBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem12 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem13 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ctxtMinOrderPer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFOMaxBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkSetAsDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem14 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem15 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ctxtMintotalcashbrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Empty space items only pad the layout and take no input.
    ''' </summary>
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' These four editors line up with the lbl-prefixed label items below, which caption them
    ''' inside the layout.
    ''' </summary>
    Friend WithEvents dtxtMaxOrdBrokLeg2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dtxtTotalMinBrokLeg2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dtxtOpenPosMaxBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dtxtOpenPosLotWiseBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblMaxOrdBrokLeg2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblTotalMinBrokLeg2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lblOpenPosMaxBrok As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblOpenPosLotWiseBrok As DevExpress.XtraLayout.SimpleLabelItem
    ''' <summary>
    ''' The short type name resolves through the Imports DevExpress.XtraLayout line at the top.
    ''' </summary>
    Friend WithEvents LayoutControlItem21 As LayoutControlItem

    ''' <summary>
    ''' These fields are not WithEvents, so no Handles clause can bind to their events.
    ''' </summary>
    Private objclsLdmasterdetails As clsLdmasterdetails
    Private deviationwindow As frmPopupDeviationBrok
    ''' <summary>
    ''' Dim at class level makes the field Private, and the Object type means members used on it
    ''' bind late at run time.
    ''' </summary>
    Dim intValue As Object
    Dim objAppUtility As LdamUtilityEntryFifo
End Class
