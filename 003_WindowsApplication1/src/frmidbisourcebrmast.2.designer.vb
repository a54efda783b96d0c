Partial Class frmidbisourcebrmast
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit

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
    Friend WithEvents ctxtSbrCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblSourceBankBranchCode As DevExpress.XtraEditors.LabelControl
    Private WithEvents ctxtSbrname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcSourceBankBranchName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRegionCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCityCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GrpSourceBranchInformation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GrpContactDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblFaxNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblContactPerson As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPhonenumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtContactPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFaxnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPhonenumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgNORBENOSourceBranchMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ctxtRegionName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leRegionCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leCityCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtCityName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit
End Class
