' Declares part of the UsrLDDetails user control: fields for DevExpress check boxes, a text
' editor, four grids, their columns, and the layout items and group that place them. Each field is
' Friend, so code in the same assembly can reach it. Each is also WithEvents, so methods of the
' class can handle its events with Handles clauses. A field stays Nothing until it is assigned, so
' no handler or other code should touch it before then.
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' A CheckEdit holds its state in the Checked property and raises CheckedChanged when that
    ''' state changes.
    ''' </summary>
    Friend WithEvents chkldmarginalclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldarbitageclient As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' A LayoutControlItem places one control inside a layout; nothing in these declarations ties
    ''' items 65 and 66 to a particular control.
    ''' </summary>
    Friend WithEvents LayoutControlItem65 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem66 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldnonindividualcldesignation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldnonindividualcldesignation As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' The four GridControl fields are declared in pairs, some with a layout item next to them, and
    ''' each grid shows its rows through a view that the columns belong to.
    ''' </summary>
    Friend WithEvents grconldjobbingbrokerage As DevExpress.XtraGrid.GridControl
    Friend WithEvents grpldjobbingbrokerage As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grconlddeliverybrokerage As DevExpress.XtraGrid.GridControl
    Friend WithEvents grconldextrabrokerage As DevExpress.XtraGrid.GridControl
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grconldturnoverbrokerage As DevExpress.XtraGrid.GridControl
    Friend WithEvents grpldturnoverbrokerage As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Each column prefix (jobb, extra, deliv, turnover) declares seven columns in the same order:
    ''' exchg, booktype, a code column, validupto, proddesc, groupcode, prodcd. Only the jobb set
    ''' names its code column brokcode instead of chargecode, so code that matches the sets by name
    ''' must allow for that.
    ''' </summary>
    Friend WithEvents grcoljobbexchg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbbooktype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbbrokcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbvalidupto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbproddesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbgroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbprodcd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextraexchg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextrabooktype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextrachargecode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextravalidupto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextraproddesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextragroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextraprodcd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoldelivexchg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoldelivbooktype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoldelivchargecode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoldelivvalidupto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoldelivproddesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoldelivgroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoldelivprodcd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolturnoverexchg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolturnoverbooktype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolturnoverchargecode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolturnovervalidupto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolturnoverproddesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolturnovergroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolturnoverprodcd As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' This is the only LayoutControlGroup here; unlike an item, a group contains other layout
    ''' items rather than one control.
    ''' </summary>
    Friend WithEvents tablduserdefined As DevExpress.XtraLayout.LayoutControlGroup
End Class
