Partial Class frmCmMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents gcDocumentProofDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtDocumentDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblDocumentDescription As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ctxtDocumentCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblDocumentCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDocumentType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtProofDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents BarMainMenu As DevExpress.XtraBars.Bar
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents LookUpEdit1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leDocumenttype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents pnDetails As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnGrid As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents grCMMasterDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwCmMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnLoadDoc As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents pcDocument As DevExpress.XtraEditors.PopupContainerEdit
    Friend WithEvents chkUploadFormat As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BtnDownload As DevExpress.XtraEditors.SimpleButton

    Private Delegate Sub DocumentAddedEventHandler()
    Private Event DocumentAdded As DocumentAddedEventHandler
    Private Delegate Sub DocumentEditedEventHandler()
    Private Event DocumentEdited As DocumentEditedEventHandler
    Private Delegate Sub DocumentDeletedEventHandler()
    Private Event DocumentDeleted As DocumentDeletedEventHandler
    Private Delegate Sub DocumentSavedEventHandler()
    Private Event DocumentSaved As DocumentSavedEventHandler
    Private Delegate Sub DocumentCancelledEventHandler()
    Private Event DocumentCancelled As DocumentCancelledEventHandler
    Private Delegate Sub DocumentRefreshedEventHandler()
    Private Event DocumentRefreshed As DocumentRefreshedEventHandler
End Class
