Partial Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ImgColIcons As DevExpress.Utils.ImageCollection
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDalvezoPCR))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.navBarSelection = New DevExpress.XtraNavBar.NavBarControl()
        Me.navgrpClientSel = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroupControlContainer1 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.grpCtrlOther = New DevExpress.XtraEditors.GroupControl()
        Me.chkcboChngEffected = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.grpCtrlDp = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBranchName = New DevExpress.XtraEditors.TextEdit()
        Me.butEditBranchCode = New DevExpress.XtraEditors.ButtonEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.stitemPcrRequestNo = New DevExpress.XtraBars.BarStaticItem()
        Me.stitemClient = New DevExpress.XtraBars.BarStaticItem()
        Me.barbutProfReq = New DevExpress.XtraBars.BarButtonItem()
        Me.popctrlcontRequests = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.flowpnl_Requests = New System.Windows.Forms.FlowLayoutPanel()
        Me.barbutFlipLayout = New DevExpress.XtraBars.BarButtonItem()
        Me.brEditClSearch = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Bar5 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem14 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem15 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem16 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem17 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem18 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem19 = New DevExpress.XtraBars.BarButtonItem()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemButtonEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemButtonEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemPopupContainerEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.grpCtrlClient = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtFormType = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtformnumber = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.imgCboStatusType = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.butEditClientCode = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtClName = New DevExpress.XtraEditors.TextEdit()
        Me.NavBarGroupControlContainer2 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.rdoGrpAcceptReject = New DevExpress.XtraEditors.RadioGroup()
        Me.NavBarGroupControlContainer3 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.navCtrl_ReqStages = New DevExpress.XtraNavBar.NavBarControl()
        Me.navgrp_ReqStage_Dispatch = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroupControlContainer8 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.lblDispatchDoc = New DevExpress.XtraEditors.LabelControl()
        Me.NavBarGroupControlContainer6 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.lblPunchReq = New DevExpress.XtraEditors.LabelControl()
        Me.navgrp_ReqStage_Punched = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarItem1 = New DevExpress.XtraNavBar.NavBarItem()
        Me.navgrp_ReqStage_ScanVer = New DevExpress.XtraNavBar.NavBarGroup()
        Me.Navitm_ScanVerify = New DevExpress.XtraNavBar.NavBarItem()
        Me.Navitm_ScanReject = New DevExpress.XtraNavBar.NavBarItem()
        Me.navgrp_ReqStage_RecvHo = New DevExpress.XtraNavBar.NavBarGroup()
        Me.Navitm_RecvAtHo = New DevExpress.XtraNavBar.NavBarItem()
        Me.navgrp_ReqStage_VerDocHo = New DevExpress.XtraNavBar.NavBarGroup()
        Me.Navitm_VerDocOk = New DevExpress.XtraNavBar.NavBarItem()
        Me.Navitm_VerDocReject = New DevExpress.XtraNavBar.NavBarItem()
        Me.navgrp_ReqStage_Update = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarItem6 = New DevExpress.XtraNavBar.NavBarItem()
        Me.Navitm_Callconfirm = New DevExpress.XtraNavBar.NavBarItem()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.butconfirm = New DevExpress.XtraEditors.SimpleButton()
        Me.navgrpProfileReq = New DevExpress.XtraNavBar.NavBarGroup()
        Me.nvItemName = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavBarSeparatorItem1 = New DevExpress.XtraNavBar.NavBarSeparatorItem()
        Me.nvItemAddress = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavBarSeparatorItem3 = New DevExpress.XtraNavBar.NavBarSeparatorItem()
        Me.nvItemDPTrading = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavBarSeparatorItem4 = New DevExpress.XtraNavBar.NavBarSeparatorItem()
        Me.nvItemBank = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavBarSeparatorItem5 = New DevExpress.XtraNavBar.NavBarSeparatorItem()
        Me.nvItemThirdPartyAutho = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavBarSeparatorItem6 = New DevExpress.XtraNavBar.NavBarSeparatorItem()
        Me.nvItemEContract_Diet = New DevExpress.XtraNavBar.NavBarItem()
        Me.navgrpAcceptRej = New DevExpress.XtraNavBar.NavBarGroup()
        Me.navgrpRequestStages = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarSeparatorItem2 = New DevExpress.XtraNavBar.NavBarSeparatorItem()
        Me.NavBarSeparatorItem8 = New DevExpress.XtraNavBar.NavBarSeparatorItem()
        Me.NavBarSeparatorItem9 = New DevExpress.XtraNavBar.NavBarSeparatorItem()
        Me.NavBarSeparatorItem10 = New DevExpress.XtraNavBar.NavBarSeparatorItem()
        Me.NavBarSeparatorItem11 = New DevExpress.XtraNavBar.NavBarSeparatorItem()
        Me.NavBarSeparatorItem12 = New DevExpress.XtraNavBar.NavBarSeparatorItem()
        Me.ImgColIcons = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.pnlParent = New DevExpress.XtraEditors.PanelControl()
        Me.SplitContCtrl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.pnlMain = New DevExpress.XtraEditors.PanelControl()
        Me.tabCtrlProfile = New DevExpress.XtraTab.XtraTabControl()
        Me.tabCtrlUploadDoc = New DevExpress.XtraTab.XtraTabControl()
        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.PdfViewer2 = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.cmd_changedt = New DevExpress.XtraEditors.SimpleButton()
        Me.cmd_priviousimage = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdView_sign = New DevExpress.XtraEditors.SimpleButton()
        Me.UcStageIndicator1 = New WindowsApplication1.UCStageIndicator()
        Me.txtFocus = New DevExpress.XtraEditors.TextEdit()
        Me.barbutitemProf = New DevExpress.XtraBars.BarButtonItem()
        Me.PdfViewer1 = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.WcfInstantFeedbackSource1 = New DevExpress.Data.WcfLinq.WcfInstantFeedbackSource()
        CType(Me.navBarSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navBarSelection.SuspendLayout()
        Me.NavBarGroupControlContainer1.SuspendLayout()
        CType(Me.grpCtrlOther, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCtrlOther.SuspendLayout()
        CType(Me.chkcboChngEffected.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCtrlDp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCtrlDp.SuspendLayout()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.butEditBranchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popctrlcontRequests, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popctrlcontRequests.SuspendLayout()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPopupContainerEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCtrlClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCtrlClient.SuspendLayout()
        CType(Me.ctxtFormType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtformnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCboStatusType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.butEditClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarGroupControlContainer2.SuspendLayout()
        CType(Me.rdoGrpAcceptReject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarGroupControlContainer3.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.navCtrl_ReqStages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navCtrl_ReqStages.SuspendLayout()
        Me.NavBarGroupControlContainer8.SuspendLayout()
        Me.NavBarGroupControlContainer6.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ImgColIcons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlParent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlParent.SuspendLayout()
        CType(Me.SplitContCtrl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContCtrl.SuspendLayout()
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        CType(Me.tabCtrlProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCtrlUploadDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.txtFocus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'navBarSelection
        '
        Me.navBarSelection.ActiveGroup = Me.navgrpClientSel
        Me.navBarSelection.Appearance.Button.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.navBarSelection.Appearance.Button.Options.UseFont = True
        Me.navBarSelection.Appearance.GroupBackground.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.navBarSelection.Appearance.GroupBackground.Options.UseFont = True
        Me.navBarSelection.Appearance.GroupHeader.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.navBarSelection.Appearance.GroupHeader.Options.UseFont = True
        Me.navBarSelection.Appearance.GroupHeaderActive.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.navBarSelection.Appearance.GroupHeaderActive.Options.UseFont = True
        Me.navBarSelection.Appearance.GroupHeaderHotTracked.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.navBarSelection.Appearance.GroupHeaderHotTracked.Options.UseFont = True
        Me.navBarSelection.Appearance.GroupHeaderPressed.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.navBarSelection.Appearance.GroupHeaderPressed.Options.UseFont = True
        Me.navBarSelection.Controls.Add(Me.NavBarGroupControlContainer1)
        Me.navBarSelection.Controls.Add(Me.NavBarGroupControlContainer2)
        Me.navBarSelection.Controls.Add(Me.NavBarGroupControlContainer3)
        Me.navBarSelection.Dock = System.Windows.Forms.DockStyle.Left
        Me.navBarSelection.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.navBarSelection.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.navgrpClientSel, Me.navgrpProfileReq, Me.navgrpAcceptRej, Me.navgrpRequestStages})
        Me.navBarSelection.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.NavBarSeparatorItem2, Me.NavBarSeparatorItem8, Me.NavBarSeparatorItem9, Me.NavBarSeparatorItem10, Me.NavBarSeparatorItem11, Me.NavBarSeparatorItem12, Me.nvItemName, Me.NavBarSeparatorItem1, Me.nvItemAddress, Me.NavBarSeparatorItem3, Me.nvItemDPTrading, Me.NavBarSeparatorItem4, Me.nvItemBank, Me.NavBarSeparatorItem5, Me.nvItemThirdPartyAutho, Me.NavBarSeparatorItem6, Me.nvItemEContract_Diet})
        Me.navBarSelection.Location = New System.Drawing.Point(2, 2)
        Me.navBarSelection.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.navBarSelection.Name = "navBarSelection"
        Me.navBarSelection.OptionsNavPane.ExpandedWidth = 259
        Me.navBarSelection.OptionsNavPane.ShowGroupImageInHeader = True
        Me.navBarSelection.OptionsNavPane.ShowOverflowButton = False
        Me.navBarSelection.OptionsNavPane.ShowOverflowPanel = False
        Me.navBarSelection.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.navBarSelection.Size = New System.Drawing.Size(259, 509)
        Me.navBarSelection.TabIndex = 0
        Me.navBarSelection.Text = "NavBarControl1"
        '
        'navgrpClientSel
        '
        Me.navgrpClientSel.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.navgrpClientSel.Appearance.Options.UseFont = True
        Me.navgrpClientSel.AppearanceBackground.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.navgrpClientSel.AppearanceBackground.Options.UseFont = True
        Me.navgrpClientSel.AppearanceHotTracked.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.navgrpClientSel.AppearanceHotTracked.Options.UseFont = True
        Me.navgrpClientSel.AppearancePressed.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.navgrpClientSel.AppearancePressed.Options.UseFont = True
        Me.navgrpClientSel.Caption = "Client Section"
        Me.navgrpClientSel.ControlContainer = Me.NavBarGroupControlContainer1
        Me.navgrpClientSel.Expanded = True
        Me.navgrpClientSel.GroupClientHeight = 285
        Me.navgrpClientSel.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.navgrpClientSel.ImageOptions.SmallImage = CType(resources.GetObject("navgrpClientSel.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.navgrpClientSel.Name = "navgrpClientSel"
        '
        'NavBarGroupControlContainer1
        '
        Me.NavBarGroupControlContainer1.Controls.Add(Me.grpCtrlOther)
        Me.NavBarGroupControlContainer1.Controls.Add(Me.grpCtrlDp)
        Me.NavBarGroupControlContainer1.Controls.Add(Me.grpCtrlClient)
        Me.NavBarGroupControlContainer1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.NavBarGroupControlContainer1.Name = "NavBarGroupControlContainer1"
        Me.NavBarGroupControlContainer1.Size = New System.Drawing.Size(259, 285)
        Me.NavBarGroupControlContainer1.TabIndex = 0
        '
        'grpCtrlOther
        '
        Me.grpCtrlOther.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.grpCtrlOther.Appearance.Options.UseFont = True
        Me.grpCtrlOther.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.grpCtrlOther.AppearanceCaption.Options.UseFont = True
        Me.grpCtrlOther.Controls.Add(Me.chkcboChngEffected)
        Me.grpCtrlOther.Controls.Add(Me.LabelControl3)
        Me.grpCtrlOther.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpCtrlOther.Location = New System.Drawing.Point(0, 226)
        Me.grpCtrlOther.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpCtrlOther.Name = "grpCtrlOther"
        Me.grpCtrlOther.Size = New System.Drawing.Size(242, 63)
        Me.grpCtrlOther.TabIndex = 2
        Me.grpCtrlOther.Text = "Others"
        Me.grpCtrlOther.Visible = False
        '
        'chkcboChngEffected
        '
        Me.chkcboChngEffected.EditValue = ""
        Me.chkcboChngEffected.Enabled = False
        Me.chkcboChngEffected.Location = New System.Drawing.Point(13, 38)
        Me.chkcboChngEffected.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkcboChngEffected.Name = "chkcboChngEffected"
        Me.chkcboChngEffected.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.chkcboChngEffected.Properties.Appearance.Options.UseFont = True
        Me.chkcboChngEffected.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcboChngEffected.Properties.AppearanceDropDown.Options.UseFont = True
        Me.chkcboChngEffected.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkcboChngEffected.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("BenOwnInfo_Addtn", "Bene Owner Add"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("1", "AutoPayChng"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("3", "PC_Add"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("8", "PC_Del")})
        Me.chkcboChngEffected.Size = New System.Drawing.Size(238, 20)
        Me.chkcboChngEffected.TabIndex = 3
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(13, 24)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(101, 14)
        Me.LabelControl3.TabIndex = 2
        Me.LabelControl3.Text = "Changes Effected"
        '
        'grpCtrlDp
        '
        Me.grpCtrlDp.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.grpCtrlDp.Appearance.Options.UseFont = True
        Me.grpCtrlDp.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.grpCtrlDp.AppearanceCaption.Options.UseFont = True
        Me.grpCtrlDp.Controls.Add(Me.LabelControl5)
        Me.grpCtrlDp.Controls.Add(Me.ctxtBranchName)
        Me.grpCtrlDp.Controls.Add(Me.butEditBranchCode)
        Me.grpCtrlDp.Controls.Add(Me.LabelControl4)
        Me.grpCtrlDp.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpCtrlDp.Location = New System.Drawing.Point(0, 154)
        Me.grpCtrlDp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpCtrlDp.Name = "grpCtrlDp"
        Me.grpCtrlDp.Size = New System.Drawing.Size(242, 72)
        Me.grpCtrlDp.TabIndex = 1
        Me.grpCtrlDp.Text = "DP First Holder"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(13, 52)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl5.TabIndex = 5
        Me.LabelControl5.Text = "Name"
        '
        'ctxtBranchName
        '
        Me.ctxtBranchName.Enabled = False
        Me.ctxtBranchName.Location = New System.Drawing.Point(91, 48)
        Me.ctxtBranchName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtBranchName.Name = "ctxtBranchName"
        Me.ctxtBranchName.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.ctxtBranchName.Properties.Appearance.Options.UseFont = True
        Me.ctxtBranchName.Size = New System.Drawing.Size(160, 20)
        Me.ctxtBranchName.TabIndex = 4
        '
        'butEditBranchCode
        '
        Me.butEditBranchCode.Location = New System.Drawing.Point(91, 24)
        Me.butEditBranchCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.butEditBranchCode.MenuManager = Me.brMainMenu
        Me.butEditBranchCode.Name = "butEditBranchCode"
        Me.butEditBranchCode.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.butEditBranchCode.Properties.Appearance.Options.UseFont = True
        Me.butEditBranchCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.butEditBranchCode.Properties.MaxLength = 4
        Me.butEditBranchCode.Size = New System.Drawing.Size(160, 20)
        Me.butEditBranchCode.TabIndex = 3
        Me.butEditBranchCode.ToolTip = "Press Ctrl+F for search table"
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar5})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.brEditClSearch, Me.BarButtonItem2, Me.BarButtonItem3, Me.BarButtonItem4, Me.BarButtonItem5, Me.BarButtonItem6, Me.BarButtonItem7, Me.BarButtonItem8, Me.BarButtonItem9, Me.BarButtonItem10, Me.BarButtonItem11, Me.BarButtonItem12, Me.barbutProfReq, Me.BarButtonItem13, Me.BarButtonItem14, Me.barbutFlipLayout, Me.stitemClient, Me.BarButtonItem1, Me.BarButtonItem15, Me.BarButtonItem16, Me.BarButtonItem17, Me.BarButtonItem18, Me.BarButtonItem19, Me.stitemPcrRequestNo})
        Me.brMainMenu.MaxItemId = 36
        Me.brMainMenu.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1, Me.RepositoryItemTextEdit1, Me.RepositoryItemButtonEdit2, Me.RepositoryItemButtonEdit3, Me.RepositoryItemButtonEdit4, Me.RepositoryItemPopupContainerEdit1})
        Me.brMainMenu.StatusBar = Me.Bar5
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Top
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.stitemPcrRequestNo), New DevExpress.XtraBars.LinkPersistInfo(Me.stitemClient), New DevExpress.XtraBars.LinkPersistInfo(Me.barbutProfReq), New DevExpress.XtraBars.LinkPersistInfo(Me.barbutFlipLayout, True), New DevExpress.XtraBars.LinkPersistInfo(Me.brEditClSearch, True)})
        Me.Bar1.Text = "Tools"
        '
        'stitemPcrRequestNo
        '
        Me.stitemPcrRequestNo.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.stitemPcrRequestNo.Caption = "PCR : "
        Me.stitemPcrRequestNo.Id = 35
        Me.stitemPcrRequestNo.ImageOptions.Image = CType(resources.GetObject("stitemPcrRequestNo.ImageOptions.Image"), System.Drawing.Image)
        Me.stitemPcrRequestNo.ImageOptions.LargeImage = CType(resources.GetObject("stitemPcrRequestNo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.stitemPcrRequestNo.ItemAppearance.Disabled.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stitemPcrRequestNo.ItemAppearance.Disabled.Options.UseFont = True
        Me.stitemPcrRequestNo.ItemAppearance.Hovered.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stitemPcrRequestNo.ItemAppearance.Hovered.Options.UseFont = True
        Me.stitemPcrRequestNo.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stitemPcrRequestNo.ItemAppearance.Normal.Options.UseFont = True
        Me.stitemPcrRequestNo.Name = "stitemPcrRequestNo"
        Me.stitemPcrRequestNo.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem1.Text = "PCR Request"
        ToolTipItem1.Appearance.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipItem1.Appearance.Options.UseImage = True
        ToolTipItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "PCR : "
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.stitemPcrRequestNo.SuperTip = SuperToolTip1
        '
        'stitemClient
        '
        Me.stitemClient.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.stitemClient.Caption = "Client"
        Me.stitemClient.Id = 28
        Me.stitemClient.ImageOptions.Image = CType(resources.GetObject("stitemClient.ImageOptions.Image"), System.Drawing.Image)
        Me.stitemClient.ImageOptions.LargeImage = CType(resources.GetObject("stitemClient.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.stitemClient.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stitemClient.ItemAppearance.Normal.Options.UseFont = True
        Me.stitemClient.ItemAppearance.Pressed.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.stitemClient.ItemAppearance.Pressed.Options.UseFont = True
        Me.stitemClient.Name = "stitemClient"
        Me.stitemClient.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem2.Text = "Client Details"
        ToolTipItem2.Appearance.Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        ToolTipItem2.Appearance.Options.UseImage = True
        ToolTipItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image3"), System.Drawing.Image)
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Client code and name"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.stitemClient.SuperTip = SuperToolTip2
        '
        'barbutProfReq
        '
        Me.barbutProfReq.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.barbutProfReq.Border = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.barbutProfReq.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.barbutProfReq.Caption = "Req"
        Me.barbutProfReq.DropDownControl = Me.popctrlcontRequests
        Me.barbutProfReq.Id = 23
        Me.barbutProfReq.ImageOptions.Image = CType(resources.GetObject("barbutProfReq.ImageOptions.Image"), System.Drawing.Image)
        Me.barbutProfReq.ImageOptions.LargeImage = CType(resources.GetObject("barbutProfReq.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barbutProfReq.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barbutProfReq.ItemAppearance.Normal.Options.UseFont = True
        Me.barbutProfReq.ItemAppearance.Pressed.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold)
        Me.barbutProfReq.ItemAppearance.Pressed.Options.UseFont = True
        Me.barbutProfReq.Name = "barbutProfReq"
        Me.barbutProfReq.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'popctrlcontRequests
        '
        Me.popctrlcontRequests.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.popctrlcontRequests.Controls.Add(Me.flowpnl_Requests)
        Me.popctrlcontRequests.Location = New System.Drawing.Point(723, 62)
        Me.popctrlcontRequests.Manager = Me.brMainMenu
        Me.popctrlcontRequests.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.popctrlcontRequests.Name = "popctrlcontRequests"
        Me.popctrlcontRequests.ShowSizeGrip = True
        Me.popctrlcontRequests.Size = New System.Drawing.Size(267, 51)
        Me.popctrlcontRequests.TabIndex = 0
        Me.popctrlcontRequests.Visible = False
        '
        'flowpnl_Requests
        '
        Me.flowpnl_Requests.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowpnl_Requests.Location = New System.Drawing.Point(0, 0)
        Me.flowpnl_Requests.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.flowpnl_Requests.Name = "flowpnl_Requests"
        Me.flowpnl_Requests.Size = New System.Drawing.Size(267, 51)
        Me.flowpnl_Requests.TabIndex = 0
        '
        'barbutFlipLayout
        '
        Me.barbutFlipLayout.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.barbutFlipLayout.Caption = "Flip Layout"
        Me.barbutFlipLayout.Id = 26
        Me.barbutFlipLayout.ImageOptions.Image = CType(resources.GetObject("barbutFlipLayout.ImageOptions.Image"), System.Drawing.Image)
        Me.barbutFlipLayout.ImageOptions.LargeImage = CType(resources.GetObject("barbutFlipLayout.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barbutFlipLayout.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barbutFlipLayout.ItemAppearance.Normal.Options.UseFont = True
        Me.barbutFlipLayout.ItemAppearance.Pressed.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.barbutFlipLayout.ItemAppearance.Pressed.Options.UseFont = True
        Me.barbutFlipLayout.Name = "barbutFlipLayout"
        Me.barbutFlipLayout.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipItem3.Text = "Flip the layout of the panels"
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.barbutFlipLayout.SuperTip = SuperToolTip3
        '
        'brEditClSearch
        '
        Me.brEditClSearch.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.brEditClSearch.Caption = "Client Search"
        Me.brEditClSearch.Edit = Me.RepositoryItemButtonEdit2
        Me.brEditClSearch.EditWidth = 190
        Me.brEditClSearch.Id = 2
        Me.brEditClSearch.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brEditClSearch.ItemAppearance.Normal.Options.UseFont = True
        Me.brEditClSearch.Name = "brEditClSearch"
        ToolTipItem4.Text = "Client Search"
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.brEditClSearch.SuperTip = SuperToolTip4
        Me.brEditClSearch.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'RepositoryItemButtonEdit2
        '
        Me.RepositoryItemButtonEdit2.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.RepositoryItemButtonEdit2.Appearance.Options.UseFont = True
        Me.RepositoryItemButtonEdit2.AutoHeight = False
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        Me.RepositoryItemButtonEdit2.NullText = "Client Search"
        '
        'Bar5
        '
        Me.Bar5.BarName = "Status Bar"
        Me.Bar5.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar5.DockCol = 0
        Me.Bar5.DockRow = 0
        Me.Bar5.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar5.OptionsBar.AllowQuickCustomization = False
        Me.Bar5.OptionsBar.DrawDragBorder = False
        Me.Bar5.OptionsBar.UseWholeRow = True
        Me.Bar5.Text = "Status Bar"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1300, 33)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 587)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1300, 23)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 33)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 554)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1300, 33)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 554)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "dms-004.ico")
        Me.ImageCollectionNew.Images.SetKeyName(1, "RM-0101.ICO")
        Me.ImageCollectionNew.Images.SetKeyName(2, "icon3.ico")
        Me.ImageCollectionNew.Images.SetKeyName(3, "icon4.ico")
        Me.ImageCollectionNew.Images.SetKeyName(4, "12-Tick_online.ico")
        Me.ImageCollectionNew.Images.SetKeyName(5, "073.ICO")
        Me.ImageCollectionNew.Images.SetKeyName(6, "icon11.ico")
        Me.ImageCollectionNew.Images.SetKeyName(7, "000-06.ico")
        Me.ImageCollectionNew.InsertGalleryImage("interface/useraccount_32x32.png", "images/miscellaneous/useraccount_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/miscellaneous/useraccount_32x32.png"), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "interface/useraccount_32x32.png")
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Client Reject Form"
        Me.BarButtonItem2.Id = 7
        Me.BarButtonItem2.ImageOptions.Image = CType(resources.GetObject("BarButtonItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem2.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem2.Name = "BarButtonItem2"
        Me.BarButtonItem2.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Request Punch for Scanning"
        Me.BarButtonItem3.Id = 8
        Me.BarButtonItem3.ImageOptions.Image = CType(resources.GetObject("BarButtonItem3.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem3.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem3.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem3.Name = "BarButtonItem3"
        Me.BarButtonItem3.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Client Name"
        Me.BarButtonItem4.Id = 9
        Me.BarButtonItem4.ImageOptions.Image = CType(resources.GetObject("BarButtonItem4.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem4.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem4.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem4.Name = "BarButtonItem4"
        Me.BarButtonItem4.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "BarButtonItem5"
        Me.BarButtonItem5.Id = 10
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "BarButtonItem6"
        Me.BarButtonItem6.Id = 11
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "BarButtonItem7"
        Me.BarButtonItem7.Id = 12
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "BarButtonItem8"
        Me.BarButtonItem8.Id = 13
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "BarButtonItem9"
        Me.BarButtonItem9.Id = 14
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Caption = "BarButtonItem10"
        Me.BarButtonItem10.Id = 15
        Me.BarButtonItem10.Name = "BarButtonItem10"
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Caption = "BarButtonItem11"
        Me.BarButtonItem11.Id = 16
        Me.BarButtonItem11.Name = "BarButtonItem11"
        '
        'BarButtonItem12
        '
        Me.BarButtonItem12.Caption = "BarButtonItem12"
        Me.BarButtonItem12.Id = 17
        Me.BarButtonItem12.Name = "BarButtonItem12"
        '
        'BarButtonItem13
        '
        Me.BarButtonItem13.Caption = "BarButtonItem13"
        Me.BarButtonItem13.Id = 24
        Me.BarButtonItem13.Name = "BarButtonItem13"
        '
        'BarButtonItem14
        '
        Me.BarButtonItem14.Caption = "BarButtonItem14"
        Me.BarButtonItem14.Id = 25
        Me.BarButtonItem14.Name = "BarButtonItem14"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Client"
        Me.BarButtonItem1.Id = 29
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        Me.BarButtonItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem15
        '
        Me.BarButtonItem15.Caption = "Punch Request for Scanning"
        Me.BarButtonItem15.Id = 30
        Me.BarButtonItem15.ImageOptions.Image = CType(resources.GetObject("BarButtonItem15.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem15.Name = "BarButtonItem15"
        Me.BarButtonItem15.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem16
        '
        Me.BarButtonItem16.Caption = "Dispatch Documents"
        Me.BarButtonItem16.Id = 31
        Me.BarButtonItem16.ImageOptions.Image = CType(resources.GetObject("BarButtonItem16.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem16.Name = "BarButtonItem16"
        Me.BarButtonItem16.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem17
        '
        Me.BarButtonItem17.Caption = "Received Documents"
        Me.BarButtonItem17.Id = 32
        Me.BarButtonItem17.ImageOptions.Image = CType(resources.GetObject("BarButtonItem17.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem17.Name = "BarButtonItem17"
        Me.BarButtonItem17.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem18
        '
        Me.BarButtonItem18.Caption = "Doc Verification"
        Me.BarButtonItem18.Id = 33
        Me.BarButtonItem18.ImageOptions.Image = CType(resources.GetObject("BarButtonItem18.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem18.Name = "BarButtonItem18"
        Me.BarButtonItem18.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem19
        '
        Me.BarButtonItem19.Caption = "Update"
        Me.BarButtonItem19.Id = 34
        Me.BarButtonItem19.Name = "BarButtonItem19"
        Me.BarButtonItem19.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RepositoryItemButtonEdit3
        '
        Me.RepositoryItemButtonEdit3.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepositoryItemButtonEdit3.Appearance.Options.UseFont = True
        Me.RepositoryItemButtonEdit3.AutoHeight = False
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.RepositoryItemButtonEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.RepositoryItemButtonEdit3.Name = "RepositoryItemButtonEdit3"
        Me.RepositoryItemButtonEdit3.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RepositoryItemButtonEdit4
        '
        Me.RepositoryItemButtonEdit4.AutoHeight = False
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        EditorButtonImageOptions3.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        SerializableAppearanceObject9.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SerializableAppearanceObject9.Options.UseFont = True
        SerializableAppearanceObject10.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SerializableAppearanceObject10.Options.UseFont = True
        SerializableAppearanceObject11.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SerializableAppearanceObject11.Options.UseFont = True
        SerializableAppearanceObject12.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SerializableAppearanceObject12.Options.UseFont = True
        Me.RepositoryItemButtonEdit4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Request", 100, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Up, "", -25, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.RepositoryItemButtonEdit4.Name = "RepositoryItemButtonEdit4"
        Me.RepositoryItemButtonEdit4.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RepositoryItemPopupContainerEdit1
        '
        Me.RepositoryItemPopupContainerEdit1.AutoHeight = False
        Me.RepositoryItemPopupContainerEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemPopupContainerEdit1.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.RepositoryItemPopupContainerEdit1.Name = "RepositoryItemPopupContainerEdit1"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(12, 28)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(25, 14)
        Me.LabelControl4.TabIndex = 2
        Me.LabelControl4.Text = "Code"
        '
        'grpCtrlClient
        '
        Me.grpCtrlClient.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.grpCtrlClient.Appearance.Options.UseFont = True
        Me.grpCtrlClient.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.grpCtrlClient.AppearanceCaption.Options.UseFont = True
        Me.grpCtrlClient.Controls.Add(Me.ctxtFormType)
        Me.grpCtrlClient.Controls.Add(Me.ctxtformnumber)
        Me.grpCtrlClient.Controls.Add(Me.LabelControl8)
        Me.grpCtrlClient.Controls.Add(Me.LabelControl7)
        Me.grpCtrlClient.Controls.Add(Me.imgCboStatusType)
        Me.grpCtrlClient.Controls.Add(Me.LabelControl6)
        Me.grpCtrlClient.Controls.Add(Me.butEditClientCode)
        Me.grpCtrlClient.Controls.Add(Me.LabelControl2)
        Me.grpCtrlClient.Controls.Add(Me.LabelControl1)
        Me.grpCtrlClient.Controls.Add(Me.ctxtClName)
        Me.grpCtrlClient.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpCtrlClient.Location = New System.Drawing.Point(0, 0)
        Me.grpCtrlClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpCtrlClient.Name = "grpCtrlClient"
        Me.grpCtrlClient.Size = New System.Drawing.Size(242, 154)
        Me.grpCtrlClient.TabIndex = 0
        Me.grpCtrlClient.Text = "Client Information"
        '
        'ctxtFormType
        '
        Me.ctxtFormType.Enabled = False
        Me.ctxtFormType.Location = New System.Drawing.Point(91, 132)
        Me.ctxtFormType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtFormType.Name = "ctxtFormType"
        Me.ctxtFormType.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.ctxtFormType.Properties.Appearance.Options.UseFont = True
        Me.ctxtFormType.Size = New System.Drawing.Size(160, 20)
        Me.ctxtFormType.TabIndex = 12
        '
        'ctxtformnumber
        '
        Me.ctxtformnumber.Enabled = False
        Me.ctxtformnumber.Location = New System.Drawing.Point(91, 105)
        Me.ctxtformnumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtformnumber.Name = "ctxtformnumber"
        Me.ctxtformnumber.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.ctxtformnumber.Properties.Appearance.Options.UseFont = True
        Me.ctxtformnumber.Size = New System.Drawing.Size(160, 20)
        Me.ctxtformnumber.TabIndex = 11
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(9, 130)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl8.TabIndex = 9
        Me.LabelControl8.Text = "Form Type"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(8, 107)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl7.TabIndex = 8
        Me.LabelControl7.Text = "Form Number"
        '
        'imgCboStatusType
        '
        Me.imgCboStatusType.EditValue = "New Request"
        Me.imgCboStatusType.Location = New System.Drawing.Point(91, 75)
        Me.imgCboStatusType.MenuManager = Me.brMainMenu
        Me.imgCboStatusType.Name = "imgCboStatusType"
        Me.imgCboStatusType.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.imgCboStatusType.Properties.Appearance.Options.UseFont = True
        Me.imgCboStatusType.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.imgCboStatusType.Properties.AppearanceDropDown.Options.UseFont = True
        Me.imgCboStatusType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.imgCboStatusType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("BackOffice", "New Request", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Client", "Action RM", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Action Lead", "Action Lead", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Punch Request for Scanning", "Action CS", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Action Operation", "Action Operation", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Action Accounts", "Action Accounts", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Action Audit", "Action Audit", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Action Compliance", "Action Compliance", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Action CompPortal", "Action CompPortal", -1)})
        Me.imgCboStatusType.Size = New System.Drawing.Size(160, 20)
        Me.imgCboStatusType.TabIndex = 7
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(8, 80)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl6.TabIndex = 6
        Me.LabelControl6.Text = "Request Type"
        '
        'butEditClientCode
        '
        Me.butEditClientCode.Location = New System.Drawing.Point(91, 24)
        Me.butEditClientCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.butEditClientCode.MenuManager = Me.brMainMenu
        Me.butEditClientCode.Name = "butEditClientCode"
        Me.butEditClientCode.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.butEditClientCode.Properties.Appearance.Options.UseFont = True
        Me.butEditClientCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, False, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.butEditClientCode.Size = New System.Drawing.Size(100, 20)
        Me.butEditClientCode.TabIndex = 4
        Me.butEditClientCode.ToolTip = "Press Ctrl+F for search table"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(9, 54)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Name"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(10, 29)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(25, 14)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Code"
        '
        'ctxtClName
        '
        Me.ctxtClName.Enabled = False
        Me.ctxtClName.Location = New System.Drawing.Point(91, 48)
        Me.ctxtClName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtClName.Name = "ctxtClName"
        Me.ctxtClName.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.ctxtClName.Properties.Appearance.Options.UseFont = True
        Me.ctxtClName.Size = New System.Drawing.Size(160, 20)
        Me.ctxtClName.TabIndex = 1
        '
        'NavBarGroupControlContainer2
        '
        Me.NavBarGroupControlContainer2.Controls.Add(Me.rdoGrpAcceptReject)
        Me.NavBarGroupControlContainer2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.NavBarGroupControlContainer2.Name = "NavBarGroupControlContainer2"
        Me.NavBarGroupControlContainer2.Size = New System.Drawing.Size(247, 318)
        Me.NavBarGroupControlContainer2.TabIndex = 1
        '
        'rdoGrpAcceptReject
        '
        Me.rdoGrpAcceptReject.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdoGrpAcceptReject.EditValue = CShort(-1)
        Me.rdoGrpAcceptReject.Location = New System.Drawing.Point(0, 0)
        Me.rdoGrpAcceptReject.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rdoGrpAcceptReject.MenuManager = Me.brMainMenu
        Me.rdoGrpAcceptReject.Name = "rdoGrpAcceptReject"
        Me.rdoGrpAcceptReject.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoGrpAcceptReject.Properties.Appearance.Options.UseFont = True
        Me.rdoGrpAcceptReject.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.rdoGrpAcceptReject.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CShort(0), "Accept Request"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CShort(1), "Reject Request")})
        Me.rdoGrpAcceptReject.Size = New System.Drawing.Size(247, 68)
        Me.rdoGrpAcceptReject.TabIndex = 0
        '
        'NavBarGroupControlContainer3
        '
        Me.NavBarGroupControlContainer3.Controls.Add(Me.PanelControl2)
        Me.NavBarGroupControlContainer3.Controls.Add(Me.PanelControl1)
        Me.NavBarGroupControlContainer3.Name = "NavBarGroupControlContainer3"
        Me.NavBarGroupControlContainer3.Size = New System.Drawing.Size(259, 331)
        Me.NavBarGroupControlContainer3.TabIndex = 2
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.navCtrl_ReqStages)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 28)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(259, 303)
        Me.PanelControl2.TabIndex = 2
        '
        'navCtrl_ReqStages
        '
        Me.navCtrl_ReqStages.ActiveGroup = Me.navgrp_ReqStage_Dispatch
        Me.navCtrl_ReqStages.Controls.Add(Me.NavBarGroupControlContainer6)
        Me.navCtrl_ReqStages.Controls.Add(Me.NavBarGroupControlContainer8)
        Me.navCtrl_ReqStages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navCtrl_ReqStages.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.navgrp_ReqStage_Punched, Me.navgrp_ReqStage_ScanVer, Me.navgrp_ReqStage_Dispatch, Me.navgrp_ReqStage_RecvHo, Me.navgrp_ReqStage_VerDocHo, Me.navgrp_ReqStage_Update})
        Me.navCtrl_ReqStages.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.NavBarItem1, Me.Navitm_RecvAtHo, Me.Navitm_VerDocOk, Me.NavBarItem6, Me.Navitm_ScanVerify, Me.Navitm_ScanReject, Me.Navitm_VerDocReject, Me.Navitm_Callconfirm})
        Me.navCtrl_ReqStages.Location = New System.Drawing.Point(2, 2)
        Me.navCtrl_ReqStages.Name = "navCtrl_ReqStages"
        Me.navCtrl_ReqStages.OptionsNavPane.ExpandedWidth = 255
        Me.navCtrl_ReqStages.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.ExplorerBar
        Me.navCtrl_ReqStages.Size = New System.Drawing.Size(255, 299)
        Me.navCtrl_ReqStages.TabIndex = 0
        Me.navCtrl_ReqStages.Text = "NavBarControl1"
        '
        'navgrp_ReqStage_Dispatch
        '
        Me.navgrp_ReqStage_Dispatch.Appearance.Font = New System.Drawing.Font("Verdana", 9.8!)
        Me.navgrp_ReqStage_Dispatch.Appearance.Options.UseFont = True
        Me.navgrp_ReqStage_Dispatch.Caption = "Dispatch"
        Me.navgrp_ReqStage_Dispatch.ControlContainer = Me.NavBarGroupControlContainer8
        Me.navgrp_ReqStage_Dispatch.GroupClientHeight = 61
        Me.navgrp_ReqStage_Dispatch.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.navgrp_ReqStage_Dispatch.ImageOptions.SmallImage = CType(resources.GetObject("navgrp_ReqStage_Dispatch.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.navgrp_ReqStage_Dispatch.Name = "navgrp_ReqStage_Dispatch"
        Me.navgrp_ReqStage_Dispatch.Tag = "8"
        '
        'NavBarGroupControlContainer8
        '
        Me.NavBarGroupControlContainer8.Controls.Add(Me.lblDispatchDoc)
        Me.NavBarGroupControlContainer8.Name = "NavBarGroupControlContainer8"
        Me.NavBarGroupControlContainer8.Size = New System.Drawing.Size(247, 54)
        Me.NavBarGroupControlContainer8.TabIndex = 4
        '
        'lblDispatchDoc
        '
        Me.lblDispatchDoc.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lblDispatchDoc.Appearance.Image = CType(resources.GetObject("lblDispatchDoc.Appearance.Image"), System.Drawing.Image)
        Me.lblDispatchDoc.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDispatchDoc.Appearance.Options.UseFont = True
        Me.lblDispatchDoc.Appearance.Options.UseImage = True
        Me.lblDispatchDoc.Appearance.Options.UseImageAlign = True
        Me.lblDispatchDoc.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lblDispatchDoc.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftTop
        Me.lblDispatchDoc.Location = New System.Drawing.Point(11, 3)
        Me.lblDispatchDoc.Name = "lblDispatchDoc"
        Me.lblDispatchDoc.Size = New System.Drawing.Size(183, 36)
        Me.lblDispatchDoc.TabIndex = 1
        Me.lblDispatchDoc.Text = "Dispatch Documents"
        '
        'NavBarGroupControlContainer6
        '
        Me.NavBarGroupControlContainer6.Controls.Add(Me.lblPunchReq)
        Me.NavBarGroupControlContainer6.Name = "NavBarGroupControlContainer6"
        Me.NavBarGroupControlContainer6.Size = New System.Drawing.Size(247, 47)
        Me.NavBarGroupControlContainer6.TabIndex = 2
        '
        'lblPunchReq
        '
        Me.lblPunchReq.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lblPunchReq.Appearance.Image = CType(resources.GetObject("lblPunchReq.Appearance.Image"), System.Drawing.Image)
        Me.lblPunchReq.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPunchReq.Appearance.Options.UseFont = True
        Me.lblPunchReq.Appearance.Options.UseImage = True
        Me.lblPunchReq.Appearance.Options.UseImageAlign = True
        Me.lblPunchReq.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lblPunchReq.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftTop
        Me.lblPunchReq.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lblPunchReq.Location = New System.Drawing.Point(11, 3)
        Me.lblPunchReq.Name = "lblPunchReq"
        Me.lblPunchReq.Size = New System.Drawing.Size(183, 36)
        Me.lblPunchReq.TabIndex = 0
        Me.lblPunchReq.Text = "Request Punch for Scan"
        '
        'navgrp_ReqStage_Punched
        '
        Me.navgrp_ReqStage_Punched.Appearance.Font = New System.Drawing.Font("Verdana", 9.8!)
        Me.navgrp_ReqStage_Punched.Appearance.Options.UseFont = True
        Me.navgrp_ReqStage_Punched.Caption = "Punched"
        Me.navgrp_ReqStage_Punched.ControlContainer = Me.NavBarGroupControlContainer6
        Me.navgrp_ReqStage_Punched.GroupClientHeight = 54
        Me.navgrp_ReqStage_Punched.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.navgrp_ReqStage_Punched.ImageOptions.SmallImage = CType(resources.GetObject("navgrp_ReqStage_Punched.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.navgrp_ReqStage_Punched.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem1)})
        Me.navgrp_ReqStage_Punched.Name = "navgrp_ReqStage_Punched"
        Me.navgrp_ReqStage_Punched.Tag = "1"
        '
        'NavBarItem1
        '
        Me.NavBarItem1.Caption = "NavBarItem1"
        Me.NavBarItem1.Name = "NavBarItem1"
        '
        'navgrp_ReqStage_ScanVer
        '
        Me.navgrp_ReqStage_ScanVer.Appearance.Font = New System.Drawing.Font("Verdana", 9.8!)
        Me.navgrp_ReqStage_ScanVer.Appearance.Options.UseFont = True
        Me.navgrp_ReqStage_ScanVer.Caption = "Verify For Scan"
        Me.navgrp_ReqStage_ScanVer.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.navgrp_ReqStage_ScanVer.ImageOptions.SmallImage = CType(resources.GetObject("navgrp_ReqStage_ScanVer.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.navgrp_ReqStage_ScanVer.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.Navitm_ScanVerify), New DevExpress.XtraNavBar.NavBarItemLink(Me.Navitm_ScanReject)})
        Me.navgrp_ReqStage_ScanVer.Name = "navgrp_ReqStage_ScanVer"
        Me.navgrp_ReqStage_ScanVer.Tag = "3"
        '
        'Navitm_ScanVerify
        '
        Me.Navitm_ScanVerify.Appearance.Font = New System.Drawing.Font("Verdana", 9.8!)
        Me.Navitm_ScanVerify.Appearance.Options.UseFont = True
        Me.Navitm_ScanVerify.Caption = "Request Verify Scan"
        Me.Navitm_ScanVerify.ImageOptions.LargeImage = Global.WindowsApplication1.My.Resources.Resources.VERIFY
        Me.Navitm_ScanVerify.Name = "Navitm_ScanVerify"
        ToolTipTitleItem3.Text = "Request Verify Scan"
        ToolTipItem5.Appearance.Image = CType(resources.GetObject("resource.Image4"), System.Drawing.Image)
        ToolTipItem5.Appearance.Options.UseImage = True
        ToolTipItem5.ImageOptions.Image = CType(resources.GetObject("resource.Image5"), System.Drawing.Image)
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Verify the scanned request"
        SuperToolTip5.Items.Add(ToolTipTitleItem3)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.Navitm_ScanVerify.SuperTip = SuperToolTip5
        Me.Navitm_ScanVerify.Tag = "7"
        '
        'Navitm_ScanReject
        '
        Me.Navitm_ScanReject.Appearance.Font = New System.Drawing.Font("Verdana", 9.8!)
        Me.Navitm_ScanReject.Appearance.Options.UseFont = True
        Me.Navitm_ScanReject.Caption = "Ready for Scanning"
        Me.Navitm_ScanReject.ImageOptions.LargeImage = CType(resources.GetObject("Navitm_ScanReject.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Navitm_ScanReject.Name = "Navitm_ScanReject"
        ToolTipTitleItem4.Text = "Request Verify Scan"
        ToolTipItem6.Appearance.Image = CType(resources.GetObject("resource.Image6"), System.Drawing.Image)
        ToolTipItem6.Appearance.Options.UseImage = True
        ToolTipItem6.ImageOptions.Image = CType(resources.GetObject("resource.Image7"), System.Drawing.Image)
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Mark the request ready for scanning"
        SuperToolTip6.Items.Add(ToolTipTitleItem4)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.Navitm_ScanReject.SuperTip = SuperToolTip6
        Me.Navitm_ScanReject.Tag = "4"
        '
        'navgrp_ReqStage_RecvHo
        '
        Me.navgrp_ReqStage_RecvHo.Appearance.Font = New System.Drawing.Font("Verdana", 9.8!)
        Me.navgrp_ReqStage_RecvHo.Appearance.Options.UseFont = True
        Me.navgrp_ReqStage_RecvHo.Caption = "Received At HO"
        Me.navgrp_ReqStage_RecvHo.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.navgrp_ReqStage_RecvHo.ImageOptions.SmallImage = CType(resources.GetObject("navgrp_ReqStage_RecvHo.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.navgrp_ReqStage_RecvHo.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.Navitm_RecvAtHo)})
        Me.navgrp_ReqStage_RecvHo.Name = "navgrp_ReqStage_RecvHo"
        Me.navgrp_ReqStage_RecvHo.Tag = "11"
        '
        'Navitm_RecvAtHo
        '
        Me.Navitm_RecvAtHo.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Navitm_RecvAtHo.Appearance.Options.UseFont = True
        Me.Navitm_RecvAtHo.Caption = "Punch Request for Scan"
        Me.Navitm_RecvAtHo.ImageOptions.LargeImage = CType(resources.GetObject("Navitm_RecvAtHo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Navitm_RecvAtHo.ImageOptions.SmallImage = CType(resources.GetObject("Navitm_RecvAtHo.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.Navitm_RecvAtHo.Name = "Navitm_RecvAtHo"
        Me.Navitm_RecvAtHo.Tag = "A"
        '
        'navgrp_ReqStage_VerDocHo
        '
        Me.navgrp_ReqStage_VerDocHo.Appearance.Font = New System.Drawing.Font("Verdana", 9.8!)
        Me.navgrp_ReqStage_VerDocHo.Appearance.Options.UseFont = True
        Me.navgrp_ReqStage_VerDocHo.Caption = "Verify Doc"
        Me.navgrp_ReqStage_VerDocHo.Expanded = True
        Me.navgrp_ReqStage_VerDocHo.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.navgrp_ReqStage_VerDocHo.ImageOptions.SmallImage = CType(resources.GetObject("navgrp_ReqStage_VerDocHo.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.navgrp_ReqStage_VerDocHo.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.Navitm_VerDocOk), New DevExpress.XtraNavBar.NavBarItemLink(Me.Navitm_VerDocReject)})
        Me.navgrp_ReqStage_VerDocHo.Name = "navgrp_ReqStage_VerDocHo"
        Me.navgrp_ReqStage_VerDocHo.Tag = "B"
        '
        'Navitm_VerDocOk
        '
        Me.Navitm_VerDocOk.Appearance.Font = New System.Drawing.Font("Verdana", 9.8!)
        Me.Navitm_VerDocOk.Appearance.Options.UseFont = True
        Me.Navitm_VerDocOk.Caption = "Request Verify Document"
        Me.Navitm_VerDocOk.ImageOptions.LargeImage = CType(resources.GetObject("Navitm_VerDocOk.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Navitm_VerDocOk.Name = "Navitm_VerDocOk"
        ToolTipTitleItem5.Text = "Verify Document"
        ToolTipItem7.Appearance.Image = CType(resources.GetObject("resource.Image8"), System.Drawing.Image)
        ToolTipItem7.Appearance.Options.UseImage = True
        ToolTipItem7.ImageOptions.Image = CType(resources.GetObject("resource.Image9"), System.Drawing.Image)
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Request Verify Document"
        SuperToolTip7.Items.Add(ToolTipTitleItem5)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.Navitm_VerDocOk.SuperTip = SuperToolTip7
        Me.Navitm_VerDocOk.Tag = "7"
        '
        'Navitm_VerDocReject
        '
        Me.Navitm_VerDocReject.Appearance.Font = New System.Drawing.Font("Verdana", 9.8!)
        Me.Navitm_VerDocReject.Appearance.Options.UseFont = True
        Me.Navitm_VerDocReject.Caption = "Documents Verification"
        Me.Navitm_VerDocReject.ImageOptions.LargeImage = CType(resources.GetObject("Navitm_VerDocReject.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Navitm_VerDocReject.Name = "Navitm_VerDocReject"
        ToolTipTitleItem6.Text = "Verify Document"
        ToolTipItem8.Appearance.Image = CType(resources.GetObject("resource.Image10"), System.Drawing.Image)
        ToolTipItem8.Appearance.Options.UseImage = True
        ToolTipItem8.ImageOptions.Image = CType(resources.GetObject("resource.Image11"), System.Drawing.Image)
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Verify the received documents"
        SuperToolTip8.Items.Add(ToolTipTitleItem6)
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.Navitm_VerDocReject.SuperTip = SuperToolTip8
        Me.Navitm_VerDocReject.Tag = "7"
        '
        'navgrp_ReqStage_Update
        '
        Me.navgrp_ReqStage_Update.Appearance.Font = New System.Drawing.Font("Verdana", 9.8!)
        Me.navgrp_ReqStage_Update.Appearance.Options.UseFont = True
        Me.navgrp_ReqStage_Update.Caption = "Update"
        Me.navgrp_ReqStage_Update.Expanded = True
        Me.navgrp_ReqStage_Update.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.navgrp_ReqStage_Update.ImageOptions.SmallImage = CType(resources.GetObject("navgrp_ReqStage_Update.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.navgrp_ReqStage_Update.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem6)})
        Me.navgrp_ReqStage_Update.Name = "navgrp_ReqStage_Update"
        Me.navgrp_ReqStage_Update.Tag = "12"
        '
        'NavBarItem6
        '
        Me.NavBarItem6.Appearance.Font = New System.Drawing.Font("Verdana", 9.8!)
        Me.NavBarItem6.Appearance.Options.UseFont = True
        Me.NavBarItem6.Caption = "Ready For Compliance"
        Me.NavBarItem6.ImageOptions.LargeImage = CType(resources.GetObject("NavBarItem6.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.NavBarItem6.Name = "NavBarItem6"
        Me.NavBarItem6.Tag = "3"
        '
        'Navitm_Callconfirm
        '
        Me.Navitm_Callconfirm.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Navitm_Callconfirm.Appearance.Options.UseFont = True
        Me.Navitm_Callconfirm.Caption = "Call confirm "
        Me.Navitm_Callconfirm.ImageOptions.LargeImage = Global.WindowsApplication1.My.Resources.Resources.LD_SAVE
        Me.Navitm_Callconfirm.Name = "Navitm_Callconfirm"
        ToolTipTitleItem7.Text = "Call confirm "
        ToolTipItem9.Appearance.Image = Global.WindowsApplication1.My.Resources.Resources.LD_SAVE
        ToolTipItem9.Appearance.Options.UseImage = True
        ToolTipItem9.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.LD_SAVE
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Call confirm "
        SuperToolTip9.Items.Add(ToolTipTitleItem7)
        SuperToolTip9.Items.Add(ToolTipItem9)
        Me.Navitm_Callconfirm.SuperTip = SuperToolTip9
        Me.Navitm_Callconfirm.Tag = "D"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.butconfirm)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(259, 28)
        Me.PanelControl1.TabIndex = 1
        '
        'butconfirm
        '
        Me.butconfirm.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butconfirm.Appearance.Options.UseFont = True
        Me.butconfirm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.butconfirm.Enabled = False
        Me.butconfirm.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.kcall
        Me.butconfirm.Location = New System.Drawing.Point(2, 2)
        Me.butconfirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.butconfirm.Name = "butconfirm"
        Me.butconfirm.Size = New System.Drawing.Size(255, 24)
        Me.butconfirm.TabIndex = 1
        Me.butconfirm.Tag = "D"
        Me.butconfirm.Text = "Call confirm "
        '
        'navgrpProfileReq
        '
        Me.navgrpProfileReq.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.navgrpProfileReq.Appearance.Options.UseFont = True
        Me.navgrpProfileReq.AppearanceBackground.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.navgrpProfileReq.AppearanceBackground.Options.UseFont = True
        Me.navgrpProfileReq.AppearanceHotTracked.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.navgrpProfileReq.AppearanceHotTracked.Options.UseFont = True
        Me.navgrpProfileReq.AppearancePressed.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.navgrpProfileReq.AppearancePressed.Options.UseFont = True
        Me.navgrpProfileReq.Caption = "Request"
        Me.navgrpProfileReq.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.SmallIconsList
        Me.navgrpProfileReq.ImageOptions.SmallImage = CType(resources.GetObject("navgrpProfileReq.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.navgrpProfileReq.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.nvItemName), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarSeparatorItem1), New DevExpress.XtraNavBar.NavBarItemLink(Me.nvItemAddress), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarSeparatorItem3), New DevExpress.XtraNavBar.NavBarItemLink(Me.nvItemDPTrading), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarSeparatorItem4), New DevExpress.XtraNavBar.NavBarItemLink(Me.nvItemBank), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarSeparatorItem5), New DevExpress.XtraNavBar.NavBarItemLink(Me.nvItemThirdPartyAutho), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarSeparatorItem6), New DevExpress.XtraNavBar.NavBarItemLink(Me.nvItemEContract_Diet)})
        Me.navgrpProfileReq.Name = "navgrpProfileReq"
        '
        'nvItemName
        '
        Me.nvItemName.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemName.Appearance.Options.UseFont = True
        Me.nvItemName.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemName.AppearanceDisabled.Options.UseFont = True
        Me.nvItemName.AppearanceHotTracked.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemName.AppearanceHotTracked.Options.UseFont = True
        Me.nvItemName.AppearancePressed.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemName.AppearancePressed.Options.UseFont = True
        Me.nvItemName.Caption = "Client Name"
        Me.nvItemName.ImageOptions.SmallImage = CType(resources.GetObject("nvItemName.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.nvItemName.Name = "nvItemName"
        Me.nvItemName.Tag = CType(0, Short)
        '
        'NavBarSeparatorItem1
        '
        Me.NavBarSeparatorItem1.CanDrag = False
        Me.NavBarSeparatorItem1.Enabled = False
        Me.NavBarSeparatorItem1.Hint = Nothing
        Me.NavBarSeparatorItem1.Name = "NavBarSeparatorItem1"
        '
        'nvItemAddress
        '
        Me.nvItemAddress.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemAddress.Appearance.Options.UseFont = True
        Me.nvItemAddress.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemAddress.AppearanceDisabled.Options.UseFont = True
        Me.nvItemAddress.AppearanceHotTracked.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemAddress.AppearanceHotTracked.Options.UseFont = True
        Me.nvItemAddress.AppearancePressed.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemAddress.AppearancePressed.Options.UseFont = True
        Me.nvItemAddress.Caption = "Other Info"
        Me.nvItemAddress.ImageOptions.SmallImage = CType(resources.GetObject("nvItemAddress.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.nvItemAddress.Name = "nvItemAddress"
        Me.nvItemAddress.Tag = CType(2, Short)
        '
        'NavBarSeparatorItem3
        '
        Me.NavBarSeparatorItem3.CanDrag = False
        Me.NavBarSeparatorItem3.Enabled = False
        Me.NavBarSeparatorItem3.Hint = Nothing
        Me.NavBarSeparatorItem3.Name = "NavBarSeparatorItem3"
        '
        'nvItemDPTrading
        '
        Me.nvItemDPTrading.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemDPTrading.Appearance.Options.UseFont = True
        Me.nvItemDPTrading.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemDPTrading.AppearanceDisabled.Options.UseFont = True
        Me.nvItemDPTrading.AppearanceHotTracked.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemDPTrading.AppearanceHotTracked.Options.UseFont = True
        Me.nvItemDPTrading.AppearancePressed.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemDPTrading.AppearancePressed.Options.UseFont = True
        Me.nvItemDPTrading.Caption = "DP Details"
        Me.nvItemDPTrading.ImageOptions.SmallImage = CType(resources.GetObject("nvItemDPTrading.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.nvItemDPTrading.Name = "nvItemDPTrading"
        Me.nvItemDPTrading.Tag = CType(1, Short)
        '
        'NavBarSeparatorItem4
        '
        Me.NavBarSeparatorItem4.CanDrag = False
        Me.NavBarSeparatorItem4.Enabled = False
        Me.NavBarSeparatorItem4.Hint = Nothing
        Me.NavBarSeparatorItem4.Name = "NavBarSeparatorItem4"
        '
        'nvItemBank
        '
        Me.nvItemBank.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemBank.Appearance.Options.UseFont = True
        Me.nvItemBank.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemBank.AppearanceDisabled.Options.UseFont = True
        Me.nvItemBank.AppearanceHotTracked.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemBank.AppearanceHotTracked.Options.UseFont = True
        Me.nvItemBank.AppearancePressed.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemBank.AppearancePressed.Options.UseFont = True
        Me.nvItemBank.Caption = "Bank Details"
        Me.nvItemBank.ImageOptions.SmallImage = CType(resources.GetObject("nvItemBank.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.nvItemBank.Name = "nvItemBank"
        Me.nvItemBank.Tag = CType(3, Short)
        '
        'NavBarSeparatorItem5
        '
        Me.NavBarSeparatorItem5.CanDrag = False
        Me.NavBarSeparatorItem5.Enabled = False
        Me.NavBarSeparatorItem5.Hint = Nothing
        Me.NavBarSeparatorItem5.Name = "NavBarSeparatorItem5"
        '
        'nvItemThirdPartyAutho
        '
        Me.nvItemThirdPartyAutho.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemThirdPartyAutho.Appearance.Options.UseFont = True
        Me.nvItemThirdPartyAutho.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemThirdPartyAutho.AppearanceDisabled.Options.UseFont = True
        Me.nvItemThirdPartyAutho.AppearanceHotTracked.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemThirdPartyAutho.AppearanceHotTracked.Options.UseFont = True
        Me.nvItemThirdPartyAutho.AppearancePressed.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemThirdPartyAutho.AppearancePressed.Options.UseFont = True
        Me.nvItemThirdPartyAutho.Caption = "Third Party AUTHO"
        Me.nvItemThirdPartyAutho.ImageOptions.SmallImage = CType(resources.GetObject("nvItemThirdPartyAutho.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.nvItemThirdPartyAutho.Name = "nvItemThirdPartyAutho"
        Me.nvItemThirdPartyAutho.Tag = CType(4, Short)
        '
        'NavBarSeparatorItem6
        '
        Me.NavBarSeparatorItem6.CanDrag = False
        Me.NavBarSeparatorItem6.Enabled = False
        Me.NavBarSeparatorItem6.Hint = Nothing
        Me.NavBarSeparatorItem6.Name = "NavBarSeparatorItem6"
        '
        'nvItemEContract_Diet
        '
        Me.nvItemEContract_Diet.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemEContract_Diet.Appearance.Options.UseFont = True
        Me.nvItemEContract_Diet.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemEContract_Diet.AppearanceDisabled.Options.UseFont = True
        Me.nvItemEContract_Diet.AppearanceHotTracked.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemEContract_Diet.AppearanceHotTracked.Options.UseFont = True
        Me.nvItemEContract_Diet.AppearancePressed.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.nvItemEContract_Diet.AppearancePressed.Options.UseFont = True
        Me.nvItemEContract_Diet.Caption = "ECONTRACT_DTLS"
        Me.nvItemEContract_Diet.ImageOptions.SmallImage = CType(resources.GetObject("nvItemEContract_Diet.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.nvItemEContract_Diet.Name = "nvItemEContract_Diet"
        Me.nvItemEContract_Diet.Tag = CType(5, Short)
        '
        'navgrpAcceptRej
        '
        Me.navgrpAcceptRej.Caption = "Accept Reject Request"
        Me.navgrpAcceptRej.ControlContainer = Me.NavBarGroupControlContainer2
        Me.navgrpAcceptRej.GroupClientHeight = 80
        Me.navgrpAcceptRej.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.navgrpAcceptRej.ImageOptions.SmallImage = CType(resources.GetObject("navgrpAcceptRej.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.navgrpAcceptRej.Name = "navgrpAcceptRej"
        Me.navgrpAcceptRej.Visible = False
        '
        'navgrpRequestStages
        '
        Me.navgrpRequestStages.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.navgrpRequestStages.Appearance.Options.UseFont = True
        Me.navgrpRequestStages.AppearanceBackground.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.navgrpRequestStages.AppearanceBackground.Options.UseFont = True
        Me.navgrpRequestStages.AppearanceHotTracked.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.navgrpRequestStages.AppearanceHotTracked.Options.UseFont = True
        Me.navgrpRequestStages.AppearancePressed.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.navgrpRequestStages.AppearancePressed.Options.UseFont = True
        Me.navgrpRequestStages.Caption = "Complete Request"
        Me.navgrpRequestStages.ControlContainer = Me.NavBarGroupControlContainer3
        Me.navgrpRequestStages.GroupClientHeight = 80
        Me.navgrpRequestStages.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.navgrpRequestStages.ImageOptions.SmallImage = CType(resources.GetObject("navgrpRequestStages.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.navgrpRequestStages.Name = "navgrpRequestStages"
        '
        'NavBarSeparatorItem2
        '
        Me.NavBarSeparatorItem2.CanDrag = False
        Me.NavBarSeparatorItem2.Enabled = False
        Me.NavBarSeparatorItem2.Hint = Nothing
        Me.NavBarSeparatorItem2.Name = "NavBarSeparatorItem2"
        '
        'NavBarSeparatorItem8
        '
        Me.NavBarSeparatorItem8.CanDrag = False
        Me.NavBarSeparatorItem8.Enabled = False
        Me.NavBarSeparatorItem8.Hint = Nothing
        Me.NavBarSeparatorItem8.Name = "NavBarSeparatorItem8"
        '
        'NavBarSeparatorItem9
        '
        Me.NavBarSeparatorItem9.CanDrag = False
        Me.NavBarSeparatorItem9.Enabled = False
        Me.NavBarSeparatorItem9.Hint = Nothing
        Me.NavBarSeparatorItem9.Name = "NavBarSeparatorItem9"
        '
        'NavBarSeparatorItem10
        '
        Me.NavBarSeparatorItem10.CanDrag = False
        Me.NavBarSeparatorItem10.Enabled = False
        Me.NavBarSeparatorItem10.Hint = Nothing
        Me.NavBarSeparatorItem10.Name = "NavBarSeparatorItem10"
        '
        'NavBarSeparatorItem11
        '
        Me.NavBarSeparatorItem11.CanDrag = False
        Me.NavBarSeparatorItem11.Enabled = False
        Me.NavBarSeparatorItem11.Hint = Nothing
        Me.NavBarSeparatorItem11.Name = "NavBarSeparatorItem11"
        '
        'NavBarSeparatorItem12
        '
        Me.NavBarSeparatorItem12.CanDrag = False
        Me.NavBarSeparatorItem12.Enabled = False
        Me.NavBarSeparatorItem12.Hint = Nothing
        Me.NavBarSeparatorItem12.Name = "NavBarSeparatorItem12"
        '
        'ImgColIcons
        '
        Me.ImgColIcons.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImgColIcons.ImageStream = CType(resources.GetObject("ImgColIcons.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgColIcons.InsertGalleryImage("unlockeduser_32x32.png", "images/security/unlockeduser_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/security/unlockeduser_32x32.png"), 0)
        Me.ImgColIcons.Images.SetKeyName(0, "unlockeduser_32x32.png")
        Me.ImgColIcons.InsertGalleryImage("user_32x32.png", "images/people/user_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/people/user_32x32.png"), 1)
        Me.ImgColIcons.Images.SetKeyName(1, "user_32x32.png")
        Me.ImgColIcons.InsertGalleryImage("useraccount_32x32.png", "images/miscellaneous/useraccount_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/miscellaneous/useraccount_32x32.png"), 2)
        Me.ImgColIcons.Images.SetKeyName(2, "useraccount_32x32.png")
        Me.ImgColIcons.InsertGalleryImage("docsproperties_32x32.png", "images/miscellaneous/docsproperties_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/miscellaneous/docsproperties_32x32.png"), 3)
        Me.ImgColIcons.Images.SetKeyName(3, "docsproperties_32x32.png")
        Me.ImgColIcons.InsertGalleryImage("CurrentUser_32x32.png", "images/people/CurrentUser_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/people/CurrentUser_32x32.png"), 4)
        Me.ImgColIcons.Images.SetKeyName(4, "CurrentUser_32x32.png")
        Me.ImgColIcons.Images.SetKeyName(5, "Report.ico")
        Me.ImgColIcons.InsertGalleryImage("filetype_pdf_32x32.png", "office2013/fileformats/filetype_pdf_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("office2013/fileformats/filetype_pdf_32x32.png"), 6)
        Me.ImgColIcons.Images.SetKeyName(6, "filetype_pdf_32x32.png")
        Me.ImgColIcons.InsertGalleryImage("filetype_image_32x32.png", "office2013/fileformats/filetype_image_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("office2013/fileformats/filetype_image_32x32.png"), 7)
        Me.ImgColIcons.Images.SetKeyName(7, "filetype_image_32x32.png")
        '
        'Bar2
        '
        Me.Bar2.BarName = "Tools"
        Me.Bar2.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Top
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.Offset = 37
        Me.Bar2.Text = "Tools"
        '
        'Bar3
        '
        Me.Bar3.BarName = "Tools"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Top
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar3.Offset = 37
        Me.Bar3.Text = "Tools"
        '
        'pnlParent
        '
        Me.pnlParent.Controls.Add(Me.SplitContCtrl)
        Me.pnlParent.Controls.Add(Me.navBarSelection)
        Me.pnlParent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlParent.Location = New System.Drawing.Point(0, 74)
        Me.pnlParent.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlParent.Name = "pnlParent"
        Me.pnlParent.Size = New System.Drawing.Size(1300, 513)
        Me.pnlParent.TabIndex = 7
        '
        'SplitContCtrl
        '
        Me.SplitContCtrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContCtrl.Location = New System.Drawing.Point(261, 2)
        Me.SplitContCtrl.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.SplitContCtrl.Name = "SplitContCtrl"
        '
        'SplitContCtrl.Panel1
        '
        Me.SplitContCtrl.Panel1.Controls.Add(Me.pnlMain)
        Me.SplitContCtrl.Panel1.Text = "Panel1"
        '
        'SplitContCtrl.Panel2
        '
        Me.SplitContCtrl.Panel2.Controls.Add(Me.tabCtrlUploadDoc)
        Me.SplitContCtrl.Panel2.MinSize = 100
        Me.SplitContCtrl.Panel2.Text = "Panel2"
        Me.SplitContCtrl.Size = New System.Drawing.Size(1037, 509)
        Me.SplitContCtrl.SplitterPosition = 678
        Me.SplitContCtrl.TabIndex = 1
        Me.SplitContCtrl.Text = "SplitContainerControl1"
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.tabCtrlProfile)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(678, 509)
        Me.pnlMain.TabIndex = 0
        '
        'tabCtrlProfile
        '
        Me.tabCtrlProfile.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.tabCtrlProfile.Appearance.Options.UseFont = True
        Me.tabCtrlProfile.ClosePageButtonShowMode = DevExpress.XtraTab.ClosePageButtonShowMode.InActiveTabPageAndTabControlHeader
        Me.tabCtrlProfile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCtrlProfile.Location = New System.Drawing.Point(2, 2)
        Me.tabCtrlProfile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tabCtrlProfile.Name = "tabCtrlProfile"
        Me.tabCtrlProfile.Size = New System.Drawing.Size(674, 505)
        Me.tabCtrlProfile.TabIndex = 0
        '
        'tabCtrlUploadDoc
        '
        Me.tabCtrlUploadDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCtrlUploadDoc.Location = New System.Drawing.Point(0, 0)
        Me.tabCtrlUploadDoc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tabCtrlUploadDoc.Name = "tabCtrlUploadDoc"
        Me.tabCtrlUploadDoc.Size = New System.Drawing.Size(354, 509)
        Me.tabCtrlUploadDoc.TabIndex = 0
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.PdfViewer2)
        Me.pnlTop.Controls.Add(Me.cmd_changedt)
        Me.pnlTop.Controls.Add(Me.cmd_priviousimage)
        Me.pnlTop.Controls.Add(Me.cmdView_sign)
        Me.pnlTop.Controls.Add(Me.UcStageIndicator1)
        Me.pnlTop.Controls.Add(Me.txtFocus)
        Me.pnlTop.Controls.Add(Me.popctrlcontRequests)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 33)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1300, 41)
        Me.pnlTop.TabIndex = 5
        '
        'PdfViewer2
        '
        Me.PdfViewer2.Location = New System.Drawing.Point(996, 62)
        Me.PdfViewer2.Name = "PdfViewer2"
        Me.PdfViewer2.Size = New System.Drawing.Size(248, 314)
        Me.PdfViewer2.TabIndex = 17
        '
        'cmd_changedt
        '
        Me.cmd_changedt.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_changedt.Appearance.Options.UseFont = True
        Me.cmd_changedt.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmd_changedt.Location = New System.Drawing.Point(990, 2)
        Me.cmd_changedt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmd_changedt.Name = "cmd_changedt"
        Me.cmd_changedt.Size = New System.Drawing.Size(77, 37)
        Me.cmd_changedt.TabIndex = 16
        Me.cmd_changedt.Text = "Change Date"
        '
        'cmd_priviousimage
        '
        Me.cmd_priviousimage.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_priviousimage.Appearance.Options.UseFont = True
        Me.cmd_priviousimage.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmd_priviousimage.Location = New System.Drawing.Point(904, 2)
        Me.cmd_priviousimage.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmd_priviousimage.Name = "cmd_priviousimage"
        Me.cmd_priviousimage.Size = New System.Drawing.Size(86, 37)
        Me.cmd_priviousimage.TabIndex = 15
        Me.cmd_priviousimage.Text = "Pre Image"
        '
        'cmdView_sign
        '
        Me.cmdView_sign.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdView_sign.Appearance.Options.UseFont = True
        Me.cmdView_sign.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdView_sign.Location = New System.Drawing.Point(819, 2)
        Me.cmdView_sign.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdView_sign.Name = "cmdView_sign"
        Me.cmdView_sign.Size = New System.Drawing.Size(85, 37)
        Me.cmdView_sign.TabIndex = 14
        Me.cmdView_sign.Text = "View Sign"
        '
        'UcStageIndicator1
        '
        Me.UcStageIndicator1.Dock = System.Windows.Forms.DockStyle.Left
        Me.UcStageIndicator1.Location = New System.Drawing.Point(2, 2)
        Me.UcStageIndicator1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.UcStageIndicator1.Name = "UcStageIndicator1"
        Me.UcStageIndicator1.Size = New System.Drawing.Size(817, 37)
        Me.UcStageIndicator1.TabIndex = 13
        '
        'txtFocus
        '
        Me.txtFocus.EditValue = "cbo_moduType55"
        Me.txtFocus.Location = New System.Drawing.Point(67, 51)
        Me.txtFocus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtFocus.MenuManager = Me.brMainMenu
        Me.txtFocus.Name = "txtFocus"
        Me.txtFocus.Size = New System.Drawing.Size(271, 20)
        Me.txtFocus.TabIndex = 12
        '
        'barbutitemProf
        '
        Me.barbutitemProf.ActAsDropDown = True
        Me.barbutitemProf.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.barbutitemProf.Caption = "Request"
        Me.barbutitemProf.Id = 6
        Me.barbutitemProf.ImageOptions.ImageIndex = 9
        Me.barbutitemProf.ImageOptions.LargeImage = CType(resources.GetObject("barbutitemProf.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barbutitemProf.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.barbutitemProf.ItemAppearance.Normal.Options.UseFont = True
        Me.barbutitemProf.ItemAppearance.Pressed.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barbutitemProf.ItemAppearance.Pressed.Options.UseFont = True
        Me.barbutitemProf.Name = "barbutitemProf"
        Me.barbutitemProf.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipItem10.Text = "Requests"
        SuperToolTip10.Items.Add(ToolTipItem10)
        Me.barbutitemProf.SuperTip = SuperToolTip10
        '
        'PdfViewer1
        '
        Me.PdfViewer1.Location = New System.Drawing.Point(215, 109)
        Me.PdfViewer1.Name = "PdfViewer1"
        Me.PdfViewer1.Size = New System.Drawing.Size(150, 150)
        Me.PdfViewer1.TabIndex = 0
        '
        'GridControl1
        '
        Me.GridControl1.Location = New System.Drawing.Point(120, 114)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.brMainMenu
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(8, 8)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        '
        'FrmDalvezoPCR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1300, 610)
        Me.Controls.Add(Me.pnlParent)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmDalvezoPCR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PCR Entry"
        CType(Me.navBarSelection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navBarSelection.ResumeLayout(False)
        Me.NavBarGroupControlContainer1.ResumeLayout(False)
        CType(Me.grpCtrlOther, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCtrlOther.ResumeLayout(False)
        Me.grpCtrlOther.PerformLayout()
        CType(Me.chkcboChngEffected.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCtrlDp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCtrlDp.ResumeLayout(False)
        Me.grpCtrlDp.PerformLayout()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.butEditBranchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popctrlcontRequests, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popctrlcontRequests.ResumeLayout(False)
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPopupContainerEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCtrlClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCtrlClient.ResumeLayout(False)
        Me.grpCtrlClient.PerformLayout()
        CType(Me.ctxtFormType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtformnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCboStatusType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.butEditClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarGroupControlContainer2.ResumeLayout(False)
        CType(Me.rdoGrpAcceptReject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarGroupControlContainer3.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.navCtrl_ReqStages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navCtrl_ReqStages.ResumeLayout(False)
        Me.NavBarGroupControlContainer8.ResumeLayout(False)
        Me.NavBarGroupControlContainer8.PerformLayout()
        Me.NavBarGroupControlContainer6.ResumeLayout(False)
        Me.NavBarGroupControlContainer6.PerformLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.ImgColIcons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlParent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlParent.ResumeLayout(False)
        CType(Me.SplitContCtrl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContCtrl.ResumeLayout(False)
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        CType(Me.tabCtrlProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCtrlUploadDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.txtFocus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
