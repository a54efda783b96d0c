Partial Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents labelcdsl2ndnmguaraddaspercorres As DevExpress.XtraEditors.LabelControl
    Friend WithEvents labelcdsl2ndnmguaraddasperperm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents EmptySpaceItem208 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem182 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtcdsl3rdnomaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomfirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnommiddlename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomlastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnompan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpcdsl3rdnomdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpcdsl3rdnomsetupdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents chkcdsl3rdnomcorreadd As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents label3rdnomaddperm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkcdsl3rdnomperadd As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkcdsl3rdnomminor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtcdsl3rdnomEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomPhone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomuid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btncdsl3rdnompanveri As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtcdsl3rdnompin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents label3rdnomaddcorres As DevExpress.XtraEditors.LabelControl

    Friend WithEvents ctxtcdsl3rdnmguarpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguarfirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguarmiddlename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguarlastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguaraddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguaraddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguaraddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguarcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chk3rdnmguardiancorreadd As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk3rdnmguardianpermeadd As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtcdsl3rdnmguarpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btncdsl3rdnmguarpanveri As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents labelcdsl3rdnmguaraddaspercorres As DevExpress.XtraEditors.LabelControl
    Friend WithEvents labelcdsl3rdnmguaraddasperperm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcdslshmoboleno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslshmoboleno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslthmoboleno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslthmoboleno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslshemailid As Global.DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslshemailid As Global.DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslThemailid As Global.DevExpress.XtraLayout.LayoutControlItem
End Class
