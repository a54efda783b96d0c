Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtcdsl2ndnmguarpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btncdsl2ndnmguarpanveri As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtcdsl3rdnomfirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnommiddlename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomlastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnompan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpcdsl3rdnomsetupdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtcdsl3rdnompin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents label3rdnomminor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdsl3rdnomEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btncdsl3rdnompanveri As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkcdsl3rdnomminor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ddpcdsl3rdnomdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtcdsl3rdnomPhone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomuid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkldnomineeminor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtcdsl3rdnmguarpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguarfirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguarmiddlename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguarlastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguaraddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguaraddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguaraddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnmguarcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btncdsl3rdnmguarpanveri As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtcdsl3rdnmguarpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineeprefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineeaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineeaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineeaddress3 As DevExpress.XtraEditors.TextEdit
End Class
