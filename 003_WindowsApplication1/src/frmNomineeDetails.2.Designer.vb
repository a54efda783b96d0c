Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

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
    Friend WithEvents leldshstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpldshdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblldshdob As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshstate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshcity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldshtelephone3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldshtelephone3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldshmaritalstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldshgender As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblldshgender As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshmaritalstatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldshnationality As DevExpress.XtraEditors.LookUpEdit
End Class
