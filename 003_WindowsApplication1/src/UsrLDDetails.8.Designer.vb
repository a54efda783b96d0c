Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents lbldelivery3per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblfutures3per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbloptions3per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtoptions3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtfutures3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtdelivery3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbldelivery3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblfutures3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbloptions3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldsubbrokerdetailes4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lefutures4per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leoptions4per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ledelivery4per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lejobbing4per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ntxtoptions4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtfutures4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtdelivery4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtjobbing4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbljobbing4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldelivery4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblfutures4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbloptions4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbljobbing4per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldelivery4per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblfutures4per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbloptions4per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldsubcode3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtsubcode2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtsubcode1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldsubcode1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldsubcode3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldsubcode2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldsubcode4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldsubcode4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblsubbroker2name As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblsubbroker4name As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblsubbroker3name As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labelsubbroker4name As DevExpress.XtraLayout.LayoutControlItem
End Class
