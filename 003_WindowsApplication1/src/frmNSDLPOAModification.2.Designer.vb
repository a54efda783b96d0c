Partial Class frmNSDLPOAModification
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ImgPOA As DevExpress.Utils.ImageCollection
    Friend WithEvents chknsdlemailfamflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkNSDLMobFamFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkNSDLSMSFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtNSDLEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNSDLMobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblEmailID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblNSDLMobile As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkAllowEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnTransmittoDP As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLDcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblClientCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBOID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtBOID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblDPID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtDPID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grConnsdlpoadet As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwnsdlpoadet As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn251 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lblSecondHolder As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtSecondHolderName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblThirdHolder As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtThirdHolderName As DevExpress.XtraEditors.TextEdit

    Private Event StatusChanged As StatusChangedHandler
    Private Event ProgressChanged As ProgressChangedHandler
    Private Event TransmitCompleted As TransmitCompletedHandler
    Private Event ErrorRaised As ErrorRaisedHandler
End Class
