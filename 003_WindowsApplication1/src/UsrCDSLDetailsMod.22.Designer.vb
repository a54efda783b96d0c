Partial Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtcdsl2ndnomgurEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnomgurphone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnomgurisdno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CHKcdsl2ndnmguruidverify As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkcdsl2ndnomuidverify As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtcdsl2ndnomFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnomIsdno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkcdsl3rdnomuidverify As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtcdsl3rdnomFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomISDno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkcdsl3rdnomguruidverify As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtcdsl3rdnomgurFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomgurEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomgurPhone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomgurISDno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslpermanentcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem47 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslguardiancountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslthcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslshcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslcorrcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem49 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem50 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem51 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem48 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslnomineestate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslnomineecountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslnmguardiancountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdsl2ndnomstate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdsl2ndnomcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdsl2ndnmguarcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdsl2ndnmguardianstate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianstate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdsl3rdnomcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdsl3rdnomstate As DevExpress.XtraEditors.TextEdit
End Class
