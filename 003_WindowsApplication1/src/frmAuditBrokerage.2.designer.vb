Partial Class frmAuditBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents imgAuditLdBankDetailsEdit As DevExpress.Utils.ImageCollection
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController

    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents lblIgnoreBoth As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nchkIgnoreBoth As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblOperatorName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtOperatorname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents nchkOperator As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents nchkAccount As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblBrokerName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAccountname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAccountCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ccboReportType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents dtxtDateTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtxtDatefrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblDateTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDateFrom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ccboShowDetails As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents chkCboFreezeColumn As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents cmdGrid As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdColour As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboStyleFormats As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents gbProduct As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gbReportOn As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gbDateCriteria As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupBox1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gbTransactiondate As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gbAccountingDate As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupBox2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grAuditBankDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwAuditBankDetails As DevExpress.XtraGrid.Views.Grid.GridView
End Class
