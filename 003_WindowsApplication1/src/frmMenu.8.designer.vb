Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnunsdlcomp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldzonal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mainmenubar As DevExpress.XtraBars.Bar
    Friend WithEvents mnuletters As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnumodificationLet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCDSLCharges As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldregion As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldteamleader As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnulddealer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldbranchmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldbankmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnunsdlcharges As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuwatermark As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuOptWriterBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldfamily As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucytevoaudit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucheckupdates As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldglobalmodification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuaddmodifylet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSMSSetting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuAddressMast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSendSMS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptduplicateentry As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnurptduplicatemobile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptduplicateemail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuforminventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRptInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSetupAccounts As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuRptRENRIZALet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuExtraChargeMast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuTerminalBrok As DevExpress.XtraBars.BarButtonItem
End Class
