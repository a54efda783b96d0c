Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControlItem127 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem132 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem133 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem134 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem135 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem136 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem137 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem141 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepositoryItemCheckEdit60 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents EmptySpaceItem32 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents RepositoryItemCheckEdit61 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit62 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit63 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit64 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit65 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit66 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit67 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit68 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit69 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit70 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ctxtldthguarsharepercentage As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarrelid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguaremail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarvid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguaruid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarpager As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguartel3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguartel1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguartel2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leldthguarstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpldthguardob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtldthguarcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarcountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguaradd3 As DevExpress.XtraEditors.TextEdit
End Class
