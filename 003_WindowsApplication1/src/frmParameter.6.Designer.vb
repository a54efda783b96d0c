Partial Class frmParameter
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl65 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtURNNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkPCREmailSms As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtFatcaitdrein As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl70 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl72 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSponsorBankCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chkNSDLPanVerify As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl73 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCerSerialNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl74 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPanVerfiyUrl As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUserId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl75 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl76 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPanAPIVersion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl77 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl79 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkcboPANRestrictStatus As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents cmbPANRestrict As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl78 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkAutoScheduler As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkTabbedFormView As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkbankpennydrop As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkwelcome As DevExpress.XtraEditors.CheckEdit

    Private Event ParameterChanged As ParameterChangedEventHandler
End Class
