Partial Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtnsdlmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlmobile As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdladdress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdladdress2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdladdress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdladdress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdladdress1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnsdladdress3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlcity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdltelephone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdltelephone As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlbankacnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlbankacnumber As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlbankname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlfax As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnsdlbankname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlbankaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlbankaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlbankaddress1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnsdlbankaddress3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lensdlbankactype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtnsdlbankaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlbankaddress2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnsdlbankactype As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlmapinid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpnsdlotherdetails2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblnsdlmapinid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlchangereason As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlchangereason As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lensdlcategorytype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblnsdlcategorytype As DevExpress.XtraLayout.LayoutControlItem
End Class
