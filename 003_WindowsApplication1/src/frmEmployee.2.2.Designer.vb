Partial Class frmEmployee
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event frmSave As frmSaveEventHandler
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmSearch As frmSearchEventHandler
End Class
