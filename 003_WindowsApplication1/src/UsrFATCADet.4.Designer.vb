Partial Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents LayoutControlItem585 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem586 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem587 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem588 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtFatcaTaxPayID2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxPayID3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxPayID4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem168 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Reporejdate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents tabFatcaDetails As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroupfatca As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup51 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtfatcaFHcountrycode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfatcaFHBirthCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfatcaSHcountrycode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfatcaPOAcountrycode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfatcaPOABirthCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfatcaSHBirthCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfatcaTHcountrycode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfatcaTHBirthCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfatcaGuarcountrycode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfatcaGuarBirthCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxpay1remark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxpay2remark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxpay3remark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxpay4remark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lefatcaSHCountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefatcaTHCountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefatcaTHNationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefatcaSHNationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefatcaGuarNationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefatcaPOANationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefatcaPOACountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefatcaGuarCountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leTaxPayReason1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leTaxPayReason2 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leTaxPayReason3 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leTaxPayReason4 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpCRSDeclaration As DevExpress.XtraEditors.DateEdit
    Friend WithEvents chkFatcaUSResident As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSHFatcaUSResident As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSHFatcaUSPermResident As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSHFatcaUSCitizen As DevExpress.XtraEditors.CheckEdit
End Class
