Partial Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LeAcType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents ddpshkraipvdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtshkraIPVOrgname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshkraIPVDesignation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshkraIPVPersonname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leshkrapanexmpcatg As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leshkrapanexemp As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtshkramobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshkraofficeno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshkraresno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshkrastdno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshkraisdno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leshkraresproof As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpshkranetworthdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtshkraadharno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leshkraothernationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leshkrapfrcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtshkrapfrstateother As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leshkrapfrstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpshkrapfraddproofdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents leshkracorrcountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtshkracorrstateother As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leshkracorrstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpshkracorraddproofdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents leshkraipvflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem61 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem63 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem64 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem65 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem66 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem67 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem68 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem69 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem70 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem71 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem72 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem73 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup23 As DevExpress.XtraLayout.LayoutControlGroup
End Class
