Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents grVwdpdetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ctxtbeneficiaryac As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtonesidebrokerage As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblonesidebrokerage As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpDpDetailsgrid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldlatepayments As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldDPDetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblbeneficiaryac As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtchargestampcharges As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtchargeturnovertax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtminpledgecost As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblchargeTT As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblchargestampcharges As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldcostdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblminpledgecost As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtdpid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtdpcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfoturnoverbrokerage As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtturnoverbrokerage As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtchargestttaxes As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtdeliverybrokerage As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtchargeothercharges As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblchargeothercharges As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldeliverybrokerage As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblturnoverbrokerage As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblfoturnoverbrokerage As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldpcode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldpID As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblchargestttaxes As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtminpledgecostperc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtmindebitcostperc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtmindebitcost As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtinterestrate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblinterestrate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblmindebitcost As DevExpress.XtraLayout.LayoutControlItem
End Class
