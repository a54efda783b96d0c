Partial Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents stcTextcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents stcLabelcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents BrMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents brToolBar As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents TabMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpagBasicDetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tbpagBankDetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ctxtcChequeName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAcName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblLdUserName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAcCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leAccountType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkRestrict As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtAcPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leState As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtPinCode As DevExpress.XtraEditors.TextEdit
End Class
