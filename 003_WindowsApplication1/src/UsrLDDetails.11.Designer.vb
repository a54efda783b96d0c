Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents chkldportfoliomaintenance As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Chkldinstitutionalpagebreak As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldonesideon As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblldonesideon As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tablddetailsderandGenVI As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtldcashmarginaccount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpldspanxmlfile As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldcashmarginaccount As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grconldsegmentinformation As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwldsegmentinformation As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents leldbuytrades As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkchargeextraspanmargin As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldfinancialacdet As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpoptionsbrokerageon As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblbuytrades As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldsegmentinformation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grconldproductinformation As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwldproductinformation As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblldproductinformation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpmargincalculations As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldgeneraloption As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldinternettradingoptions As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents chkenablewriterbrokerage As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ntxtvarmarginpercentage As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpbrokerage As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem38 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpvarmarginpercentage As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblvarmarginpercentage As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcarryforwardbrokerage As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpderivativesoption As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblcarryforwardbrokerage As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkfutureccontractwisebrokerage As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkoptionscontractwisebrokerage As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem41 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkexasapplydelbrokerage As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem42 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkstorenetrateinfourdigit As DevExpress.XtraEditors.CheckEdit
End Class
