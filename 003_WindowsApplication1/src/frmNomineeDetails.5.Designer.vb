Imports DevExpress.XtraLayout

Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents lblldsaleagreementdt As LayoutControlItem
    Friend WithEvents grplduccinsurancedetails As LayoutControlGroup
    Friend WithEvents lblinsuranceconame As LayoutControlItem
    Friend WithEvents lblinsurancepolicyno As LayoutControlItem
    Friend WithEvents ddpldsocietymainbilldt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpldgasbilldt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpldinsurancepremiumdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpldregdleasedt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblldgasbilldt As LayoutControlItem
    Friend WithEvents lblregdleasedt As LayoutControlItem
    Friend WithEvents lblldsocietymainbilldt As LayoutControlItem
    Friend WithEvents lblinsurancepremiumdt As LayoutControlItem
    Friend WithEvents ddpldtelephonebilldt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lbltelephonebilldt As LayoutControlItem
    Friend WithEvents ddpldbankstmtdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents grpldbankstmtdt As LayoutControlGroup
    Friend WithEvents lblldbankstmtdt As LayoutControlItem
    Friend WithEvents EmptySpaceItem23 As EmptySpaceItem
    Friend WithEvents ddplddateofbirthofnonindclient As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lbllddateofbirthofnonindclient As LayoutControlItem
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
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem225 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem227 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkldpassonlotbrok As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldorderwisebrok As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl132 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkldConsolDelivery As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem228 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem229 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem230 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem231 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem22 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents chkldcorporatewitncin As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl133 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtldcincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem236 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem237 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem238 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldamlcategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grplduccaml As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem232 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem27 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents leldmasterpanrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtldmasterpancode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem69 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup8 As DevExpress.XtraLayout.LayoutControlGroup
End Class
