Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtldinsurancepolicyno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldinsuranceconame As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldgasbillno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldgasbillno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldsaleagreementdt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grplduccinsurancedetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblinsuranceconame As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblinsurancepolicyno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldsocietymainbilldt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpldgasbilldt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpldinsurancepremiumdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpldregdleasedt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblldgasbilldt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblregdleasedt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldsocietymainbilldt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblinsurancepremiumdt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldtelephonebilldt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lbltelephonebilldt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldbankstmtdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents grpldbankstmtdt As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldbankstmtdt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem23 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ddplddateofbirthofnonindclient As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lbllddateofbirthofnonindclient As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpoafundsdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpoasecuritiesdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtldotherbillprovider As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpldOtherBillDetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem221 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldotherbillno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem222 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldotherbilldate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem223 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lelduccservice As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem224 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl130 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl131 As DevExpress.XtraEditors.LabelControl
End Class
