Imports WindowsApplication1.CRUD
Imports WindowsApplication1.PublicClass

Partial Class frmLdFamilysetting
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents grpFamilydetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblexchwisebrokperc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents BarMainMenu As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents pnlldfirmname As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblldfirmname As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leldfirmname As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents RepospneditBrok As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents tabsubbrokdetails As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpagesubbrok3and4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpagesubbrok1and2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconldsubbrk1and2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwldsubbrk1and2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn175 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn209 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repoldsubbrk1and2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn176 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepoLdspneditBrok1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents GridColumn184 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn177 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn185 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn178 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn186 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn179 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn187 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn210 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn180 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn188 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn181 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn189 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn182 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn190 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn183 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn191 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grConldsubbrk3and4 As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwldsubbrk3and4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn192 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn211 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepoldSubbrokcode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn201 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepoLdspneditBrok2 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents GridColumn193 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repoldsubbrk As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridColumn202 As DevExpress.XtraGrid.Columns.GridColumn
End Class
