Partial Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtcdslpoaid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslpoaid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpcdslotherdetails1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtcdslinternalref As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslintref As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslclstatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslclstatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslmandatoryphone As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslmandatoryphone As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslbranchname As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdslfamilycode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslfamilyname As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdslfatherhusbandname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslfatherhusbandname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslsuffix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslsuffix As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkcdsldeletepoa As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem39 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdsldivibankacnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdsldivibankacnumber As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpcdsldivibankdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtcdsldivibankmicr As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdsldivibankmicr As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdsldivibankactype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdsldivibankactype As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslcurrency As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslcurrency As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdsldividendflag As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdsldividendflag As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslgeocode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grpcdslotherdetails2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblcdslgeocode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpcdslfrequencydetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtcdsldivibankid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdsldivibankid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslbillingfrequency As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslbillingfrequency As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdsldivibankecsflag As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdsldivibankecsflag As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslstatementfrequency As DevExpress.XtraEditors.LookUpEdit
End Class
