<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmFatcaDetailsExport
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

    Friend WithEvents BarManagerFatcaExp As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grpCtrlExpCriteria As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dteditEndOpening As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkEditEntireDt As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents dteditStartOpening As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkonlyunexpclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkselectall As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkmodifieddata As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkignoreinactiveclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblfirm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lefirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grvConFatcaExport As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwFatcaExport As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvConTempTable As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwTempTable As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents chkpoagurdian As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkselectedclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblcount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcounter As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpEntityType As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpReportType As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leReportType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leEntityType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkFATCAxmlExport As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Stylelbl As DevExpress.XtraEditors.StyleController
    Friend WithEvents chkfatcanewformat As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkFATCAUSExport As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ChkFATCANonUSExport As DevExpress.XtraEditors.CheckEdit
End Class
