Partial Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents lblcdsl2ndnmguarReasoncode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdsl3rdnmguarReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdsl3rdnomReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdsl3rdnmguarstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdsl3rdnmstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslnmguarReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslnmguarstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslnomstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslnmguarstatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslnmguarReasoncode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslnomstatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslnomReasoncode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslthReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslshReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslshReasoncode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lblcdslthReasoncode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtcdslguarReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslguarstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslguarstatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslguarReasoncode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DxValidationProvider1 As CCMDXValidationProvider
    Friend WithEvents grconADDDELFLAG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemComboBox6 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents lecdslservicebranch As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslgstnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslgstno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdslservicebranch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn407 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemComboBox7 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents chkcdslinstakyc As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblcdslinstakyc As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdsl2ndnomguruid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomguruid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
End Class
