Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuEvlaliaWelcome As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuEditClCode As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnujrgJVTransfer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RptClientMasterAudittrail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRelogin As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCouriermast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tmidle As System.Windows.Forms.Timer
    Friend WithEvents mnuErrorLog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuformtracker As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuFormtrackerfordispatch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuFormtrackerforreceipt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutilityadmin As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuhelp As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuhelpupdates As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnulddefaultsetting As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuInOutMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldmasters As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnulddefaultfamilysetting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldBankModification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucytevo As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuJobBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuclscripbrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDelBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucarryBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuTurnoverBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuConScripBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldgeneralmasters As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuldrefmast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucdslmasters As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLFamily As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnunsdlmasters As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnunsdlbranch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnunsdlfamily As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLComp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLBranch As DevExpress.XtraBars.BarButtonItem
End Class
