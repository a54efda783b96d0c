Partial Class usrNomineeDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtNomAdd2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtNomineeFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtNomPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtNomResNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNomPan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNomCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNomCountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNomAdd3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNomAdd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNomName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNomRelation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpNomDOB As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ntxtNomMobNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtGuarAdd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit17 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGuarName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGuarPan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkIsMinor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpGuarDOB As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ntxtGuarFaxNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGuarCountry As DevExpress.XtraEditors.TextEdit
End Class
