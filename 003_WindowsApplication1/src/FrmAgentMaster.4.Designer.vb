Partial Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Data Entry Support Variable For CodeGen.... "


#Region " Events Based on UDT "

    Private Event ToClearUDTTextEdits As ToClearUDTTextEditsEventHandler

#End Region

#End Region


    Private WithEvents ctxtAgentFirstName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAgentPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LblcFirstName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblcMobilenumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblcPinCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblcPermenantEmailId As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblcPermenantTeleNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblcPermenantState As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblcPermenantCity As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblcPermenantAddress As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblcLastName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblcMiddleName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents blcCorrespondenceEmail As DevExpress.XtraEditors.LabelControl
    Friend WithEvents blcCorrespondenceState As DevExpress.XtraEditors.LabelControl
    Friend WithEvents blcCorrespondenceCity As DevExpress.XtraEditors.LabelControl
    Friend WithEvents blcCorrespondenceAddress As DevExpress.XtraEditors.LabelControl
    Friend WithEvents blcCorrespondencePinCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcIssueDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcZone As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcBranch As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDateofBirth As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcSMName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcSMCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcAddressProof As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcPANNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAccountType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcBankAccount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcBankBranch As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcBankName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgNORBENOAgentMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents leSmCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents dtxtDateofBirth As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtxtIsueDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leCorrState As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leCorrCity As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainmenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar

End Class
