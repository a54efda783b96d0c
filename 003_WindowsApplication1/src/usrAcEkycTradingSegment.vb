' Declares the designer-generated part of a DevExpress user control, holding four lookup editors,
' the layout items and empty spacers that arrange them, and three plain fields for a LocationTrio,
' a newekyc.newekycdata instance and a CCMToolTipCtrl.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class usrAcEkycTradingSegment
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class handle these editors' events through Handles clauses,
    ''' and assigning a new editor to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents leEmailidRTA As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leAnnualReport As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leECS As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ledis As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Empty space items hold no control and only take up room in the layout.
    ''' </summary>
    Friend WithEvents EmptySpaceItem12 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem11 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem13 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem14 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem24 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' Public, so code outside the class can read or replace this reference; it starts as Nothing.
    ''' </summary>
    Public moLocCombo As LocationTrio
    ''' <summary>
    ''' A class-level Dim is Private, so only this class can see it.
    ''' </summary>
    Dim mobjOldEkycdata As newekyc.newekycdata

    Dim moToolTipCtrl As CCMToolTipCtrl

End Class
