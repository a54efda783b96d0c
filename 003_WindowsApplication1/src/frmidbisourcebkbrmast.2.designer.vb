Partial Class frmidbisourcebkbrmast
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents leBankCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtContactPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit

        '---System_GroupControl---
        Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl

        '---System_LabelControl---
        Friend WithEvents lblFax As DevExpress.XtraEditors.LabelControl

        '---System_LabelControl---
        Friend WithEvents lblContactPerson As DevExpress.XtraEditors.LabelControl

        '---System_LabelControl---
        Friend WithEvents lblPhone As DevExpress.XtraEditors.LabelControl

        '---System_TextBox---
        Friend WithEvents ctxtFaxNumber As DevExpress.XtraEditors.TextEdit

        '---System_TextBox---
        Friend WithEvents ctxtPhonenumber As DevExpress.XtraEditors.TextEdit

        '---System_GroupControl---
        Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl

        '---System_LabelControl---
        Friend WithEvents lblPinCode As DevExpress.XtraEditors.LabelControl

        '---System_LabelControl---
        Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl

        '---System_LabelControl---
        Friend WithEvents lblState As DevExpress.XtraEditors.LabelControl

        '---System_LabelControl---
        Friend WithEvents lblCity As DevExpress.XtraEditors.LabelControl

        '---System_LabelControl---
        Friend WithEvents lblAddress As DevExpress.XtraEditors.LabelControl

        '---System_TextBox---
        Friend WithEvents ctxtPincode As DevExpress.XtraEditors.TextEdit

        '---System_TextBox---
        Friend WithEvents ctxtCountry As DevExpress.XtraEditors.TextEdit

        '---System_TextBox---
        Friend WithEvents ctxtAddress3 As DevExpress.XtraEditors.TextEdit

        '---System_TextBox---
        Friend WithEvents ctxtAddress2 As DevExpress.XtraEditors.TextEdit

        '---System_TextBox---
        Friend WithEvents ctxtAddress1 As DevExpress.XtraEditors.TextEdit

        '---System_GroupControl---
        Friend WithEvents GrpAgentMaster As DevExpress.XtraEditors.GroupControl

        '---System_LabelControl---
        Friend WithEvents lblCityCode As DevExpress.XtraEditors.LabelControl

        '---System_LabelControl---
        Friend WithEvents lblRegionCode As DevExpress.XtraEditors.LabelControl

        '---System_LabelControl---
        Friend WithEvents LblName As DevExpress.XtraEditors.LabelControl

        '---System_TextBox---
    Private WithEvents ctxtSbkbrname As DevExpress.XtraEditors.TextEdit

        '---System_LabelControl---
        Friend WithEvents lblCode As DevExpress.XtraEditors.LabelControl

        '---System_TextBox---
    Friend WithEvents ctxtSbkbrCode As DevExpress.XtraEditors.TextEdit

        '---System_LabelControl---
        Friend WithEvents lblBankCode As DevExpress.XtraEditors.LabelControl

        '---System_ErrorProvide
        Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider

        '---System_ErrorProvide
        Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider

        '---System_StyleControll_Text---
        Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController

        '---System_StyleControll_Label---
        Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController

        '--System_ImageCollection---
        Friend WithEvents imgNORBENOSourceBankBranchMaster As DevExpress.Utils.ImageCollection

        '---DEvexpress_Docking---
        Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl

        '---DEvexpress_Docking---
        Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl

        '---DEvexpress_Docking---
        Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl

        '---DEvexpress_Docking---
        Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl

        '---DEvexpress_BarManager---
        Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager

        '--DeveXpress_Bar---
        Friend WithEvents Bar1 As DevExpress.XtraBars.Bar

        '---Devexpress_Datanavi---
        Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator

    Friend WithEvents ctxtCityName As DevExpress.XtraEditors.TextEdit

    Friend WithEvents leCityCode As DevExpress.XtraEditors.LookUpEdit

    Friend WithEvents ctxtRegionName As DevExpress.XtraEditors.TextEdit

    Friend WithEvents leRegionCode As DevExpress.XtraEditors.LookUpEdit

    Friend WithEvents ctxtBankName As DevExpress.XtraEditors.TextEdit
End Class
