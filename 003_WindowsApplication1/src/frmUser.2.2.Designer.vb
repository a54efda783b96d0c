Partial Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmExcel As frmExcelEventHandler
End Class
