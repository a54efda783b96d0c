Partial Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents tbPage As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblsubbrokvaliddt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabcdsldetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lecdsldpid As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslbrcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslcustsubstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslbranchcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpcdslcategoryinformation As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ddpcdslaccountclosingdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtcdslconfwaived As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpcdslaccountopeningdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblcdslcustsubstatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslcustcategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cTxtcdsltitle As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslboid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslcustcategory As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslcuststatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslnationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdsleducation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdsloccupation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents tbpagecdsldetails As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents tabcdslmandatoryinformation As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblcdsloccupation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdsleducation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslnationality As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpcdslIDinformation As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblcdsldpid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslboid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdsltitle As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslsex As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslstaffrelative As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslstaffrelative As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslsex As DevExpress.XtraLayout.LayoutControlItem
End Class
