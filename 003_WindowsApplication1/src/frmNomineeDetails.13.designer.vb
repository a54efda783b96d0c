Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtcdslshnomperofshares As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslthnomrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslthnomresidualflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslthnomperofshares As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslgurrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslgurresidualflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslgurperofshares As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslshgurrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslshgurresidualflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslshgurperofshares As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslthgurrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslthgurresidualflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslthgurperofshares As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnomaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnomfirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnommiddlename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnomlastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnomaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnompan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnomaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnomcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdsl2ndnomcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpcdsl2ndnomdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpcdsl2ndnomsetupdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtcdsl2ndnomstate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnompin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents label2ndnomminor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkcdsl2ndnomminor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtcdsl2ndnomEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnomPhone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnomuid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btncdsl2ndnompanveri As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtcdsl2ndnmguarpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnmguarfirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnmguarmiddlename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnmguarlastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnmguaraddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnmguaraddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnmguaraddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl2ndnmguarcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdsl2ndnmguarcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdsl2ndnmguardianstate As DevExpress.XtraEditors.TextEdit
End Class
