Partial Class frmInstitutionalClient
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Chkldinstitutionalpagebreak As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem42 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents chkldSTTtax As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem42 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem41 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpbrokerageoptions As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup12 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup10 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtfoturnoverbrokerage As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtdeliverybrokerage As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtturnoverbrokerage As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtonesidebrokerage As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem43 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem45 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem44 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblonesidebrokerage As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lbldeliverybrokerage As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lblturnoverbrokerage As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lblfoturnoverbrokerage As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem46 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem47 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents grcroundoffstamp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcstampincdec As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grconCROUNDOFFSTAMP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grconCSTAMPINCDEC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkInclusivegst As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleLabelItem43 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem48 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn

    Private Event FormNotification1 As FormNotificationHandler1
    Private Event FormNotification2 As FormNotificationHandler2
    Private Event FormNotification3 As FormNotificationHandler3
    Private Event FormNotification4 As FormNotificationHandler4
End Class
