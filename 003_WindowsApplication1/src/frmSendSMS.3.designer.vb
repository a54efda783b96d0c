Partial Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    ' Joined from frmSendSMS.Designer.vb, the other version: the designer's component container and control fields.
    Private components As System.ComponentModel.IContainer
    Friend WithEvents stcLabelcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents stcTextcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents grconSMSDetail As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSMSDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents imgErrorLog As DevExpress.Utils.ImageCollection
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTodate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtFromDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents tbpage As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpagSendSMS As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpagViewLog As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconViewLog As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwViewLog As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents leSMSProvider As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkDefaultMessage As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkClearAllSend As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSelectAllSend As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkClearAllResend As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSelectAllResend As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkAutoRefresh As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tmAutoRefresh As System.Windows.Forms.Timer
    Friend WithEvents SpneMinutes As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents tbpagSetting As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConSMSType As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSMSType As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConMessage As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwMessage As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents chkMessageEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
End Class
