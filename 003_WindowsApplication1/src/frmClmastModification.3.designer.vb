Partial Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClmastModification))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarstatus = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.barStaticItemfrmInwardDate = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarMaker = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ctxtPcrNumber = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLdBackoffCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFormNumber = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.leactype = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkClientDetails = New DevExpress.XtraEditors.CheckEdit()
        Me.chkAddressDetails = New DevExpress.XtraEditors.CheckEdit()
        Me.chkbankdetails = New DevExpress.XtraEditors.CheckEdit()
        Me.chkDpDetails = New DevExpress.XtraEditors.CheckEdit()
        Me.chkContactDetails = New DevExpress.XtraEditors.CheckEdit()
        Me.chkProxyDetails = New DevExpress.XtraEditors.CheckEdit()
        Me.chkNomineeDetails = New DevExpress.XtraEditors.CheckEdit()
        Me.chkOtherDetails = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSegmentdetails = New DevExpress.XtraEditors.CheckEdit()
        Me.chkMarginTrading = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.chkLocationChange = New DevExpress.XtraEditors.CheckEdit()
        Me.chkkraCoparcener = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCategoryChange = New DevExpress.XtraEditors.CheckEdit()
        Me.chkInternetTrading = New DevExpress.XtraEditors.CheckEdit()
        Me.chkAdharUpdate = New DevExpress.XtraEditors.CheckEdit()
        Me.chkUserDefined = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCheckEntry = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSchemecode = New DevExpress.XtraEditors.CheckEdit()
        Me.chkODINdiet = New DevExpress.XtraEditors.CheckEdit()
        Me.chkMobileTrading = New DevExpress.XtraEditors.CheckEdit()
        Me.chkauthorequest = New DevExpress.XtraEditors.CheckEdit()
        Me.chkOnlineDiet = New DevExpress.XtraEditors.CheckEdit()
        Me.chkpromotional = New DevExpress.XtraEditors.CheckEdit()
        Me.chkAnnualIncome = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSebiretain = New DevExpress.XtraEditors.CheckEdit()
        Me.chkclstatus = New DevExpress.XtraEditors.CheckEdit()
        Me.lblrejectremark = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtRejectionRemark = New DevExpress.XtraEditors.TextEdit()
        Me.cmdchangedata = New DevExpress.XtraEditors.SimpleButton()
        Me.leoption = New DevExpress.XtraEditors.LookUpEdit()
        Me.lbloption = New DevExpress.XtraEditors.LabelControl()
        Me.panelBranchUpload = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.pcDocument = New DevExpress.XtraEditors.PopupContainerEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnLoadDoc = New DevExpress.XtraEditors.ButtonEdit()
        Me.grConClientList = New DevExpress.XtraGrid.GridControl()
        Me.grVwClientList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabCtrlUploadDoc = New DevExpress.XtraTab.XtraTabControl()
        Me.tabpageMain = New DevExpress.XtraTab.XtraTabControl()
        Me.tabpageClientdetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tabpageAddressdetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpageContactdetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpageDpdetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpageBankdetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpageNomineedetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpageProxydetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpageOtherdetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpagesegmentdetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tabpagecheckentry = New DevExpress.XtraTab.XtraTabPage()
        Me.tabpageUserDefined = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpageOtherdetails2 = New DevExpress.XtraTab.XtraTabPage()
        Me.BarDockControl5 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl6 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl7 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl8 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl9 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl10 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl11 = New DevExpress.XtraBars.BarDockControl()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ImageCollection2 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImgBankMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPcrNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLdBackoffCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFormNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leactype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkClientDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAddressDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkbankdetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDpDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkContactDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkProxyDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNomineeDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOtherDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSegmentdetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMarginTrading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.chkLocationChange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkkraCoparcener.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCategoryChange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkInternetTrading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAdharUpdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUserDefined.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCheckEntry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSchemecode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkODINdiet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMobileTrading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkauthorequest.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOnlineDiet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkpromotional.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAnnualIncome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSebiretain.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkclstatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRejectionRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leoption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelBranchUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBranchUpload.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.pcDocument.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnLoadDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConClientList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwClientList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCtrlUploadDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabpageMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpageMain.SuspendLayout()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        Me.SuspendLayout()
        'brMainMenu
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2, Me.Bar3})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarStaticItem1, Me.stbarstatus, Me.BarStaticItem2, Me.barStaticItemfrmInwardDate, Me.BarStaticItem3, Me.stbarMaker})
        Me.brMainMenu.MaxItemId = 8
        Me.brMainMenu.StatusBar = Me.Bar3
        'Bar2
        Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.BarAppearance.Normal.Options.UseFont = True
        Me.Bar2.BarName = "Tools"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.HideWhenMerging = DevExpress.Utils.DefaultBoolean.[False]
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Tools"
        'Bar3
        Me.Bar3.BarAppearance.Normal.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar3.BarAppearance.Normal.Options.UseFont = True
        Me.Bar3.BarName = "Status Bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.stbarstatus), New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.barStaticItemfrmInwardDate), New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem3), New DevExpress.XtraBars.LinkPersistInfo(Me.stbarMaker)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DisableClose = True
        Me.Bar3.OptionsBar.DisableCustomization = True
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.RotateWhenVertical = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status Bar"
        'BarStaticItem1
        Me.BarStaticItem1.Caption = "Status :"
        Me.BarStaticItem1.Id = 0
        Me.BarStaticItem1.Name = "BarStaticItem1"
        'stbarstatus
        Me.stbarstatus.Id = 1
        Me.stbarstatus.Name = "stbarstatus"
        'BarStaticItem2
        Me.BarStaticItem2.Caption = "Inward Date :"
        Me.BarStaticItem2.Id = 2
        Me.BarStaticItem2.Name = "BarStaticItem2"
        'barStaticItemfrmInwardDate
        Me.barStaticItemfrmInwardDate.Id = 3
        Me.barStaticItemfrmInwardDate.Name = "barStaticItemfrmInwardDate"
        'BarStaticItem3
        Me.BarStaticItem3.Caption = "Maker:"
        Me.BarStaticItem3.Id = 4
        Me.BarStaticItem3.Name = "BarStaticItem3"
        'stbarMaker
        Me.stbarMaker.Id = 5
        Me.stbarMaker.Name = "stbarMaker"
        'barDockControlTop
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1034, 29)
        'barDockControlBottom
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 525)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1034, 24)
        'barDockControlLeft
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 496)
        'barDockControlRight
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1034, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 496)
        'ImageCollectionNew
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "save_32x32.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Clear_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("apply_16x16.png", "images/actions/apply_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/apply_16x16.png"), 3)
        Me.ImageCollectionNew.Images.SetKeyName(3, "apply_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "cancel_16x16.png")
        Me.ImageCollectionNew.InsertImage(Global.WindowsApplication1.My.Resources.Resources.LD_SEARCH, "LD_SEARCH", GetType(Global.WindowsApplication1.My.Resources.Resources), 5)
        Me.ImageCollectionNew.Images.SetKeyName(5, "LD_SEARCH")
        Me.ImageCollectionNew.Images.SetKeyName(6, "search_16x16.png")
        'ctxtPcrNumber
        Me.ctxtPcrNumber.Location = New System.Drawing.Point(1136, 9)
        Me.ctxtPcrNumber.MenuManager = Me.brMainMenu
        Me.ctxtPcrNumber.Name = "ctxtPcrNumber"
        Me.ctxtPcrNumber.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtPcrNumber.Properties.Appearance.Options.UseFont = True
        Me.ctxtPcrNumber.Size = New System.Drawing.Size(150, 20)
        Me.ctxtPcrNumber.TabIndex = 5
        'ctxtLdBackoffCode
        Me.ctxtLdBackoffCode.Enabled = False
        Me.ctxtLdBackoffCode.Location = New System.Drawing.Point(537, 9)
        Me.ctxtLdBackoffCode.MenuManager = Me.brMainMenu
        Me.ctxtLdBackoffCode.Name = "ctxtLdBackoffCode"
        Me.ctxtLdBackoffCode.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtLdBackoffCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtLdBackoffCode.Size = New System.Drawing.Size(117, 20)
        Me.ctxtLdBackoffCode.TabIndex = 6
        'ctxtFormNumber
        Me.ctxtFormNumber.Enabled = False
        Me.ctxtFormNumber.Location = New System.Drawing.Point(62, 9)
        Me.ctxtFormNumber.MenuManager = Me.brMainMenu
        Me.ctxtFormNumber.Name = "ctxtFormNumber"
        Me.ctxtFormNumber.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtFormNumber.Properties.Appearance.Options.UseFont = True
        Me.ctxtFormNumber.Size = New System.Drawing.Size(108, 20)
        Me.ctxtFormNumber.TabIndex = 7
        'ctxtClientName
        Me.ctxtClientName.Enabled = False
        Me.ctxtClientName.Location = New System.Drawing.Point(247, 9)
        Me.ctxtClientName.MenuManager = Me.brMainMenu
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtClientName.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientName.Size = New System.Drawing.Size(209, 20)
        Me.ctxtClientName.TabIndex = 8
        'LabelControl1
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Enabled = False
        Me.LabelControl1.Location = New System.Drawing.Point(1084, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(40, 14)
        Me.LabelControl1.TabIndex = 9
        Me.LabelControl1.Text = "PCRNo :"
        'LabelControl2
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(670, 12)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(47, 14)
        Me.LabelControl2.TabIndex = 10
        Me.LabelControl2.Text = "Action :"
        'LabelControl3
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(478, 12)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl3.TabIndex = 11
        Me.LabelControl3.Text = "BpID No :"
        'LabelControl4
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(179, 11)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl4.TabIndex = 12
        Me.LabelControl4.Text = "Client Name :"
        'LabelControl5
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(12, 11)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(44, 14)
        Me.LabelControl5.TabIndex = 13
        Me.LabelControl5.Text = "Form No :"
        'leactype
        Me.leactype.Enabled = False
        Me.leactype.Location = New System.Drawing.Point(729, 8)
        Me.leactype.MenuManager = Me.brMainMenu
        Me.leactype.Name = "leactype"
        Me.leactype.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.leactype.Properties.Appearance.Options.UseFont = True
        Me.leactype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leactype.Properties.NullText = ""
        Me.leactype.Size = New System.Drawing.Size(177, 20)
        Me.leactype.TabIndex = 14
        'chkClientDetails
        Me.chkClientDetails.Location = New System.Drawing.Point(12, 35)
        Me.chkClientDetails.MenuManager = Me.brMainMenu
        Me.chkClientDetails.Name = "chkClientDetails"
        Me.chkClientDetails.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkClientDetails.Properties.Appearance.Options.UseFont = True
        Me.chkClientDetails.Properties.Caption = "Client Details"
        Me.chkClientDetails.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkClientDetails.Size = New System.Drawing.Size(104, 19)
        Me.chkClientDetails.TabIndex = 15
        'chkAddressDetails
        Me.chkAddressDetails.Location = New System.Drawing.Point(12, 57)
        Me.chkAddressDetails.MenuManager = Me.brMainMenu
        Me.chkAddressDetails.Name = "chkAddressDetails"
        Me.chkAddressDetails.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkAddressDetails.Properties.Appearance.Options.UseFont = True
        Me.chkAddressDetails.Properties.Caption = "Address Details"
        Me.chkAddressDetails.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkAddressDetails.Size = New System.Drawing.Size(104, 19)
        Me.chkAddressDetails.TabIndex = 16
        'chkbankdetails
        Me.chkbankdetails.Location = New System.Drawing.Point(127, 35)
        Me.chkbankdetails.MenuManager = Me.brMainMenu
        Me.chkbankdetails.Name = "chkbankdetails"
        Me.chkbankdetails.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkbankdetails.Properties.Appearance.Options.UseFont = True
        Me.chkbankdetails.Properties.Caption = "Bank Details"
        Me.chkbankdetails.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkbankdetails.Size = New System.Drawing.Size(102, 19)
        Me.chkbankdetails.TabIndex = 17
        'chkDpDetails
        Me.chkDpDetails.Location = New System.Drawing.Point(127, 57)
        Me.chkDpDetails.MenuManager = Me.brMainMenu
        Me.chkDpDetails.Name = "chkDpDetails"
        Me.chkDpDetails.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkDpDetails.Properties.Appearance.Options.UseFont = True
        Me.chkDpDetails.Properties.Caption = "DP Details"
        Me.chkDpDetails.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkDpDetails.Size = New System.Drawing.Size(102, 19)
        Me.chkDpDetails.TabIndex = 18
        'chkContactDetails
        Me.chkContactDetails.Location = New System.Drawing.Point(12, 80)
        Me.chkContactDetails.MenuManager = Me.brMainMenu
        Me.chkContactDetails.Name = "chkContactDetails"
        Me.chkContactDetails.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkContactDetails.Properties.Appearance.Options.UseFont = True
        Me.chkContactDetails.Properties.Caption = "Contact Details"
        Me.chkContactDetails.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkContactDetails.Size = New System.Drawing.Size(104, 19)
        Me.chkContactDetails.TabIndex = 19
        'chkProxyDetails
        Me.chkProxyDetails.Location = New System.Drawing.Point(127, 80)
        Me.chkProxyDetails.MenuManager = Me.brMainMenu
        Me.chkProxyDetails.Name = "chkProxyDetails"
        Me.chkProxyDetails.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkProxyDetails.Properties.Appearance.Options.UseFont = True
        Me.chkProxyDetails.Properties.Caption = "Proxy Details"
        Me.chkProxyDetails.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkProxyDetails.Size = New System.Drawing.Size(102, 19)
        Me.chkProxyDetails.TabIndex = 20
        'chkNomineeDetails
        Me.chkNomineeDetails.Location = New System.Drawing.Point(243, 35)
        Me.chkNomineeDetails.MenuManager = Me.brMainMenu
        Me.chkNomineeDetails.Name = "chkNomineeDetails"
        Me.chkNomineeDetails.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkNomineeDetails.Properties.Appearance.Options.UseFont = True
        Me.chkNomineeDetails.Properties.Caption = "Nominee Details"
        Me.chkNomineeDetails.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkNomineeDetails.Size = New System.Drawing.Size(127, 19)
        Me.chkNomineeDetails.TabIndex = 21
        'chkOtherDetails
        Me.chkOtherDetails.Location = New System.Drawing.Point(987, 85)
        Me.chkOtherDetails.MenuManager = Me.brMainMenu
        Me.chkOtherDetails.Name = "chkOtherDetails"
        Me.chkOtherDetails.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkOtherDetails.Properties.Appearance.Options.UseFont = True
        Me.chkOtherDetails.Properties.Caption = "Other Details"
        Me.chkOtherDetails.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkOtherDetails.Size = New System.Drawing.Size(38, 19)
        Me.chkOtherDetails.TabIndex = 22
        Me.chkOtherDetails.Visible = False
        'chkSegmentdetails
        Me.chkSegmentdetails.Location = New System.Drawing.Point(242, 57)
        Me.chkSegmentdetails.MenuManager = Me.brMainMenu
        Me.chkSegmentdetails.Name = "chkSegmentdetails"
        Me.chkSegmentdetails.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkSegmentdetails.Properties.Appearance.Options.UseFont = True
        Me.chkSegmentdetails.Properties.Caption = "Segment Details"
        Me.chkSegmentdetails.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSegmentdetails.Size = New System.Drawing.Size(128, 19)
        Me.chkSegmentdetails.TabIndex = 23
        'chkMarginTrading
        Me.chkMarginTrading.Location = New System.Drawing.Point(510, 35)
        Me.chkMarginTrading.MenuManager = Me.brMainMenu
        Me.chkMarginTrading.Name = "chkMarginTrading"
        Me.chkMarginTrading.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkMarginTrading.Properties.Appearance.Options.UseFont = True
        Me.chkMarginTrading.Properties.Caption = "Margin Trading"
        Me.chkMarginTrading.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkMarginTrading.Size = New System.Drawing.Size(128, 19)
        Me.chkMarginTrading.TabIndex = 24
        'PanelControl2
        Me.PanelControl2.Controls.Add(Me.chkLocationChange)
        Me.PanelControl2.Controls.Add(Me.chkkraCoparcener)
        Me.PanelControl2.Controls.Add(Me.chkCategoryChange)
        Me.PanelControl2.Controls.Add(Me.chkInternetTrading)
        Me.PanelControl2.Controls.Add(Me.chkAdharUpdate)
        Me.PanelControl2.Controls.Add(Me.chkUserDefined)
        Me.PanelControl2.Controls.Add(Me.chkCheckEntry)
        Me.PanelControl2.Controls.Add(Me.chkSchemecode)
        Me.PanelControl2.Controls.Add(Me.chkODINdiet)
        Me.PanelControl2.Controls.Add(Me.chkMobileTrading)
        Me.PanelControl2.Controls.Add(Me.chkauthorequest)
        Me.PanelControl2.Controls.Add(Me.chkOnlineDiet)
        Me.PanelControl2.Controls.Add(Me.chkpromotional)
        Me.PanelControl2.Controls.Add(Me.chkAnnualIncome)
        Me.PanelControl2.Controls.Add(Me.chkSebiretain)
        Me.PanelControl2.Controls.Add(Me.chkclstatus)
        Me.PanelControl2.Controls.Add(Me.lblrejectremark)
        Me.PanelControl2.Controls.Add(Me.ctxtRejectionRemark)
        Me.PanelControl2.Controls.Add(Me.cmdchangedata)
        Me.PanelControl2.Controls.Add(Me.leoption)
        Me.PanelControl2.Controls.Add(Me.lbloption)
        Me.PanelControl2.Controls.Add(Me.panelBranchUpload)
        Me.PanelControl2.Controls.Add(Me.tabCtrlUploadDoc)
        Me.PanelControl2.Controls.Add(Me.chkMarginTrading)
        Me.PanelControl2.Controls.Add(Me.ctxtPcrNumber)
        Me.PanelControl2.Controls.Add(Me.ctxtLdBackoffCode)
        Me.PanelControl2.Controls.Add(Me.ctxtFormNumber)
        Me.PanelControl2.Controls.Add(Me.chkSegmentdetails)
        Me.PanelControl2.Controls.Add(Me.ctxtClientName)
        Me.PanelControl2.Controls.Add(Me.chkOtherDetails)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Controls.Add(Me.chkNomineeDetails)
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Controls.Add(Me.chkProxyDetails)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Controls.Add(Me.chkContactDetails)
        Me.PanelControl2.Controls.Add(Me.LabelControl4)
        Me.PanelControl2.Controls.Add(Me.chkDpDetails)
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Controls.Add(Me.chkbankdetails)
        Me.PanelControl2.Controls.Add(Me.leactype)
        Me.PanelControl2.Controls.Add(Me.chkAddressDetails)
        Me.PanelControl2.Controls.Add(Me.chkClientDetails)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 29)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1034, 128)
        Me.PanelControl2.TabIndex = 31
        'chkLocationChange
        Me.chkLocationChange.Location = New System.Drawing.Point(654, 102)
        Me.chkLocationChange.MenuManager = Me.brMainMenu
        Me.chkLocationChange.Name = "chkLocationChange"
        Me.chkLocationChange.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkLocationChange.Properties.Appearance.Options.UseFont = True
        Me.chkLocationChange.Properties.Caption = "BA-MA Approval"
        Me.chkLocationChange.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkLocationChange.Size = New System.Drawing.Size(106, 19)
        Me.chkLocationChange.TabIndex = 48
        'chkkraCoparcener
        Me.chkkraCoparcener.Location = New System.Drawing.Point(510, 102)
        Me.chkkraCoparcener.MenuManager = Me.brMainMenu
        Me.chkkraCoparcener.Name = "chkkraCoparcener"
        Me.chkkraCoparcener.Properties.Caption = "KRA Coparcener Form"
        Me.chkkraCoparcener.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkkraCoparcener.Size = New System.Drawing.Size(128, 19)
        Me.chkkraCoparcener.TabIndex = 47
        'chkCategoryChange
        Me.chkCategoryChange.Location = New System.Drawing.Point(386, 102)
        Me.chkCategoryChange.MenuManager = Me.brMainMenu
        Me.chkCategoryChange.Name = "chkCategoryChange"
        Me.chkCategoryChange.Properties.Caption = "Category Change Cover"
        Me.chkCategoryChange.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkCategoryChange.Size = New System.Drawing.Size(110, 19)
        Me.chkCategoryChange.TabIndex = 46
        'chkInternetTrading
        Me.chkInternetTrading.Location = New System.Drawing.Point(242, 102)
        Me.chkInternetTrading.MenuManager = Me.brMainMenu
        Me.chkInternetTrading.Name = "chkInternetTrading"
        Me.chkInternetTrading.Properties.Caption = "Internet Trading"
        Me.chkInternetTrading.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkInternetTrading.Size = New System.Drawing.Size(128, 19)
        Me.chkInternetTrading.TabIndex = 45
        'chkAdharUpdate
        Me.chkAdharUpdate.Location = New System.Drawing.Point(127, 102)
        Me.chkAdharUpdate.MenuManager = Me.brMainMenu
        Me.chkAdharUpdate.Name = "chkAdharUpdate"
        Me.chkAdharUpdate.Properties.Caption = "Adhar Update"
        Me.chkAdharUpdate.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkAdharUpdate.Size = New System.Drawing.Size(102, 19)
        Me.chkAdharUpdate.TabIndex = 44
        'chkUserDefined
        Me.chkUserDefined.Location = New System.Drawing.Point(12, 102)
        Me.chkUserDefined.MenuManager = Me.brMainMenu
        Me.chkUserDefined.Name = "chkUserDefined"
        Me.chkUserDefined.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkUserDefined.Properties.Appearance.Options.UseFont = True
        Me.chkUserDefined.Properties.Caption = "User Defined"
        Me.chkUserDefined.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkUserDefined.Size = New System.Drawing.Size(104, 19)
        Me.chkUserDefined.TabIndex = 43
        'chkCheckEntry
        Me.chkCheckEntry.Location = New System.Drawing.Point(654, 80)
        Me.chkCheckEntry.MenuManager = Me.brMainMenu
        Me.chkCheckEntry.Name = "chkCheckEntry"
        Me.chkCheckEntry.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkCheckEntry.Properties.Appearance.Options.UseFont = True
        Me.chkCheckEntry.Properties.Caption = "PAN Check Entry"
        Me.chkCheckEntry.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkCheckEntry.Size = New System.Drawing.Size(106, 19)
        Me.chkCheckEntry.TabIndex = 42
        'chkSchemecode
        Me.chkSchemecode.Location = New System.Drawing.Point(654, 57)
        Me.chkSchemecode.MenuManager = Me.brMainMenu
        Me.chkSchemecode.Name = "chkSchemecode"
        Me.chkSchemecode.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkSchemecode.Properties.Appearance.Options.UseFont = True
        Me.chkSchemecode.Properties.Caption = "Scheme Code"
        Me.chkSchemecode.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSchemecode.Size = New System.Drawing.Size(106, 19)
        Me.chkSchemecode.TabIndex = 41
        'chkODINdiet
        Me.chkODINdiet.Location = New System.Drawing.Point(985, 62)
        Me.chkODINdiet.MenuManager = Me.brMainMenu
        Me.chkODINdiet.Name = "chkODINdiet"
        Me.chkODINdiet.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkODINdiet.Properties.Appearance.Options.UseFont = True
        Me.chkODINdiet.Properties.Caption = "ODIN Diet"
        Me.chkODINdiet.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkODINdiet.Size = New System.Drawing.Size(40, 19)
        Me.chkODINdiet.TabIndex = 40
        Me.chkODINdiet.Visible = False
        'chkMobileTrading
        Me.chkMobileTrading.Location = New System.Drawing.Point(654, 35)
        Me.chkMobileTrading.MenuManager = Me.brMainMenu
        Me.chkMobileTrading.Name = "chkMobileTrading"
        Me.chkMobileTrading.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkMobileTrading.Properties.Appearance.Options.UseFont = True
        Me.chkMobileTrading.Properties.Caption = "Mobile Trading"
        Me.chkMobileTrading.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkMobileTrading.Size = New System.Drawing.Size(106, 19)
        Me.chkMobileTrading.TabIndex = 39
        'chkauthorequest
        Me.chkauthorequest.Location = New System.Drawing.Point(242, 80)
        Me.chkauthorequest.MenuManager = Me.brMainMenu
        Me.chkauthorequest.Name = "chkauthorequest"
        Me.chkauthorequest.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkauthorequest.Properties.Appearance.Options.UseFont = True
        Me.chkauthorequest.Properties.Caption = "Authorised Person"
        Me.chkauthorequest.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkauthorequest.Size = New System.Drawing.Size(128, 19)
        Me.chkauthorequest.TabIndex = 38
        'chkOnlineDiet
        Me.chkOnlineDiet.Location = New System.Drawing.Point(386, 80)
        Me.chkOnlineDiet.MenuManager = Me.brMainMenu
        Me.chkOnlineDiet.Name = "chkOnlineDiet"
        Me.chkOnlineDiet.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkOnlineDiet.Properties.Appearance.Options.UseFont = True
        Me.chkOnlineDiet.Properties.Caption = "ODIN Diet"
        Me.chkOnlineDiet.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkOnlineDiet.Size = New System.Drawing.Size(110, 19)
        Me.chkOnlineDiet.TabIndex = 37
        'chkpromotional
        Me.chkpromotional.Location = New System.Drawing.Point(510, 80)
        Me.chkpromotional.MenuManager = Me.brMainMenu
        Me.chkpromotional.Name = "chkpromotional"
        Me.chkpromotional.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkpromotional.Properties.Appearance.Options.UseFont = True
        Me.chkpromotional.Properties.Caption = "Promotional Schemes"
        Me.chkpromotional.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkpromotional.Size = New System.Drawing.Size(128, 19)
        Me.chkpromotional.TabIndex = 36
        'chkAnnualIncome
        Me.chkAnnualIncome.Location = New System.Drawing.Point(386, 35)
        Me.chkAnnualIncome.MenuManager = Me.brMainMenu
        Me.chkAnnualIncome.Name = "chkAnnualIncome"
        Me.chkAnnualIncome.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkAnnualIncome.Properties.Appearance.Options.UseFont = True
        Me.chkAnnualIncome.Properties.Caption = "Net worth"
        Me.chkAnnualIncome.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkAnnualIncome.Size = New System.Drawing.Size(110, 19)
        Me.chkAnnualIncome.TabIndex = 35
        'chkSebiretain
        Me.chkSebiretain.Location = New System.Drawing.Point(510, 57)
        Me.chkSebiretain.MenuManager = Me.brMainMenu
        Me.chkSebiretain.Name = "chkSebiretain"
        Me.chkSebiretain.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkSebiretain.Properties.Appearance.Options.UseFont = True
        Me.chkSebiretain.Properties.Caption = "SEBI Retained"
        Me.chkSebiretain.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSebiretain.Size = New System.Drawing.Size(128, 19)
        Me.chkSebiretain.TabIndex = 34
        'chkclstatus
        Me.chkclstatus.Location = New System.Drawing.Point(386, 57)
        Me.chkclstatus.MenuManager = Me.brMainMenu
        Me.chkclstatus.Name = "chkclstatus"
        Me.chkclstatus.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.chkclstatus.Properties.Appearance.Options.UseFont = True
        Me.chkclstatus.Properties.Caption = "Client Status"
        Me.chkclstatus.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkclstatus.Size = New System.Drawing.Size(110, 19)
        Me.chkclstatus.TabIndex = 33
        'lblrejectremark
        Me.lblrejectremark.Location = New System.Drawing.Point(874, 39)
        Me.lblrejectremark.Name = "lblrejectremark"
        Me.lblrejectremark.Size = New System.Drawing.Size(84, 13)
        Me.lblrejectremark.TabIndex = 32
        Me.lblrejectremark.Text = "Rejection Remark"
        Me.lblrejectremark.Visible = False
        'ctxtRejectionRemark
        Me.ctxtRejectionRemark.Location = New System.Drawing.Point(964, 36)
        Me.ctxtRejectionRemark.MenuManager = Me.brMainMenu
        Me.ctxtRejectionRemark.Name = "ctxtRejectionRemark"
        Me.ctxtRejectionRemark.Properties.MaxLength = 250
        Me.ctxtRejectionRemark.Size = New System.Drawing.Size(387, 20)
        Me.ctxtRejectionRemark.TabIndex = 31
        Me.ctxtRejectionRemark.Visible = False
        'cmdchangedata
        Me.cmdchangedata.Location = New System.Drawing.Point(1042, 69)
        Me.cmdchangedata.Name = "cmdchangedata"
        Me.cmdchangedata.Size = New System.Drawing.Size(89, 26)
        Me.cmdchangedata.TabIndex = 30
        Me.cmdchangedata.Text = "Verify"
        Me.cmdchangedata.Visible = False
        'leoption
        Me.leoption.Location = New System.Drawing.Point(964, 9)
        Me.leoption.MenuManager = Me.brMainMenu
        Me.leoption.Name = "leoption"
        Me.leoption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leoption.Properties.NullText = ""
        Me.leoption.Size = New System.Drawing.Size(100, 20)
        Me.leoption.TabIndex = 28
        'lbloption
        Me.lbloption.Location = New System.Drawing.Point(921, 12)
        Me.lbloption.Name = "lbloption"
        Me.lbloption.Size = New System.Drawing.Size(32, 13)
        Me.lbloption.TabIndex = 27
        Me.lbloption.Text = "Option"
        'panelBranchUpload
        Me.panelBranchUpload.Controls.Add(Me.PanelControl1)
        Me.panelBranchUpload.Controls.Add(Me.grConClientList)
        Me.panelBranchUpload.Location = New System.Drawing.Point(1137, 66)
        Me.panelBranchUpload.Name = "panelBranchUpload"
        Me.panelBranchUpload.Size = New System.Drawing.Size(216, 37)
        Me.panelBranchUpload.TabIndex = 26
        'PanelControl1
        Me.PanelControl1.Controls.Add(Me.pcDocument)
        Me.PanelControl1.Controls.Add(Me.Label1)
        Me.PanelControl1.Controls.Add(Me.btnLoadDoc)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(212, 27)
        Me.PanelControl1.TabIndex = 3
        'pcDocument
        Me.pcDocument.Location = New System.Drawing.Point(240, 5)
        Me.pcDocument.Margin = New System.Windows.Forms.Padding(2)
        Me.pcDocument.Name = "pcDocument"
        Me.pcDocument.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pcDocument.Properties.Appearance.Options.UseFont = True
        Me.pcDocument.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.pcDocument.Size = New System.Drawing.Size(119, 20)
        Me.pcDocument.TabIndex = 133367
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Upload Document"
        'btnLoadDoc
        Me.btnLoadDoc.Location = New System.Drawing.Point(102, 5)
        Me.btnLoadDoc.MenuManager = Me.brMainMenu
        Me.btnLoadDoc.Name = "btnLoadDoc"
        Me.btnLoadDoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnLoadDoc.Size = New System.Drawing.Size(133, 20)
        Me.btnLoadDoc.TabIndex = 1
        'grConClientList
        Me.grConClientList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConClientList.Location = New System.Drawing.Point(2, 2)
        Me.grConClientList.MainView = Me.grVwClientList
        Me.grConClientList.MenuManager = Me.brMainMenu
        Me.grConClientList.Name = "grConClientList"
        Me.grConClientList.Size = New System.Drawing.Size(212, 33)
        Me.grConClientList.TabIndex = 2
        Me.grConClientList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwClientList})
        'grVwClientList
        Me.grVwClientList.GridControl = Me.grConClientList
        Me.grVwClientList.Name = "grVwClientList"
        Me.grVwClientList.OptionsBehavior.Editable = False
        'tabCtrlUploadDoc
        Me.tabCtrlUploadDoc.Location = New System.Drawing.Point(1298, 11)
        Me.tabCtrlUploadDoc.Name = "tabCtrlUploadDoc"
        Me.tabCtrlUploadDoc.Size = New System.Drawing.Size(58, 18)
        Me.tabCtrlUploadDoc.TabIndex = 25
        'tabpageMain
        Me.tabpageMain.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.tabpageMain.Appearance.Options.UseFont = True
        Me.tabpageMain.AppearancePage.Header.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.tabpageMain.AppearancePage.Header.Options.UseFont = True
        Me.tabpageMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabpageMain.Location = New System.Drawing.Point(0, 0)
        Me.tabpageMain.Name = "tabpageMain"
        Me.tabpageMain.SelectedTabPage = Me.tabpageClientdetails
        Me.tabpageMain.Size = New System.Drawing.Size(948, 368)
        Me.tabpageMain.TabIndex = 33
        Me.tabpageMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabpageClientdetails, Me.tabpageAddressdetails, Me.tbpageContactdetails, Me.tbpageDpdetails, Me.tbpageBankdetails, Me.tbpageNomineedetails, Me.tbpageProxydetails, Me.tbpageOtherdetails, Me.tbpagesegmentdetails, Me.tabpagecheckentry, Me.tabpageUserDefined, Me.tbpageOtherdetails2})
        'tabpageClientdetails
        Me.tabpageClientdetails.AutoScroll = True
        Me.tabpageClientdetails.Name = "tabpageClientdetails"
        Me.tabpageClientdetails.Size = New System.Drawing.Size(942, 339)
        Me.tabpageClientdetails.Text = "Client Details"
        'tabpageAddressdetails
        Me.tabpageAddressdetails.AutoScroll = True
        Me.tabpageAddressdetails.Name = "tabpageAddressdetails"
        Me.tabpageAddressdetails.Size = New System.Drawing.Size(942, 339)
        Me.tabpageAddressdetails.Text = "Address Details"
        'tbpageContactdetails
        Me.tbpageContactdetails.Appearance.Header.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.tbpageContactdetails.Appearance.Header.Options.UseFont = True
        Me.tbpageContactdetails.AutoScroll = True
        Me.tbpageContactdetails.Name = "tbpageContactdetails"
        Me.tbpageContactdetails.Size = New System.Drawing.Size(942, 339)
        Me.tbpageContactdetails.Text = "Contact Details"
        'tbpageDpdetails
        Me.tbpageDpdetails.AutoScroll = True
        Me.tbpageDpdetails.Name = "tbpageDpdetails"
        Me.tbpageDpdetails.Size = New System.Drawing.Size(942, 339)
        Me.tbpageDpdetails.Text = "Dp Details"
        'tbpageBankdetails
        Me.tbpageBankdetails.AutoScroll = True
        Me.tbpageBankdetails.Name = "tbpageBankdetails"
        Me.tbpageBankdetails.Size = New System.Drawing.Size(942, 339)
        Me.tbpageBankdetails.Text = "Bank Details"
        'tbpageNomineedetails
        Me.tbpageNomineedetails.AutoScroll = True
        Me.tbpageNomineedetails.Name = "tbpageNomineedetails"
        Me.tbpageNomineedetails.Size = New System.Drawing.Size(942, 339)
        Me.tbpageNomineedetails.Text = "Nominee Details"
        'tbpageProxydetails
        Me.tbpageProxydetails.AutoScroll = True
        Me.tbpageProxydetails.Name = "tbpageProxydetails"
        Me.tbpageProxydetails.Size = New System.Drawing.Size(942, 339)
        Me.tbpageProxydetails.Text = "Proxy Details"
        'tbpageOtherdetails
        Me.tbpageOtherdetails.AutoScroll = True
        Me.tbpageOtherdetails.Name = "tbpageOtherdetails"
        Me.tbpageOtherdetails.Size = New System.Drawing.Size(942, 339)
        Me.tbpageOtherdetails.Text = "Other Details"
        'tbpagesegmentdetails
        Me.tbpagesegmentdetails.AutoScroll = True
        Me.tbpagesegmentdetails.Name = "tbpagesegmentdetails"
        Me.tbpagesegmentdetails.Size = New System.Drawing.Size(942, 339)
        Me.tbpagesegmentdetails.Text = "Segment Details"
        'tabpagecheckentry
        Me.tabpagecheckentry.Name = "tabpagecheckentry"
        Me.tabpagecheckentry.Size = New System.Drawing.Size(942, 339)
        Me.tabpagecheckentry.Text = "Pan Check Entry"
        'tabpageUserDefined
        Me.tabpageUserDefined.Name = "tabpageUserDefined"
        Me.tabpageUserDefined.Size = New System.Drawing.Size(942, 339)
        Me.tabpageUserDefined.Text = "User Defined"
        'tbpageOtherdetails2
        Me.tbpageOtherdetails2.AutoScroll = True
        Me.tbpageOtherdetails2.Name = "tbpageOtherdetails2"
        Me.tbpageOtherdetails2.Size = New System.Drawing.Size(942, 339)
        Me.tbpageOtherdetails2.Text = "Other Listing Detail"
        'BarDockControl5
        Me.BarDockControl5.CausesValidation = False
        Me.BarDockControl5.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl5.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl5.Manager = Nothing
        Me.BarDockControl5.Size = New System.Drawing.Size(0, 0)
        'BarDockControl4
        Me.BarDockControl4.CausesValidation = False
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl4.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl4.Manager = Nothing
        Me.BarDockControl4.Size = New System.Drawing.Size(0, 0)
        'BarDockControl6
        Me.BarDockControl6.CausesValidation = False
        Me.BarDockControl6.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl6.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl6.Manager = Nothing
        Me.BarDockControl6.Size = New System.Drawing.Size(0, 0)
        'BarDockControl3
        Me.BarDockControl3.CausesValidation = False
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl3.Manager = Nothing
        Me.BarDockControl3.Size = New System.Drawing.Size(0, 0)
        'BarDockControl7
        Me.BarDockControl7.CausesValidation = False
        Me.BarDockControl7.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl7.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl7.Manager = Nothing
        Me.BarDockControl7.Size = New System.Drawing.Size(0, 0)
        'BarDockControl8
        Me.BarDockControl8.CausesValidation = False
        Me.BarDockControl8.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl8.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl8.Manager = Nothing
        Me.BarDockControl8.Size = New System.Drawing.Size(0, 0)
        'BarDockControl2
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl2.Manager = Nothing
        Me.BarDockControl2.Size = New System.Drawing.Size(0, 0)
        'BarDockControl9
        Me.BarDockControl9.CausesValidation = False
        Me.BarDockControl9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl9.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl9.Manager = Nothing
        Me.BarDockControl9.Size = New System.Drawing.Size(0, 0)
        'BarDockControl10
        Me.BarDockControl10.CausesValidation = False
        Me.BarDockControl10.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl10.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl10.Manager = Nothing
        Me.BarDockControl10.Size = New System.Drawing.Size(0, 0)
        'BarDockControl11
        Me.BarDockControl11.CausesValidation = False
        Me.BarDockControl11.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl11.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl11.Manager = Nothing
        Me.BarDockControl11.Size = New System.Drawing.Size(0, 0)
        'OpenFileDialog1
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        'ImageCollection2
        Me.ImageCollection2.ImageSize = New System.Drawing.Size(24, 20)
        Me.ImageCollection2.ImageStream = CType(resources.GetObject("ImageCollection2.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        'ImgBankMaster
        Me.ImgBankMaster.ImageStream = CType(resources.GetObject("ImgBankMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgBankMaster.Images.SetKeyName(0, "drivetrainsideview.bmp")
        Me.ImgBankMaster.Images.SetKeyName(1, "Delete_16x16.png")
        Me.ImgBankMaster.Images.SetKeyName(2, "Delete.png")
        Me.ImgBankMaster.Images.SetKeyName(3, "Add.png")
        Me.ImgBankMaster.InsertImage(Global.WindowsApplication1.My.Resources.Resources.LD_SEARCH, "LD_SEARCH", GetType(Global.WindowsApplication1.My.Resources.Resources), 4)
        Me.ImgBankMaster.Images.SetKeyName(4, "LD_SEARCH")
        Me.ImgBankMaster.Images.SetKeyName(5, "Directory Closed.barray.png")
        'ImageCollection1
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "Address_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(1, "save_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(2, "Delete_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(3, "Clear_16x16.png")
        Me.ImageCollection1.InsertGalleryImage("apply_16x16.png", "images/actions/apply_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/apply_16x16.png"), 4)
        Me.ImageCollection1.Images.SetKeyName(4, "apply_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(5, "cancel_16x16.png")
        Me.ImageCollection1.InsertGalleryImage("search_16x16.png", "images/zoom/search_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/zoom/search_16x16.png"), 6)
        Me.ImageCollection1.Images.SetKeyName(6, "search_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(7, "Save.barray.png")
        Me.ImageCollection1.Images.SetKeyName(8, "search_16x16.png")
        'SplitContainerControl1
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 157)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.tabpageMain)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1034, 368)
        Me.SplitContainerControl1.SplitterPosition = 948
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        'frmClmastModification
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1034, 549)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmClmastModification"
        Me.Text = "Client Modification"
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPcrNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLdBackoffCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFormNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leactype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkClientDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAddressDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkbankdetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDpDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkContactDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkProxyDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNomineeDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOtherDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSegmentdetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMarginTrading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.chkLocationChange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkkraCoparcener.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCategoryChange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInternetTrading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAdharUpdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUserDefined.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCheckEntry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSchemecode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkODINdiet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMobileTrading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkauthorequest.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOnlineDiet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkpromotional.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAnnualIncome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSebiretain.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkclstatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRejectionRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leoption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelBranchUpload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBranchUpload.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.pcDocument.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnLoadDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConClientList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwClientList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCtrlUploadDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabpageMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpageMain.ResumeLayout(False)
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
