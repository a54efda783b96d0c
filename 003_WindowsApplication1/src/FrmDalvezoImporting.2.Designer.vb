Partial Class FrmDalvezoImporting
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents fileDlgXml As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DockPanel5_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents chrtctrl_Import As DevExpress.XtraCharts.ChartControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents but_Import As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents hylnkSampleFile As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents butedit_ImportFile As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents tabctrl_Stats As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabpgGraph As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabpgGrid As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconImportStats As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwImportStats As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents but_downloadResp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txt_RespFile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents col_TransId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_ClientCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Firmnumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Holder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_UserName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Status As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_FileName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Info As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repMemedit_Info As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Friend WithEvents col_Date As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageCollectionNewM As DevExpress.Utils.ImageCollection
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl

    Friend WithEvents barbut_Import As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbut_Excel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbut_Exit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents dockmgrStats As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents butRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents butSubmit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grpctrlOther As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cboHolder As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboFileName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboUser As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboClientCode As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rdogrpStatus As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents grpCtrlDate As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dte_Todate As DevExpress.XtraEditors.DateEdit
End Class
