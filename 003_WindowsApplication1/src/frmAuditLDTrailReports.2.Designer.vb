Partial Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgAuditLdBankDetailsEdit As DevExpress.Utils.ImageCollection
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents lblIgnoreBoth As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grAuditBankDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwAuditBankDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents nchkIgnoreBoth As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gbAccountingDate As System.Windows.Forms.GroupBox
    Friend WithEvents lblOperatorName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtOperatorname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents nchkOperator As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents gbTransactiondate As System.Windows.Forms.GroupBox
    Friend WithEvents nchkAccount As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents blcCorrespondenceAddress As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAccountname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAccountCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ccboReportType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents gbReportOn As System.Windows.Forms.GroupBox
    Friend WithEvents gbDateCriteria As System.Windows.Forms.GroupBox
    Friend WithEvents dtxtDateTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtxtDatefrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblDateTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDateFrom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkCboFreezeColumn As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents cmdColour As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdGrid As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboStyleFormats As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents gbProduct As System.Windows.Forms.GroupBox
    Friend WithEvents ccboShowDetails As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nchkReportonAll As DevExpress.XtraEditors.CheckEdit

    Private Event ReportRefreshed As ReportRefreshedEventHandler
End Class
