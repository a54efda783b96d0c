Partial Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents leMFproddesc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leMFbankpoaflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leMFbankactype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtMFbrcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl33 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl34 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl35 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtMFbankmicr As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtMFbankacno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl37 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leMFBankName As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl38 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl39 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents reptxtMicrCode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents reptxtIFSCCode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repcboWMSField As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents repchkEditSetDefault As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LabelControl41 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl42 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtLdCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl43 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnTransmitInLD As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents leFirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl40 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRelID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtRelId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CtxtClientNameasprBank As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblclientNameasprBank As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtldmbankupiid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl44 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl46 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leldbankstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cTxtNsdlStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LblNsdlStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtCdslStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl106 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtLdStatus As DevExpress.XtraEditors.TextEdit

End Class
