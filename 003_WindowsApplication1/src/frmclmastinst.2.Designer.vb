Partial Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtMCXCash As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBseFoCustodian As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsecustodian As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtbsecustodian As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcontractheaderline5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcontractheaderline4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcontractheaderline3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcontractheaderline2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcontractheaderline1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtSEBIregistration As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxt6A7Ataxesinclusive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxt6A7Abankcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldcustodiansebi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldfundsmanagercode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldclientexchangecode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leldstpprovider As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkldOthercharges As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldStampcharges As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldTurnovertax As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldServicetax As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldWarehousingclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldFiiclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldInstitutaionalclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Ctxtdisplayowncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldClientname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leldfirmname As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem43 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem45 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem8 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlGroup8 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
End Class
