Partial Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ddpgendob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblgendob As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem108 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Btngenepanverify As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem143 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkalbkclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem338 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn320 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn303 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ctxtcdslldcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem343 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldIVRCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup10 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem344 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup11 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents RadioGroup1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControlItem364 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup13 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem365 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem366 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents RepositoryItemDateEdit11 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents EmptySpaceItem157 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup45 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtSpanChargeCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCurDealerCode As DevExpress.XtraEditors.TextEdit

    Friend WithEvents Reporejdate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents LayoutControlGroupfatca As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents leFatherSpouseFlag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatherSpousePrefix As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem741 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem742 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepoLdspneditBrok1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents Repoldsubbrk As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepoLdspneditBrok2 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents DxValidationProvider2 As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents leservicebranch As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtgstnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblgstno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblservicebranch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtGenfirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkInstitutionClient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents chkGenclminorflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkNomineeObtain As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkNomineeOptout As DevExpress.XtraEditors.CheckEdit
End Class
