Imports DevExpress.XtraLayout

Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ntxtturnovermarginper As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtmarktomarket As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtnetexposure As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtturnoverlimit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtturnovertimes As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtchargevolatilitymargininbill As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtchargedailymargininbill As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshowbadlaseperately As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshowmarginseperately As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblshowmarginseperately As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblshowbadlaseperately As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblchargedailymargininbill As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblchargevolatilitymargininbill As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblturnoverlimit As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnetexposure As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblmarktomarket As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblturnovermargenper As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnetmarginperc As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnetworth As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblturnovertimes As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblfinancialmarginac As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblprintbill As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grcolexchange As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolprintcont As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolscripcont As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolordercont As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoltradingcont As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolmarket4digit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolnet4digit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolbrok2digit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolbrokid As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolincmarket As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolincnet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolinclstt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolinclservtax As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolinclstamp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolincltt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tablddetailsgenoptII As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtchargeservicetax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtgraceperiod As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpldtaxes As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblchargeST As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpbrokerageoptions As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblgraceperiod As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConDpDetails As DevExpress.XtraGrid.GridControl
End Class
