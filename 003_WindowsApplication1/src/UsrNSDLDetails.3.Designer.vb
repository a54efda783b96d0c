Partial Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents lensdlcategorysubtype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblnsdlcategorysubtype As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlbranch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlbranch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlfamily As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlfamily As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chknsdladdresssameascorre As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem122 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chknsdlinstructionflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem123 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtnsdlnoofsigns As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlnoofsigns As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlbpid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlbpid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chknsdladdresssameaspermanent As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem126 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chknsdlsmsflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem127 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlbankcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlbankcity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlbankpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlbankpin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabnsdlsecondarydetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtnsdlthcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpnsdlshdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtnsdlshcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlshcity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlshname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlshname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlshpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlshmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlshpan As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlshemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlshmobile As DevExpress.XtraLayout.LayoutControlItem
End Class
