Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl


    Friend WithEvents ctxtldintroducercode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldteamleadercode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem24 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lblldteamleadercode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldintroducercode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldnonindividualcladd2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldintroducername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldteamleadername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtlddealername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldnonindividualcladd2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbllddealername As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldteamleadername As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldintroducername As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldnonindividualclcountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnonindividualclpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnonindividualclcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnonindividualcladd3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldnonindividualcladd3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnonindividualclcity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnonindividualclpin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnonindividualclcountry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldnonindividualclemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnonindividualclpangir As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnonindividualclmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnonindividualclfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnonindividualcltelephone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldnonindividualcltelephone As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnonindividualclfax As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnonindividualclmobile As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnonindividualclemail As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldnonindividualclstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblldnonindividualclpangir As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnonindividualclstate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkldinterchangejv As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem64 As DevExpress.XtraLayout.LayoutControlItem
End Class
