Partial Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LDBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents imgReferenceMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtkra1PlaceofBirth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lefhkraAnnualIncome As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefhkraMaritalstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefhkrapoliticalconn As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefhkradocsubmproof As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtfhkraIPVOrgname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfhkraIPVDesignation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfhkraIPVPersonname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpfhkraipvdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtfhkraoccupationother As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lefhkraresstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefhkrapanID As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefhkrapanexempted As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefhkrapancategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefhkraothernationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpfhkranetworthdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ntxtfhkranetworth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfhkracomstatuscommotherdet As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpfhkracommencementdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lefhkrapfrstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtfhkrapfrstateother As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lefhkrapfrcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtfhkraPFRrefid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lefhkracorraddresscountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtfhkracorrstateother As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lefhkracorraddressstate As DevExpress.XtraEditors.LookUpEdit

End Class
