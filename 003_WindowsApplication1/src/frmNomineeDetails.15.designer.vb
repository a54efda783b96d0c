Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtldnomineepin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineetel3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineemobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineepager As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineepan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineecountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineetel2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineetel1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineefax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomineecity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomuid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnomineename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnomineeaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnomineeaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnomineeaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl59 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdl1stnomshareper As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl1stnomaadhaarid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl1stnompan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chknsdlnomineeminor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtnsdl1stnomnemailid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpnsdlnomineeDOB As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtnsdl1stnomntelno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnomineecity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlnomineepin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl1stnomnmobileno As DevExpress.XtraEditors.TextEdit
End Class
