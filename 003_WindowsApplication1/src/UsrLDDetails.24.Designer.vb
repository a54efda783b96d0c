Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtldshaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpldshdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldshname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshrelation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshaddress3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldshpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshprefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshcountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldshprefix As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshpan As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshaddress1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshcountry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshaddress2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshpin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldshtelephone2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldshmobile As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshtelephone2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldshpager As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshtelephone1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldshfax As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshtelephone1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshpager As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldshcity As DevExpress.XtraEditors.LookUpEdit
End Class
