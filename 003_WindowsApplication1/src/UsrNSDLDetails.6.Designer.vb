Partial Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents lblnsdlforeignaddress1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlforeignaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlforeignaddress2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlforeignaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlforeignddress3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlnmguardiancity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlnmguardiancity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlforeignpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlforeignpin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlforeignfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlforeignfax As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpnsdlnmguardiandetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtnsdlforeignphone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlforeignphone As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlnomineepin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlnomineepin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlnmguardianname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlnmguardianname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlnmguardianaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlnmguardianaddress1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlnmguardianaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlnmguardianaddress2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlnmguardianaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlnmguardianaddress3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents imgnsdlbosign As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lblnsdlbosign As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpnsdlnomineeDOB As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblnsdlnomineeDOB As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chknsdlnmaddrascorre As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem113 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chknsdlnmaddraspermnt As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem115 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chknsdlnomineeminor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem116 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chknsdlnmguardaddrascorre As DevExpress.XtraEditors.CheckEdit
End Class
