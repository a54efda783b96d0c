Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents chkOnlineOrderBrokerage As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem73 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtBsecurrparticipant As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem76 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtNseCurrparticipant As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem77 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtldshnomname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem79 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem44 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents tbpgld2ndNomineedetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem78 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbpgld3rdnomineedetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtldshguarname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem81 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldshguarapan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshnompan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguaruid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshnomadd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguaradd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshnomadd2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguaradd2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshnomadd3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguaradd3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshnomcountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshnomtel1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem82 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem83 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem84 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem85 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem86 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem87 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem88 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem90 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem91 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem94 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem95 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem100 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldshnompager As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguarpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshguarcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem101 As DevExpress.XtraLayout.LayoutControlItem
End Class
