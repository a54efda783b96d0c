Partial Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents colEmailScheme As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEmailDuration As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEmailCharges As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEmailIsInclusive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEditEmailIsinclusive As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents XtraTabPage5 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConSMS As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSms As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colSmsSelect As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEditSmsSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colSmsScheme As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSmsDuration As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSmsCharges As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSmsIsInclusive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEditSmsIsInclusive As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents chkSendToMargin As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkReversal As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSubscription As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblSubscription As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtSubscription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents stccTextContoller As DevExpress.XtraEditors.StyleController
    Friend WithEvents stcclabelcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblReversal As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSendToMargin As DevExpress.XtraEditors.LabelControl

    Private Event ProductSchemeEvent1 As ProductSchemeEventHandler1
    Private Event ProductSchemeEvent2 As ProductSchemeEventHandler2
    Private Event ProductSchemeEvent3 As ProductSchemeEventHandler3
    Private Event ProductSchemeEvent4 As ProductSchemeEventHandler4
    Private Event ProductSchemeEvent5 As ProductSchemeEventHandler5
    Private Event ProductSchemeEvent6 As ProductSchemeEventHandler6
    Private Event ProductSchemeEvent7 As ProductSchemeEventHandler7

End Class
