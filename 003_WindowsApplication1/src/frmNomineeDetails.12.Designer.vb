Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtcdslnmguardianpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineepin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianstate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpcdslnomineesetupdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents chkcdslnomineeminorflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ddpcdslnomineedob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lecdslnmguardiancountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslnmguardiancity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianlastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianmiddlename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianfirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineecity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineepan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnldnomineepanverify As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtcdslnomineeaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineeaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineelastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineemiddlename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineefirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineeaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslnomrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslnomresidualflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslnomperofshares As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslshnomrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslshnomresidualflag As DevExpress.XtraEditors.LookUpEdit
End Class
