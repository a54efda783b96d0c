Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControlItem86 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem87 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem88 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepositoryItemCheckEdit55 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit56 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit57 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit58 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit59 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LayoutControl5 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtldshguarname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkld2nmguardsameaspermanan As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk2ldnmguardsameascorres As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlGroup18 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem91 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem31 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem92 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem94 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl4 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtldshnomname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkld2nmsameaspermanan As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkld2nmsameascorresp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlGroup16 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem89 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem30 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem90 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem93 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldshguarsharper As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguarrelid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguaremail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguarvid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguaruid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguarfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguarpager As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguartel1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguartel2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguartel3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguarmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpshguardob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtldshguarpin As DevExpress.XtraEditors.TextEdit
End Class
