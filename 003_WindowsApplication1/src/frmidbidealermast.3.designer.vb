Partial Class frmidbidealermast
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtMICRCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblMICRCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBranchName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtBranchName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAccountNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBankName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAccountNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBankName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents ctxtFaxnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkSendSMS As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblEmailId As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtEmailID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblMobileNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtMobileNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFaxNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblContactPerson As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPhonenumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtContactPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPhonenumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator

    Private Event FormEvent1 As FormEventHandler1
    Private Event FormEvent2 As FormEventHandler2
    Private Event FormEvent3 As FormEventHandler3
    Private Event FormEvent4 As FormEventHandler4
    Private Event FormEvent5 As FormEventHandler5
    Private Event FormEvent6 As FormEventHandler6
    Private Event FormEvent7 As FormEventHandler7
    Private Event FormEvent8 As FormEventHandler8
End Class
