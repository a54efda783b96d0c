Partial Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents leGenpermcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leGenpermstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtGenpermcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem79 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem80 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem81 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtpager As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtgenmobileno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtgstno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem82 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem83 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem84 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxttelephone3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfaxnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem85 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem86 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leservicestate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem87 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents CheckEdit11 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldstptradebreakup As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem88 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem21 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents chkomgeoClient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkParentscheme As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem25 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem89 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldinstBackofficecode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem90 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtomgeoAcronym As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem91 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup16 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtkraregno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtkraregplace As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtkraregauthority As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpkraregdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents tabkradetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup17 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem92 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem95 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem93 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem94 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem13 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem11 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents tabbrokerage As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup18 As DevExpress.XtraLayout.LayoutControlGroup

End Class
