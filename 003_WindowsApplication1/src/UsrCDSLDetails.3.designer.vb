Partial Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents LayoutControlItem57 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslaicode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslaicode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdsllanguage As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdsllanguage As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbcdslsthholder As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtcdslthpannumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslthpannumber As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdsldivibankifsccode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdsldivibankifsccode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslshstate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpcdslIIholderdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblcdslshstate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpcdslIIIholderdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtcdslshfirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslshsuffix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslshsuffix As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslshfirstname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslshfatherhusband As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslshlastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslshmiddlename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslshmiddlename As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslshlastname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslshfatherhusband As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslshitcircleward As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslshpannumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslshpannumber As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslshitcircleward As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslshaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslshaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslshaddres1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslshaddress2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslshcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslshaddress3 As DevExpress.XtraEditors.TextEdit
End Class
