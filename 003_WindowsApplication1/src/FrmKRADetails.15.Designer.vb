Partial Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtckgurIPVBranch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpckgurkycDeclarationDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents leckgurkraAcHolderTypeFlag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leckgurCountryofIncorporation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leckgurAcHolderType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leckgurAcTypeCentralKyc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leckgurCountryofResidence As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leckgurPermanentAddressType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leckgurCorrAddressType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leckgurIdentificationType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtckgurTaxIdNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leckgurTINIssuingCountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leckgurRiskCategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtckgurDeclarationplace As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leckgurFatherSpouseFlag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leckgurFatherSpousePrefix As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtckgurkrafathername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtckgurGenmothername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtckgurIPVEMPCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroupfatca As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup46 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup49 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblckgurIPVBranch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurkycDeclarationDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem261 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurCountryofIncorporation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurAcHolderType As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurAcTypeCentralKyc As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurCountryofResidence As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurPermanentAddressType As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurCorrAddressType As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurIdentificationType As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurTaxIdNumber As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurTINIssuingCountry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurRiskCategory As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurDeclarationplace As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurFatherSpouseFlag As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurfathername As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurkrafathername As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurmothermaidenname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckgurIPVEMPCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem335 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem826 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup71 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblckpoaIPVBranch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckpoakycDeclarationDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckpoakraAcHolderTypeFlag As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckpoaCountryofIncorporation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckpoaAcHolderType As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckpoaAcTypeCentralKyc As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckpoaCountryofResidence As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblckpoaPermanentAddressType As DevExpress.XtraLayout.LayoutControlItem

End Class
