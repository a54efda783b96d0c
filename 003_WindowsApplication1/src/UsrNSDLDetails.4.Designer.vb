Partial Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents lblnsdlshemail As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlshfatherhusband As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlshfatherhusband As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlshnoofauthsign As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlshnoofauthsign As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chknsdlshaddrsameascorre As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem94 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chknsdlshaddrsameaspermnt As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem95 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlshaddr1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlshaddr1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlshaddr2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlshaddr2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlshaddr3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlshaddr3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlshmapin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlshmapin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpnsdlshdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblnsdlshdob As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chknsdlshsmsflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem101 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem54 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtnsdlthname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlthpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlthmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlthemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlthfatherhusband As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlthnoofauthsign As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlthaddr1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlthaddr2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chknsdlthaddrsameascorre As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ddpnsdlthdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtnsdlthaddr3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpnsdlthdetails As DevExpress.XtraLayout.LayoutControlGroup
End Class
