<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcomrpt
    Inherits DevExpress.XtraEditors.XtraForm

    'UserForm overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblDateTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ddpTodate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpFromdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lbldatefrom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkPageSkip As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cTxtFileName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFileName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSendOutput As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LESendOutput As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblPageSkip As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btncriteria As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grpReportDest As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpDateSelection As DevExpress.XtraEditors.GroupControl
    Friend WithEvents imglist As DevExpress.Utils.ImageCollection
    Friend WithEvents rdoption As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents UsrRptComFilter1 As usrRptComFilter
    Friend WithEvents rdoptionInward As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
End Class
