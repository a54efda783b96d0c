Partial Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents chkNSDLAddressFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkNSDLForeignAddFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldEmailVerifyFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldMobileVerifyFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpEmailMobileFamily As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl66 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl65 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkldFamilyFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents leldmobilefamily As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldEmailFamily As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl67 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl75 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkGenSameasCorresp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chksameascorreaddrflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chksameascorreaddrflagcdsl As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chknsdlforcorrsameasperm As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chknsdlforcorrsameascorre As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chknsdladdresssameaspermanent As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chknsdladdresssameascorre As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl76 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkcdslsameasldcontact As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GroupControl9 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl77 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lefhkraAnnualIncome As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkldOtherDetailsFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldeconfirmation As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl78 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ddpfhkranetworthdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl80 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkcdslallwsms As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkPANwiseUpdate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl81 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lePANClientDetails As CCMSearchLookupEdit
    Friend WithEvents SearchLookupEditView As CCMSearchLookupEditView
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents pnlPANWiseModify As DevExpress.XtraEditors.PanelControl
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit7 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit8 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit9 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit10 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit11 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit12 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

End Class
