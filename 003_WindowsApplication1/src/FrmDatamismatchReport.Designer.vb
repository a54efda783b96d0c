<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDatamismatchReport
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbOption As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stcLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents chkcmbLDsubtype As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents ddpTodate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lbldatefrom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ddpFromdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblDateTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tabMismatchdata As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents chkmodified As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpSelectionCriteria As DevExpress.XtraEditors.GroupControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl5 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents BarManagerRptAll As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents grpDateCriteria As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkEEntireDate As DevExpress.XtraEditors.CheckEdit
End Class
