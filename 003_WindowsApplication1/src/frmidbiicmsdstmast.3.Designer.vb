Partial Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents GrpAddressDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblPincode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCountry As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblState As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCityname As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAddressDetails As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress1 As DevExpress.XtraEditors.TextEdit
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

    Private Event FormNotification1 As FormNotification1Handler
    Private Event FormNotification2 As FormNotification2Handler
    Private Event FormNotification3 As FormNotification3Handler
    Private Event FormNotification4 As FormNotification4Handler
    Private Event FormNotification5 As FormNotification5Handler
    Private Event FormNotification6 As FormNotification6Handler

End Class
