Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtldguardianname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldguardianstate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldguardianpin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldguardianpan As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldguardianprefix As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldguardiantel1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldguardiantel2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldguardiantel3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldguardianfax As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldguardianmobile As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldguardianpager As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldguardiandob As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldguardiandetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldguardianname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldguardianaddr1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldguardianadd1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldguardiancountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldguardiancountry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldguardianadd2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldguardianadd3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkldnmsameaspermanan As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldnmsameascorresp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem211 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem212 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem122 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem121 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents chkldnmguardsameaspermanan As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldnmguardsameascorres As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem215 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem216 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem106 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtldregioncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldzonalcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldzonalcode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldregioncode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldregionname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldzonalname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldzonalname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldregionname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem119 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents GridColumn252 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ctxtldshrelation As DevExpress.XtraEditors.TextEdit
End Class
