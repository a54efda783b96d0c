Partial Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents grConfamily As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwfamily As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtfamilyname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfamilycode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grconldsegmentinformation As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwldsegmentinformation As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcolsegmentexchange As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolsegmentactivated As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolsegmentflag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolsegmentagreementdt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repoldagreementdt1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents grcolsegmentclosuredt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repoldsegclosuredt1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents lblfamilysegmentdetails As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblfamilycode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblfamilyname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkinstitution As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lebranchcode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtfamilymobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfamilyomgeoacronym As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfamilyinterestac As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfamilycountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfamilystate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtfamilypin As DevExpress.XtraEditors.TextEdit

End Class
