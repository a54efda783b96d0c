<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmRptAccountSummary
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stccCheckController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cboWindowSetting As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboRegion As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents cboBranch As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents cboZone As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents cboReportOption As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents GridSplitContainer1 As DevExpress.XtraGrid.GridSplitContainer
    Friend WithEvents grAccountSummary As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvAccountSummary As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents imglist As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents dtpToDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtpFromdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboUser As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboFirmNumber As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents lblVerifyTotal As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAccntopenpending As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblmakerToatal As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPunchedpending As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTotalInwardcount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTotalInward As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTransmitcount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTransmitTotal As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblrejectcount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblReject As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PnlHead1 As DevExpress.XtraEditors.PanelControl
End Class
