Partial Class FrmClientFeesModification
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem

    Private Event FrmEdit As FrmEditEventHandler
    Private Event FrmDelete As FrmDeleteEventHandler
    Private Event FrmSave As FrmSaveEventHandler
    Private Event FrmBrowse As FrmBrowseEventHandler
    Private Event FrmFind As FrmFindEventHandler
    Private Event FrmExit As FrmExitEventHandler
End Class
