Partial Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents EmptySpaceItem36 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem71 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem44 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ddppmsdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lepmstitle As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGrpPMS As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem96 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem95 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtpmsfname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpmsaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpmslname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpmsmname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem105 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem104 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem101 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem100 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lepmscountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem108 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtpmsemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem112 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtpmsdata5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem119 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtpmsaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpmsaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpmsstate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpmscity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem97 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem99 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem98 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem109 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtpmspin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpmsisd As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpmsMobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpmsFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem110 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem111 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem113 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem114 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtpmspan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPmsaadhar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpmsitcircle As DevExpress.XtraEditors.TextEdit
End Class
