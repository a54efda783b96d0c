<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents navBarSelection As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents navgrpProfileReq As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents navgrpClientSel As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents pnlParent As DevExpress.XtraEditors.PanelControl
    Friend WithEvents NavBarGroupControlContainer1 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents grpCtrlClient As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtClName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpCtrlDp As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents NavBarSeparatorItem9 As DevExpress.XtraNavBar.NavBarSeparatorItem
    Friend WithEvents NavBarSeparatorItem2 As DevExpress.XtraNavBar.NavBarSeparatorItem
    Friend WithEvents NavBarSeparatorItem8 As DevExpress.XtraNavBar.NavBarSeparatorItem
    Friend WithEvents SplitContCtrl As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents pnlMain As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grpCtrlOther As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkcboChngEffected As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents NavBarSeparatorItem10 As DevExpress.XtraNavBar.NavBarSeparatorItem
    Friend WithEvents NavBarSeparatorItem11 As DevExpress.XtraNavBar.NavBarSeparatorItem
    Friend WithEvents tabCtrlProfile As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents NavBarSeparatorItem12 As DevExpress.XtraNavBar.NavBarSeparatorItem
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar5 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents brEditClSearch As DevExpress.XtraBars.BarEditItem
    Friend WithEvents repButEditClSearch As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repButEditClSearch1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents nvItemName As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarSeparatorItem1 As DevExpress.XtraNavBar.NavBarSeparatorItem
    Friend WithEvents nvItemAddress As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarSeparatorItem3 As DevExpress.XtraNavBar.NavBarSeparatorItem
    Friend WithEvents nvItemDPTrading As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarSeparatorItem4 As DevExpress.XtraNavBar.NavBarSeparatorItem
    Friend WithEvents nvItemBank As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarSeparatorItem5 As DevExpress.XtraNavBar.NavBarSeparatorItem
    Friend WithEvents nvItemThirdPartyAutho As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarSeparatorItem6 As DevExpress.XtraNavBar.NavBarSeparatorItem
    Friend WithEvents nvItemEContract_Diet As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents navgrpAcceptRej As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer2 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents rdoGrpAcceptReject As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem12 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pnlTop As DevExpress.XtraEditors.PanelControl
    Friend WithEvents barbutitemProf As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemButtonEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents barbutProfReq As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem13 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem14 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents popctrlcontRequests As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents flowpnl_Requests As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents barbutFlipLayout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemPopupContainerEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents stitemClient As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents butEditBranchCode As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents butEditClientCode As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtFocus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents tabCtrlUploadDoc As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtBranchName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PdfViewer1 As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents navgrpRequestStages As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer3 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem15 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem16 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem17 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem18 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem19 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents navCtrl_ReqStages As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents navgrp_ReqStage_Punched As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents navgrp_ReqStage_ScanVer As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents navgrp_ReqStage_Dispatch As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents navgrp_ReqStage_RecvHo As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents navgrp_ReqStage_VerDocHo As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents navgrp_ReqStage_Update As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItem1 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents Navitm_RecvAtHo As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents Navitm_VerDocOk As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem6 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarGroupControlContainer6 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents lblPunchReq As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Navitm_ScanVerify As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents Navitm_ScanReject As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarGroupControlContainer8 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents lblDispatchDoc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Navitm_VerDocReject As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents stitemPcrRequestNo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents imgCboStatusType As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents UcStageIndicator1 As WindowsApplication1.UCStageIndicator
    Friend WithEvents Navitm_Callconfirm As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents butconfirm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdView_sign As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtformnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtFormType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmd_priviousimage As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmd_changedt As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PdfViewer2 As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents WcfInstantFeedbackSource1 As DevExpress.Data.WcfLinq.WcfInstantFeedbackSource

    Public UCAddressContact As UCAddressContactRequest
    Private objPcrRequest As ClsPcrRequest
    Private objToolBar As LDToolBar
    Private lstStageIds As System.Collections.Generic.List(Of Integer)
    Private lstRequestButtons As System.Collections.Generic.List(Of DevExpress.XtraEditors.SimpleButton)
    Private objPcrDetail As ClsPcrDetail
    Private objValidate As clsValidate
    Private objToolTip As CCMToolTipCtrl
    Private objPcrUpload As ClsPcrUpload
    Public lcFormZipFilestr As String
    Private mFormFilePath As String
    Public mCucat As String
    Private mClientCode As String
    Private mBranchCode As String
    Private mClientName As String
    Private mBranchName As String
    Private mRequestNo As String
    Private mFormNo As String
    Private mFormType As String
    Private mStatusType As String
    Private mRequestId As Integer
    Private dtRequest As System.Data.DataTable
    Private mDocPath As String
    Private mDocName As String
    Private mIsLoaded As Boolean
    Private objAddressRequest As AddressContRequest
    Private mRemarks As String
    Private mDpId As String
    Private mTradingId As String
    Public CNOMINEEFLAG As Char
    Public CDPNOMINEEFLAG As Char
    Private htChanges As System.Collections.Hashtable
    Private objLock As Object
    Friend objPcrService As ClsPcrService
    Private mImagePath As String

End Class
