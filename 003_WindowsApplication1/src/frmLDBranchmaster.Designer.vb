Partial Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents imgcollection As DevExpress.Utils.ImageCollection
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblbranchstatusactive As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkbranchstatusactive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lebranchcmsicici As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lebranchcmsscb As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lebranchcmsuti As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lebranchcmsciti As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lebranchcmshdfc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lebranchtype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lebranchcmsidbi As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leregionalcode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtbranchaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtbranchaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtbranchaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtmobileno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxttelephoneno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtipaddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtctclbranch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtctcldealercode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtftpdiretory As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtbranchcontactperson As DevExpress.XtraEditors.TextEdit
End Class
