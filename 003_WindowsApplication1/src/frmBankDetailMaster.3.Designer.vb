Partial Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtldbankacno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leldBankName As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tbpagCDSLNSDL As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grpCDSLDatails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtcdsldivflag As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdslInstruction As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdslID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lecdslcurrency As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcdslBankName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdslIFSC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lecdslBankactype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslBankMICR As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdslacno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tbpagMF As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConMultifirmDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwMultifirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn50 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn51 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn52 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepochkMffirmselect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConMFBankDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwMFBankDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grpMFDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents leMFbankdefaultmode As DevExpress.XtraEditors.LookUpEdit
End Class
