Partial Class frmProfileSetting
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents imgProfileSetting As DevExpress.Utils.ImageCollection
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents gcNSDL As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtNSDLConnectionString As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblNSDLConnectionString As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtNSDLPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNSDLUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblNSDLPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNSDLUserName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcCDSL As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtCDSLConnectionString As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCDSLConnectionString As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtCDSLPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCDSLUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCDSLPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCDSLUsername As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcLd As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtLDConnectionString As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblLDConnectionString As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtLDPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLdUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblLDPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLdUserName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNoofCheck As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDisplaySlabforJobbingBrokerage As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtNoofCheckers As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtDisplaySlab As DevExpress.XtraEditors.TextEdit
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents BarMainMenu As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl

    Private Delegate Sub ProfileSettingEvent1Handler()
    Private Event ProfileSettingEvent1 As ProfileSettingEvent1Handler
    Private Delegate Sub ProfileSettingEvent2Handler()
    Private Event ProfileSettingEvent2 As ProfileSettingEvent2Handler
    Private Delegate Sub ProfileSettingEvent3Handler()
    Private Event ProfileSettingEvent3 As ProfileSettingEvent3Handler
    Private Delegate Sub ProfileSettingEvent4Handler()
    Private Event ProfileSettingEvent4 As ProfileSettingEvent4Handler

End Class
