Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtnsdl2ndnomaadhaarid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomnemailid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnompan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpnsdl2ndminornomdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtnsdl2ndnomaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomshareper As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chknsdl2ndnomminorflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtnsdl2ndnomaddress4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomntelno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnompincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomnmobileno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomguarname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndguaraddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndguaraddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndguaraddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndguaraddress4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndguarpincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndguaremailid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndguartelno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndguarmobileno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnmguardianname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnmguardianaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnmguardianaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnmguardianaddress3 As DevExpress.XtraEditors.TextEdit
End Class
