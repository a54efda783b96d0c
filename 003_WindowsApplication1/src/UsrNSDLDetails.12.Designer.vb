Partial Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtnsdl1stnomaadhaarid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl1stnompan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomaadhaarid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnompan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl3rdnomaadhaarid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl3rdnompan As DevExpress.XtraEditors.TextEdit


    Friend WithEvents ctxtnsdl2ndnomaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomaddress4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnompincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl3rdnomaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl3rdnomaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl3rdnomaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl3rdnomaddress4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl3rdnompincode As DevExpress.XtraEditors.TextEdit


    Friend WithEvents ctxtnsdl1stnomnmobileno As DevExpress.XtraEditors.TextEdit

    Friend WithEvents ctxtnsdl1stnomntelno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl1stnomnemailid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomnmobileno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomntelno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomnemailid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl3rdnomnmobileno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl3rdnomntelno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl3rdnomnemailid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnomguarname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl3rdnomguarname As DevExpress.XtraEditors.TextEdit
End Class
