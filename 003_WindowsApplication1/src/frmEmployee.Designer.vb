<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployee
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents gcEmployeedetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblEmployeecode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRelievingdate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblJoiningdate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblZone As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBranchname As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPannumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblEmployeetype As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblEmployeename As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDepartment As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtDepartment As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPannumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmployeename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmployeecode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents imgEmployeeMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents dtxtJoiningdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtxtRelievingdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ccboEmployeetype As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents BarMainMenu As DevExpress.XtraBars.Bar
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents pnDetails As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ctxtckycRegcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtckycBrcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtckycEmpcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtCkycFICode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtDesignation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leZonalCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leBranch As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cTxtckycOrgname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtIPVEmpCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pnGrid As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grEmployeeDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwEmployee As DevExpress.XtraGrid.Views.Grid.GridView
End Class
