Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtlduserdefinedremarks As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbllduserdefinedremarks As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldstateoforigin As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldoccupation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblldoccupation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldstateoforigin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents imgNORBENOAgentMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents repochkld1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtldteleserviceprovider As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldtelephonebillno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldeleserviceprovider As DevExpress.XtraEditors.TextEdit
    Friend WithEvents tbpagelduccdocuments As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grplduccelectricitydetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblelectricityserviceprovider As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grplducctelephonedetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lbltelephonebillno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblteleserviceprovider As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldsocietyname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldsocietyname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grplduccgasservicedetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ddpelectricitybilldt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtldgasserviceprovider As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblelectricitybilldt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldgasserviceprovider As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldregdleaseno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblregdleaseno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldsctymainbillno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldsalesagreementno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldregdleaseplace As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblsalesagreementno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldsctymainbillno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grplduccregdleasedetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblregdleaseplace As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldsaleagreementplace As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grplduccsalesagreementdet As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldsaleagreementplace As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grplduccsctymaindetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtldelectricitybillno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblelectricitybillno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldsaleagreementdt As DevExpress.XtraEditors.DateEdit

End Class
