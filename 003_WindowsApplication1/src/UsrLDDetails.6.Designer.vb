Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents chktaxesallincl As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblbilldelivery As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblsharesdelivery As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblprioritygrade As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldBSEForm6A7A As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkenablewapservices As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtnsecustodian As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcontheaderline5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcontheaderline4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcontheaderline3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcontheaderline2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnsecustodian As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcontheaderline2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcontheaderline3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcontheaderline4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcontheaderline5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chklienapplicable As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtincomiingno2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtincomiingno1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtreconfirmwappassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblincomiingno1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblincomiingno2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblreconfirmwappassword As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chknbfctransfer As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkbtstclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem11 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents chkenablecompanyreports As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem12 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents tablddetailsgenoptIV As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldsubbrokerdetailes1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ntxtfutures1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtdelivery1 As DevExpress.XtraEditors.TextEdit
End Class
