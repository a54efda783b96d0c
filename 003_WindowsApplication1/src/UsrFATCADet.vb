' Declares the controls of a DevExpress user control as fields: check editors and text editors,
' plus the layout items and empty spaces that position them. Each field is Friend WithEvents, so
' other code in the same assembly can reach it, and this class can bind its events with Handles
' clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkshCRSflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItemshcrs As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItemthcrs As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' There is one citizenship text editor for each of the fh, sh and th prefixes, matching the
    ''' three fatca check editors below. Renaming any field means updating every reference and
    ''' Handles clause that uses it.
    ''' </summary>
    Friend WithEvents ctxtfatcafhcitizenship As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtfatcashcitizenship As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkthfatcaflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkshfatcaflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkfhfatcaflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtfatcathcitizenship As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Empty space items hold no editor and only take up room in the layout, which places the items
    ''' around them.
    ''' </summary>
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem
End Class
