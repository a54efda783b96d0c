Partial Class usrRptComFilter
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents lblStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents txtStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents GRPAN As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblstatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConList As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents Tabmain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents TabAcType As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctxtAcOther As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAcOther As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConAccType As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwAccType As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TabBranch As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctxtBranchOther As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblBrHead As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConBranch As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwBranch As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TabClient As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ctxtClient As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblclienthead As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConClient As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwClient As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ErrObj As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents butBranch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents butClient As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents butactype As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TabFirm As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents butFirm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtFirm As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFirmhead As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConFirm As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwFirm As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TabOther As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConSearch As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSearch As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TabZone As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents butZoneCode As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtZoneCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblZoneCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConZone As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwZone As DevExpress.XtraGrid.Views.Grid.GridView

End Class
