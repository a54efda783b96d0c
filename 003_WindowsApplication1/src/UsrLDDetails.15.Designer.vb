Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents grpldUCCdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldnonindividualclientname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldnonindividualclientdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldnonindividualcladd1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcontactinfotelephone1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldcontactinfotelephone1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldbasicIIIotherdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtldcontactpersonfornonindclient As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldcontactpersonfornonindclient As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcontactinfoisdstdno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldcontactisdstdnumber As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddplddateofagreement As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lbllddateofagreement As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcontactinfotelephone2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldcontactinfotelephone2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcontactinfotelephone3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldcontactinfofaxnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldcontactinfofaxnumber As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldcontactinfotelephone3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldcontactinfosebiregno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldcontactinfomobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldcontactinfosebiregno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldcontactinfopager As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldcontactinfoemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldcontactinfomobile As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldcontactinfopager As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldcontactinfoemail As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtlddealercode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldcontactinforeferredby As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldcontactinforeferredby As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldgroupingdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lbllddealercode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldcontactinfopangirno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldcontactinfopangirno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldcontactinfoftpdirectory As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldcontactinfoftpdirectory As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkldcontactinfoactiveclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
End Class
