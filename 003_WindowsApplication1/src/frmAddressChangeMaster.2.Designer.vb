Partial Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtGenpermline2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenpermline1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcLd As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpContactDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkldContactFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtGenisdstdno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtGenFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenResno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtGenReferredby As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenMobileNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtGenOfficeno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpAddressDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkldAddressFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtGencorreline1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblLdUserName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLDPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtGencorreline2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblLDConnectionString As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtGencorreline3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtGencorrecity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtGencorrepin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpEmailDetails As DevExpress.XtraEditors.GroupControl
End Class
