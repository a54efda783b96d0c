Partial Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblAccountNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBankName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAccountNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBankName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMICRCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblMICRCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkEmployee As DevExpress.XtraEditors.CheckEdit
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
    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit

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
    Friend WithEvents GrpTeamLeaderAgentInfo As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtNORBENOBranchName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leBranchCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtNORBENOCityName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leCityCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblBranchCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCityCode As DevExpress.XtraEditors.LabelControl
    Private WithEvents ctxtTeamleaderagentname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblDSACode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtTeamleaderagentcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController

    Friend WithEvents Imgidbiteamleaderagentmast As DevExpress.Utils.ImageCollection
    Friend WithEvents ctxtNORBENOAgentname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leAgentCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblAgentCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtPanNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ctxtNORBENORegionName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leRegionCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblRegionCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GrpBankDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblBranchName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtBranchName As DevExpress.XtraEditors.TextEdit
End Class
