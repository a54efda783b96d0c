Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnudocproofmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuidbisourcebank As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuidbisourcebankbranch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuidbisourcebranch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuidbiagentcategory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuuticitymast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutistatemaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuuticountrymaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnubractivation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnusetmenulevel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutibank As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutisubbrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutitaxsubstatus As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Cmdlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuClientUnverify As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuClientRetransmit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbOptions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents brStItemDevelopedBy As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stBarAddress As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents tmScrollAddress As System.Windows.Forms.Timer
    Friend WithEvents stBarCurDate As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stBarCurTime As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stBarCaps As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents stBarNum As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stBarVerCaption As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stBarCurVersion As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents lblCompanyAddress As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnCntrlAddress As DevExpress.XtraEditors.PanelControl
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents PicApexLogo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PnlCntrApexlogo As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblapexMoto As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PnlApexMoto As DevExpress.XtraEditors.PanelControl
    Friend WithEvents mnujrgschmmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents menuclquery As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Clientinfoforretransmit As DevExpress.XtraBars.BarButtonItem
End Class
