Partial Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtFatcaSHTaxPayID3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaSHTaxPayID4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaSHPlaceofBirth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leFatcaTHDataSource As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHAddressType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHIDProof1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHIDProof2 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHIDProof3 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHIDProof4 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHSourceWealth As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHFFIFlag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaNonIndFFiflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaFFiCategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaEntity As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaEntityCategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHExchangeList As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHUccCategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHTaxResidence1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHTaxResidence2 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHTaxResidence3 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHTaxResidence4 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHCorporateService As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtFatcaTHGIINNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaNonIndGIINNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leFatcaFatcalocalISICNo As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaFatcaglobalISICNo As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaCountryofReg As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTHTaxexemptcode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtFatcaTHNatureofBusiness As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTHTaxPayID2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTHTaxPayID3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTHTaxPayID4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTHPlaceofBirth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTHTaxPayID1 As DevExpress.XtraEditors.TextEdit
End Class
