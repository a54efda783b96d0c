Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtldguardianaddr2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leldguardianstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpldguardiandob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents tbpgldstholders As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldnmminor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkldnomineeminor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldpoliticalreln As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl120 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkldpoliticalexposdperson As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl119 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem205 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem206 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem207 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem208 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldguardianprefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents picldsign As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LayoutControlItem210 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblSubscriptionCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldnomineedetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldnomineename As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineedob As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineeprefix As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineeadd1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineeadd2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineeadd3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineestate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineepin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineetel3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineemobile As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineeminorflag As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineepager As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineeminor As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineerelation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineepan As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineecountry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineetel2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineetel1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnomineepanverify As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldmaritalstatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldotherdetails1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lbllduniqueid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldgender As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldpositionheld As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem68 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtldnomineefax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldnomineefax As DevExpress.XtraLayout.LayoutControlItem

End Class
