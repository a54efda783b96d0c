Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtnBalAbsLimitForIncap As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnUtilAbsLimitForIncap As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnPctLimitForIncap As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnAbsLimitForIncap As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem330 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem332 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem333 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem338 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grconldguar As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwldguar As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grconldnom As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwldnom As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents tabaddnom As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents tabldaddnom As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem339 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabldguardadd As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem340 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepositoryItemCheckEdit369 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit370 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit371 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit372 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents lecdslholderincap As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem331 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem48 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem49 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents RepositoryItemCheckEdit373 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit374 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit375 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit376 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ctxtcdslnomno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem341 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepositoryItemCheckEdit377 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit378 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit379 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit380 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit381 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit382 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit383 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents Tabnsdlincap As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControl8 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup17 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem327 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepositoryItemCheckEdit384 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ctxtnsdlnomno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnAbsLimitForIncap As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnPctLimitForIncap As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnUtilAbsLimitForIncap As DevExpress.XtraEditors.TextEdit
End Class
