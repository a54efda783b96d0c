Partial Class frmNsdlPoaMap
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents grpClientDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtSecondHolderName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblSecondHolder As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblClientCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgMasterPOAAssignment As DevExpress.Utils.ImageCollection
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ctxtStatusBarText As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents ctxtThirdHolderName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblThirdHolder As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pctPOASignature As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents grpSignature As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConAuthSign As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwAuthSign As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CHOLDERFLAG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CADDDELFLAG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents CPOATYPE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CPOAID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CPOANAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DCREATIONDATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DDEACTIVATIONDATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CMODFLG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection

    Private Event FormEvent1 As FormEventHandler1
    Private Event FormEvent2 As FormEventHandler2
    Private Event FormEvent3 As FormEventHandler3
    Private Event FormEvent4 As FormEventHandler4
    Private components As System.ComponentModel.IContainer
End Class
