Partial Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtInresnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtInAcSpecificCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblInBranchName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtInBranchCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtInClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblclientcode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnInPANVerify As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtInPAN As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl9 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtInstatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tbpagOutward As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grpOutward As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpOutwardDetail As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdOutBack As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grconOutwardDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwOutwardDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl11 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl23 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents DnFillDisplayOut As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents LabelControl38 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sblblOutledger As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl41 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sblblOutAcOpendt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl21 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConRejectionDetail As DevExpress.XtraGrid.GridControl

End Class
