Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTabbedMdi
Imports DevExpress.Utils
Imports DevExpress.XtraLayout

Partial Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControlItem74 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem75 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem76 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem77 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem78 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup24 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup25 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem86 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem87 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup26 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem50 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem89 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem90 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem91 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem92 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl4 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtthkraadharno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lethkraothernationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lethkrapfrcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lethkrapfrstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtthkrapfrrefid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthkrapfrstateother As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpthkrapfraddproofdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lethkracorrcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtthkracorrstateother As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lethkracorrstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpthkracorraddproofdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtthkracorrrefid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthkraIPVOrgname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthkraIPVDesignation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthkraIPVPersonname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lethkrapanid As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lethkrapanexmpcateg As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lethkrapanexempted As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtkra3PlaceofBirth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lethkrapoliticalconn As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lethkramaritalstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lethkradocsubproof As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lethkraannualincome As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lethkragender As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtthkraisdno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthkrastdno As DevExpress.XtraEditors.TextEdit
End Class
