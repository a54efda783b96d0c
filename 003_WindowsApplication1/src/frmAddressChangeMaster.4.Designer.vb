Partial Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LabelControl90 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl91 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl92 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl94 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdlcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl95 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdlpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpnsdladdressdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LabelControl68 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdlmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl69 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl71 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdltelephone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl70 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl72 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdlforeignphone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlforeignfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl73 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl74 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lensdlforeignpreference As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtnsdlforeignaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlforeignaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlforeignaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdladdress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdladdress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdladdress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl8 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkcdslContactDetails As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl55 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdslperfax As DevExpress.XtraEditors.TextEdit
End Class
