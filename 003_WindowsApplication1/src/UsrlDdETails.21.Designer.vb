Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtldnomineeaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineeaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineeaddress1 As DevExpress.XtraEditors.TextEdit

    Friend WithEvents ddpldnomineedob As DevExpress.XtraEditors.DateEdit

    Friend WithEvents leldnomineestate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnldnomineepanverify As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtldpositionheld As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtlduniqueid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leldmaritalstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldgender As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtldguardianpager As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardianmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardianfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardiantel3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardiantel2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardiantel1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardianpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardianpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardianaddr3 As DevExpress.XtraEditors.TextEdit

End Class
