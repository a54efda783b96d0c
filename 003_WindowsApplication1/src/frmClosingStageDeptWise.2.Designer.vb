Partial Class frmClosingStageDeptWise
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ctxtClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBoId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPanCard As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leDoccumentClossed As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblKYCClosed As System.Windows.Forms.Label
    Friend WithEvents lblRMAccount As System.Windows.Forms.Label
    Friend WithEvents lblDPDept As System.Windows.Forms.Label
    Friend WithEvents lblSecSent As System.Windows.Forms.Label
    Friend WithEvents lblKYCSuspended As System.Windows.Forms.Label
    Friend WithEvents imgInOutDocs As DevExpress.Utils.ImageCollection
    Friend WithEvents stcLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stcTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cTxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents ctxtDate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lblClosed As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtClosed As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKYCClossed As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDpDept As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSecSent As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkClosed As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkKycClossed As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkRMAccount As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkDpDept As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSecSent As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkKycSuspended As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtRMAccount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKycRemarks As DevExpress.XtraEditors.TextEdit

    Private Event StageChanged As StageChangedEventHandler

End Class
