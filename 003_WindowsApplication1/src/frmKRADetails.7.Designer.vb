Imports DevExpress.XtraEditors

Partial Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtthkraresidence As TextEdit
    Friend WithEvents ctxtthkraofficeno As TextEdit
    Friend WithEvents ctxtthkramobile As TextEdit
    Friend WithEvents lethkraipvflag As LookUpEdit
    Friend WithEvents ctxtthkrafaxno As TextEdit
    Friend WithEvents ctxtthkraregno As TextEdit
    Friend WithEvents lethkraresproof As LookUpEdit
    Friend WithEvents ddpthkranetworthdt As DateEdit
    Friend WithEvents lethkraoccupation As LookUpEdit
    Friend WithEvents lethkraresstatus As LookUpEdit
    Friend WithEvents ntxtthkranetworth As TextEdit
    Friend WithEvents lethkranationality As LookUpEdit
    Friend WithEvents lethkrapfraddproof As LookUpEdit
    Friend WithEvents lethkracorraddproof As LookUpEdit
    Friend WithEvents LayoutControlGroup27 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup28 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem94 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem97 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem105 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem113 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem127 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem128 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup29 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem95 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem129 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem130 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem131 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem132 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem133 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup30 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem96 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem134 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem135 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup31 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem93 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup32 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem98 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem101 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup33 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem99 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem102 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup34 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem104 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem108 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem109 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem110 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem111 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem112 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup35 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem114 As DevExpress.XtraLayout.LayoutControlItem

End Class
