Partial Class frmidbiteamleaderdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents lblMICRCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBranchName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtBranchName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAccountNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBankName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAccountNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBankName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents chkSendSMS As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblEmailId As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtEmailID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblMobileNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtMobileNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFaxNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblContactPerson As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPhonenumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtContactPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFaxnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPhonenumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit

    Private Event FormEvent1 As FormEvent1Handler
    Private Event FormEvent2 As FormEvent2Handler
    Private Event FormEvent3 As FormEvent3Handler
    Private Event FormEvent4 As FormEvent4Handler
    Private Event FormEvent5 As FormEvent5Handler
    Private Event FormEvent6 As FormEvent6Handler
    Private Event FormEvent7 As FormEvent7Handler
    Private Event FormEvent8 As FormEvent8Handler
End Class
