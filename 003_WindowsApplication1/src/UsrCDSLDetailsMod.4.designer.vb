Partial Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents lblcdslshaddres3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslshcity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslthmiddlename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslthfirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslthsuffix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslthsuffix As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslthfirstname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslthmiddlename As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslthaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslthitcircleward As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslthfatherhusband As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslthlastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslthlastname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslthfatherhusband As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslthitcircleward As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslthaddress1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslthstate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslthcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslthaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslthaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslthaddress2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslthaddress3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslthcity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslthstate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslshtitle As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslshtitle As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cTxtcdslthtitle As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpcdslshdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblcdslshdob As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslthtitle As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslthaicode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslthaicode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpcdslthdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblcdslthdob As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslshpincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslshpincode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtcdslthpincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslthpincode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabcdslguardianandpoadetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtcdslguardianpannumber As DevExpress.XtraEditors.TextEdit
End Class
