Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents chkldnmsameaspermanan As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldnmsameascorresp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtcdsl3rdnomguruid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldnmminor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdsl2ndnomguruid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomguruid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineeuid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguarReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslnmguarstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslnomstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdsl3rdnmguarReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdsl3rdnmguarstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdsl3rdnmstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdsl2ndnomReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdsl2nmstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdsl2ndnmguarReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdsl2ndnmguarstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslnomineePhone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineeEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl71 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leldnomineestate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpldnomineedob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents btncdslnmguardianpanveri As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btncdslnomineepanveri As DevExpress.XtraEditors.SimpleButton
End Class
