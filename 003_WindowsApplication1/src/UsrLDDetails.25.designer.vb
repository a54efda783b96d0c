Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents leldshstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpldshdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblldshdob As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshstate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshcity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldshtelephone3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldshtelephone3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem118 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents leldshmaritalstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldshgender As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblldshgender As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldshmaritalstatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldshnationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblldshnationality As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldthpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthrelation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpldthdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldthname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthrelation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthpan As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldthaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthprefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldthprefix As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthaddress1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldthcountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldthaddress2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthaddress3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldthcountry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem226 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldthpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldthpin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldthmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthtel3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthtel2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthtel1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldthtelephone1 As DevExpress.XtraLayout.LayoutControlItem
End Class
