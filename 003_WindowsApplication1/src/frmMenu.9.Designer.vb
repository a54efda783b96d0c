Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuldproduct As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuexptokra As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnukraexportincdslformat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnukraexportinnsdlformat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUserMenuSetting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuuserrole As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldcompany As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldHOBranch As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuIpMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuctclbranchcode As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuIpandBranchMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuexchangecreation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuAccountGroup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnubooktypesetup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnubranchctclmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptutipoa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptutisa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutirpt7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuIMPKRA As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptkra As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptageing As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents clverifyforretransm As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuAuditDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuImpdpb9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuMailmerge As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBrokslabverify As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuBrokslabtransmit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnulookandfeel As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnucltransmitbrokmodification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuclverifyforbrokmodification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldclbrokchange As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnulookandfeel1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnulookandfeel2 As DevExpress.XtraBars.BarLinkContainerItem
End Class
