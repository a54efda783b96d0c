Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ddpnsdlnmguardianDOB As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtnsdl1stguaremailid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnmguardiancity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnmguardianpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl1stguartelno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl1stguarmobileno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardianname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardianaddr1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardiancountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardianaddr3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardianaddr2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpldguardiandob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtldguardianprefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardianpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leldguardianstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtldguardianpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardianmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardianfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardianpager As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardiantel2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardiantel3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardiantel1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguardiancity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguruid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl3rdnomname As DevExpress.XtraEditors.TextEdit
End Class
