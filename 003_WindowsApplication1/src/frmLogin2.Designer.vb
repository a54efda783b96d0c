<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin2
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents PnlHeading As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblVersionNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblVersion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblHeader1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblUser As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnConnect As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents picImageApex As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lblsiteaddr As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblCopyright As DevExpress.XtraEditors.LabelControl
    Friend WithEvents picCopyRight As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LblHeader2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cbDriveList As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PnlLoginInfo As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblApex As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tabctrlLogin As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpageLogin As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpageDisclaimer As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents butAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents butReject As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkReadCondition As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents richeditSecurity As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Ctrl_LoginType As UCLoginType2
End Class
