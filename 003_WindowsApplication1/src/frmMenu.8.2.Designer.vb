Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.ButUnSuccLogInAttempt.ImageOptions.Image = CType(resources.GetObject("ButUnSuccLogInAttempt.ImageOptions.Image"), System.Drawing.Image)
        Me.ButUnSuccLogInAttempt.ImageOptions.LargeImage = CType(resources.GetObject("ButUnSuccLogInAttempt.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.ButUnSuccLogInAttempt.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButUnSuccLogInAttempt.ItemAppearance.Normal.Options.UseFont = True
        Me.ButUnSuccLogInAttempt.Name = "ButUnSuccLogInAttempt"
        '
        'BarStaticItem5
        '
        Me.BarStaticItem5.Id = 542
        Me.BarStaticItem5.Name = "BarStaticItem5"
        '
        'BarStaticItem6
        '
        Me.BarStaticItem6.Id = 543
        Me.BarStaticItem6.Name = "BarStaticItem6"
        ToolTipItem11.Text = "Logged User"
        SuperToolTip15.Items.Add(ToolTipItem11)
        Me.BarStaticItem6.SuperTip = SuperToolTip15
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarMgr1
        Me.barDockControlTop.Size = New System.Drawing.Size(1028, 32)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 655)
        Me.barDockControlBottom.Manager = Me.BarMgr1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1028, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 32)
        Me.barDockControlLeft.Manager = Me.BarMgr1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 623)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1028, 32)
        Me.barDockControlRight.Manager = Me.BarMgr1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 623)
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me
        Me.DockManager1.MenuManager = Me.BarMgr1
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl"})
        '
        'DockPanel1
        '
        Me.DockPanel1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DockPanel1.Appearance.Options.UseFont = True
        Me.DockPanel1.AutoScroll = True
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Top
        Me.DockPanel1.DockVertical = DevExpress.Utils.DefaultBoolean.[False]
        Me.DockPanel1.ID = New System.Guid("d0ecfa4a-02f9-4a74-be04-3c7e4975db39")
        Me.DockPanel1.Location = New System.Drawing.Point(0, 32)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(200, 596)
        Me.DockPanel1.Size = New System.Drawing.Size(1028, 596)
        Me.DockPanel1.TabStop = False
        Me.DockPanel1.Text = "Quick Launch"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.SplitContainerControl1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(1020, 568)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel1
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.tlMenuRights)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.PnlQuickLaunchMain)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.TileControl1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1020, 568)
        Me.SplitContainerControl1.SplitterPosition = 344
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'tlMenuRights
        '
        Me.tlMenuRights.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlMenuRights.KeyFieldName = "CSUBINDEXNUMBER"
        Me.tlMenuRights.Location = New System.Drawing.Point(0, 36)
        Me.tlMenuRights.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.tlMenuRights.Name = "tlMenuRights"
        Me.tlMenuRights.BeginUnboundLoad()
        Me.tlMenuRights.AppendNode(New Object() {}, -1)
        Me.tlMenuRights.AppendNode(New Object() {}, 0)
        Me.tlMenuRights.AppendNode(New Object() {}, 0)
        Me.tlMenuRights.AppendNode(New Object() {}, -1)
        Me.tlMenuRights.EndUnboundLoad()
        Me.tlMenuRights.OptionsView.ShowCheckBoxes = True
        Me.tlMenuRights.ParentFieldName = ""
        Me.tlMenuRights.RootValue = "0%"
        Me.tlMenuRights.Size = New System.Drawing.Size(344, 532)
        Me.tlMenuRights.TabIndex = 247
        '
        'PnlQuickLaunchMain
        '
        Me.PnlQuickLaunchMain.Controls.Add(Me.CmdSave)
        Me.PnlQuickLaunchMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlQuickLaunchMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlQuickLaunchMain.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PnlQuickLaunchMain.Name = "PnlQuickLaunchMain"
        Me.PnlQuickLaunchMain.Size = New System.Drawing.Size(344, 36)
        Me.PnlQuickLaunchMain.TabIndex = 0
        '
        'CmdSave
        '
        Me.CmdSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdSave.Location = New System.Drawing.Point(2, 2)
        Me.CmdSave.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(340, 32)
        Me.CmdSave.TabIndex = 0
        Me.CmdSave.Text = "Save"
        '
        'TileControl1
        '
        Me.TileControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TileControl1.Groups.Add(Me.TileGroup2)
        Me.TileControl1.Location = New System.Drawing.Point(0, 0)
        Me.TileControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.TileControl1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TileControl1.Name = "TileControl1"
        Me.TileControl1.Padding = New System.Windows.Forms.Padding(2, 18, 2, 18)
        Me.TileControl1.Size = New System.Drawing.Size(671, 568)
        Me.TileControl1.TabIndex = 0
        Me.TileControl1.Text = "TileControl1"
        '
        'TileGroup2
        '
        Me.TileGroup2.Name = "TileGroup2"
        Me.TileGroup2.Text = Nothing
        '
        'ImageCollection2
        '
        Me.ImageCollection2.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageCollection2.ImageStream = CType(resources.GetObject("ImageCollection2.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection2.InsertGalleryImage("build_32x32.png", "images/programming/build_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/programming/build_32x32.png"), 0)
        Me.ImageCollection2.Images.SetKeyName(0, "build_32x32.png")
        Me.ImageCollection2.InsertGalleryImage("role_32x32.png", "images/people/role_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/people/role_32x32.png"), 1)
        Me.ImageCollection2.Images.SetKeyName(1, "role_32x32.png")
        Me.ImageCollection2.InsertGalleryImage("customer_32x32.png", "images/people/customer_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/people/customer_32x32.png"), 2)
        Me.ImageCollection2.Images.SetKeyName(2, "customer_32x32.png")
        Me.ImageCollection2.InsertGalleryImage("team_32x32.png", "images/people/team_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/people/team_32x32.png"), 3)
        Me.ImageCollection2.Images.SetKeyName(3, "team_32x32.png")
        Me.ImageCollection2.InsertGalleryImage("newcontact_32x32.png", "images/mail/newcontact_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/mail/newcontact_32x32.png"), 4)
        Me.ImageCollection2.Images.SetKeyName(4, "newcontact_32x32.png")
        Me.ImageCollection2.InsertGalleryImage("ide_32x32.png", "images/programming/ide_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/programming/ide_32x32.png"), 5)
        Me.ImageCollection2.Images.SetKeyName(5, "ide_32x32.png")
        Me.ImageCollection2.InsertGalleryImage("index_32x32.png", "images/support/index_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/support/index_32x32.png"), 6)
        Me.ImageCollection2.Images.SetKeyName(6, "index_32x32.png")
        Me.ImageCollection2.InsertGalleryImage("palette_32x32.png", "images/miscellaneous/palette_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/miscellaneous/palette_32x32.png"), 7)
        Me.ImageCollection2.Images.SetKeyName(7, "palette_32x32.png")
        Me.ImageCollection2.InsertGalleryImage("close_32x32.png", "images/actions/close_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/close_32x32.png"), 8)
        Me.ImageCollection2.Images.SetKeyName(8, "close_32x32.png")
        Me.ImageCollection2.InsertGalleryImage("alignjustify_32x32.png", "images/format/alignjustify_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/format/alignjustify_32x32.png"), 9)
        Me.ImageCollection2.Images.SetKeyName(9, "alignjustify_32x32.png")
        '
        'men
        '
        Me.men.Caption = "Master   "
        Me.men.Id = 1
        Me.men.ImageOptions.ImageIndex = 1
        Me.men.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterPOASetup), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterClInfo, True), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterScanning, True), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterBranch, True), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterFamily), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterFranking, True), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterOther), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterCompSpecDet, True)})
        Me.men.Name = "men"
        '
        'menuMasterPOASetup
        '
        Me.menuMasterPOASetup.Caption = "POA Setup"
        Me.menuMasterPOASetup.Id = 27
        Me.menuMasterPOASetup.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterPOASetupCDSL), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterPOASetupNSDL), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterPOASetupMaster)})
        Me.menuMasterPOASetup.Name = "menuMasterPOASetup"
        '
        'menuMasterPOASetupCDSL
        '
        Me.menuMasterPOASetupCDSL.Caption = "CDSL POA"
        Me.menuMasterPOASetupCDSL.Id = 28
        Me.menuMasterPOASetupCDSL.Name = "menuMasterPOASetupCDSL"
        '
        'menuMasterPOASetupNSDL
        '
        Me.menuMasterPOASetupNSDL.Caption = "NSDL POA"
        Me.menuMasterPOASetupNSDL.Id = 29
        Me.menuMasterPOASetupNSDL.Name = "menuMasterPOASetupNSDL"
        '
        'menuMasterPOASetupMaster
        '
        Me.menuMasterPOASetupMaster.Caption = "Master POA-CDSL"
        Me.menuMasterPOASetupMaster.Id = 30
        Me.menuMasterPOASetupMaster.Name = "menuMasterPOASetupMaster"
        '
        'menuMasterClInfo
        '
        Me.menuMasterClInfo.Caption = "Client Information"
        Me.menuMasterClInfo.Id = 31
        Me.menuMasterClInfo.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterClInfoSetup), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterClVerify), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterClUnverify), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterClTransmit)})
        Me.menuMasterClInfo.Name = "menuMasterClInfo"
        '
        'menuMasterClInfoSetup
        '
        Me.menuMasterClInfoSetup.Caption = "Client Master Setup"
        Me.menuMasterClInfoSetup.Id = 32
        Me.menuMasterClInfoSetup.Name = "menuMasterClInfoSetup"
        '
        'menuMasterClVerify
        '
        Me.menuMasterClVerify.Caption = "Client Verify"
        Me.menuMasterClVerify.Id = 33
        Me.menuMasterClVerify.Name = "menuMasterClVerify"
        '
        'menuMasterClUnverify
        '
        Me.menuMasterClUnverify.Caption = "Client Un-verify"
        Me.menuMasterClUnverify.Id = 34
        Me.menuMasterClUnverify.Name = "menuMasterClUnverify"
        '
        'menuMasterClTransmit
        '
        Me.menuMasterClTransmit.Caption = "Client Transmit"
        Me.menuMasterClTransmit.Id = 35
        Me.menuMasterClTransmit.Name = "menuMasterClTransmit"
        '
        'menuMasterScanning
        '
        Me.menuMasterScanning.Caption = "Scanning"
        Me.menuMasterScanning.Id = 36
        Me.menuMasterScanning.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterScanningSign), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterScanningDocs)})
        Me.menuMasterScanning.Name = "menuMasterScanning"
        '
        'menuMasterScanningSign
        '
        Me.menuMasterScanningSign.Caption = "Scan Signature"
        Me.menuMasterScanningSign.Id = 37
        Me.menuMasterScanningSign.Name = "menuMasterScanningSign"
        '
        'menuMasterScanningDocs
        '
        Me.menuMasterScanningDocs.Caption = "Scanned Documents"
        Me.menuMasterScanningDocs.Id = 38
        Me.menuMasterScanningDocs.Name = "menuMasterScanningDocs"
        '
        'menuMasterBranch
        '
        Me.menuMasterBranch.Caption = "Branch"
        Me.menuMasterBranch.Id = 39
        Me.menuMasterBranch.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterBranchCDSL), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterBranchNSDL), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterBranchLD)})
        Me.menuMasterBranch.Name = "menuMasterBranch"
        '
        'menuMasterBranchCDSL
        '
        Me.menuMasterBranchCDSL.Caption = "CDSL Branch "
        Me.menuMasterBranchCDSL.Id = 44
        Me.menuMasterBranchCDSL.Name = "menuMasterBranchCDSL"
        '
        'menuMasterBranchNSDL
        '
        Me.menuMasterBranchNSDL.Caption = "NSDL Branch"
        Me.menuMasterBranchNSDL.Id = 45
        Me.menuMasterBranchNSDL.Name = "menuMasterBranchNSDL"
        '
        'menuMasterBranchLD
        '
        Me.menuMasterBranchLD.Caption = "LD Branch"
        Me.menuMasterBranchLD.Id = 46
        Me.menuMasterBranchLD.Name = "menuMasterBranchLD"
        '
        'menuMasterFamily
        '
        Me.menuMasterFamily.Caption = "Family"
        Me.menuMasterFamily.Id = 40
        Me.menuMasterFamily.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterFamilyCDSL), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterFamilyNSDL)})
        Me.menuMasterFamily.Name = "menuMasterFamily"
        '
        'menuMasterFamilyCDSL
        '
        Me.menuMasterFamilyCDSL.Caption = "CDSL Family"
        Me.menuMasterFamilyCDSL.Id = 47
        Me.menuMasterFamilyCDSL.Name = "menuMasterFamilyCDSL"
        '
        'menuMasterFamilyNSDL
        '
        Me.menuMasterFamilyNSDL.Caption = "NSDL Family"
        Me.menuMasterFamilyNSDL.Id = 48
        Me.menuMasterFamilyNSDL.Name = "menuMasterFamilyNSDL"
        '
        'menuMasterFranking
        '
        Me.menuMasterFranking.Caption = "Franking"
        Me.menuMasterFranking.Id = 41
        Me.menuMasterFranking.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterFrankingSend), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterFrankingRecd), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterFrankingRevoke)})
        Me.menuMasterFranking.Name = "menuMasterFranking"
        '
        'menuMasterFrankingSend
        '
        Me.menuMasterFrankingSend.Caption = "Send for Franking"
        Me.menuMasterFrankingSend.Id = 49
        Me.menuMasterFrankingSend.Name = "menuMasterFrankingSend"
        '
        'menuMasterFrankingRecd
        '
        Me.menuMasterFrankingRecd.Caption = "Received from Franking"
        Me.menuMasterFrankingRecd.Id = 50
        Me.menuMasterFrankingRecd.Name = "menuMasterFrankingRecd"
        '
        'menuMasterFrankingRevoke
        '
        Me.menuMasterFrankingRevoke.Caption = "Revoke Franking"
        Me.menuMasterFrankingRevoke.Id = 51
        Me.menuMasterFrankingRevoke.Name = "menuMasterFrankingRevoke"
        '
        'menuMasterOther
        '
        Me.menuMasterOther.Caption = "Other Masters"
        Me.menuMasterOther.Id = 42
        Me.menuMasterOther.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterIntroducer), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterReason), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterVerifyer)})
        Me.menuMasterOther.Name = "menuMasterOther"
        '
        'menuMasterIntroducer
        '
        Me.menuMasterIntroducer.Caption = "Introducer Master"
        Me.menuMasterIntroducer.Id = 52
        Me.menuMasterIntroducer.Name = "menuMasterIntroducer"
        '
        'menuMasterReason
        '
        Me.menuMasterReason.Caption = "Reason Master"
        Me.menuMasterReason.Id = 53
        Me.menuMasterReason.Name = "menuMasterReason"
        '
        'menuMasterVerifyer
        '
        Me.menuMasterVerifyer.Caption = "Verifyer Master"
        Me.menuMasterVerifyer.Id = 54
        Me.menuMasterVerifyer.Name = "menuMasterVerifyer"
        '
        'menuMasterCompSpecDet
        '
        Me.menuMasterCompSpecDet.Caption = "Company Specific Details"
        Me.menuMasterCompSpecDet.Id = 43
        Me.menuMasterCompSpecDet.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterDocument), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterProduct), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterLocation), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterSource), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterAgentUti, True), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterEmployee), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterProfile, True), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterDSA), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterDST), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterAgentidbi, True), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterDealer), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMastertldst), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterfranchisee, True), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasteroccupation), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterICMCDST), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMastertlagent), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMastersubbroker, True), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMastertaxstatus), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterbank), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterAgentcat)})
        Me.menuMasterCompSpecDet.Name = "menuMasterCompSpecDet"
        '
        'menuMasterDocument
        '
        Me.menuMasterDocument.Caption = "Documents"
        Me.menuMasterDocument.Id = 55
        Me.menuMasterDocument.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterDocumentproof), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterDocumentList)})
        Me.menuMasterDocument.Name = "menuMasterDocument"
        '
        'menuMasterDocumentproof
        '
        Me.menuMasterDocumentproof.Caption = "Documents Proof Master"
        Me.menuMasterDocumentproof.Id = 59
        Me.menuMasterDocumentproof.Name = "menuMasterDocumentproof"
        '
        'menuMasterDocumentList
        '
        Me.menuMasterDocumentList.Caption = "Documents List Master"
        Me.menuMasterDocumentList.Id = 60
        Me.menuMasterDocumentList.Name = "menuMasterDocumentList"
        '
        'menuMasterProduct
        '
        Me.menuMasterProduct.Caption = "Product"
        Me.menuMasterProduct.Id = 56
        Me.menuMasterProduct.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterProdDet), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterSubProduct)})
        Me.menuMasterProduct.Name = "menuMasterProduct"
        '
        'menuMasterProdDet
        '
        Me.menuMasterProdDet.Caption = "Product Master"
        Me.menuMasterProdDet.Id = 61
        Me.menuMasterProdDet.Name = "menuMasterProdDet"
        '
        'menuMasterSubProduct
        '
        Me.menuMasterSubProduct.Caption = "Sub-Product Master"
        Me.menuMasterSubProduct.Id = 62
        Me.menuMasterSubProduct.Name = "menuMasterSubProduct"
        '
        'menuMasterLocation
        '
        Me.menuMasterLocation.Caption = "Location"
        Me.menuMasterLocation.Id = 57
        Me.menuMasterLocation.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menumasterUtiCity), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterCityNORBENO), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterNORBENORegion), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterUtiState), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasteridbiState), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterUticountry)})
        Me.menuMasterLocation.Name = "menuMasterLocation"
        '
        'menumasterUtiCity
        '
        Me.menumasterUtiCity.Caption = "City"
        Me.menumasterUtiCity.Id = 63
        Me.menumasterUtiCity.Name = "menumasterUtiCity"
        '
        'menuMasterCityNORBENO
        '
        Me.menuMasterCityNORBENO.Caption = "City Master"
        Me.menuMasterCityNORBENO.Id = 64
        Me.menuMasterCityNORBENO.Name = "menuMasterCityNORBENO"
        '
        'menuMasterNORBENORegion
        '
        Me.menuMasterNORBENORegion.Caption = "Region Master"
        Me.menuMasterNORBENORegion.Id = 65
        Me.menuMasterNORBENORegion.Name = "menuMasterNORBENORegion"
        '
        'menuMasterUtiState
        '
        Me.menuMasterUtiState.Caption = "State"
        Me.menuMasterUtiState.Id = 66
        Me.menuMasterUtiState.Name = "menuMasterUtiState"
        '
        'menuMasteridbiState
        '
        Me.menuMasteridbiState.Caption = "State Master"
        Me.menuMasteridbiState.Id = 67
        Me.menuMasteridbiState.Name = "menuMasteridbiState"
        '
        'menuMasterUticountry
        '
        Me.menuMasterUticountry.Caption = "Country"
        Me.menuMasterUticountry.Id = 68
        Me.menuMasterUticountry.Name = "menuMasterUticountry"
        '
        'menuMasterSource
        '
        Me.menuMasterSource.Caption = "Source"
        Me.menuMasterSource.Id = 58
        Me.menuMasterSource.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterSourceBank), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterSourceBranch), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterSourceBankbr)})
        Me.menuMasterSource.Name = "menuMasterSource"
        '
        'menuMasterSourceBank
        '
        Me.menuMasterSourceBank.Caption = "Source Bank Master"
        Me.menuMasterSourceBank.Id = 69
        Me.menuMasterSourceBank.Name = "menuMasterSourceBank"
        '
        'menuMasterSourceBranch
        '
        Me.menuMasterSourceBranch.Caption = "Source Branch Master"
        Me.menuMasterSourceBranch.Id = 70
        Me.menuMasterSourceBranch.Name = "menuMasterSourceBranch"
        '
        'menuMasterSourceBankbr
        '
        Me.menuMasterSourceBankbr.Caption = "Source Bank Branch"
        Me.menuMasterSourceBankbr.Id = 71
        Me.menuMasterSourceBankbr.Name = "menuMasterSourceBankbr"
        '
        'menuMasterAgentUti
        '
        Me.menuMasterAgentUti.Caption = "Agent Master"
        Me.menuMasterAgentUti.Id = 73
        Me.menuMasterAgentUti.Name = "menuMasterAgentUti"
        '
        'menuMasterEmployee
        '
        Me.menuMasterEmployee.Caption = "Employee Master"
        Me.menuMasterEmployee.Id = 74
        Me.menuMasterEmployee.Name = "menuMasterEmployee"
        '
        'menuMasterProfile
        '
        Me.menuMasterProfile.Caption = "Profile"
        Me.menuMasterProfile.Id = 75
        Me.menuMasterProfile.Name = "menuMasterProfile"
        '
        'menuMasterDSA
        '
        Me.menuMasterDSA.Caption = "DSA"
        Me.menuMasterDSA.Id = 76
        Me.menuMasterDSA.Name = "menuMasterDSA"
        '
        'menuMasterDST
        '
        Me.menuMasterDST.Caption = "DST"
        Me.menuMasterDST.Id = 77
        Me.menuMasterDST.Name = "menuMasterDST"
        '
        'menuMasterAgentidbi
        '
        Me.menuMasterAgentidbi.Caption = "Agent"
        Me.menuMasterAgentidbi.Id = 78
        Me.menuMasterAgentidbi.Name = "menuMasterAgentidbi"
        '
        'menuMasterDealer
        '
        Me.menuMasterDealer.Caption = "Dealer"
        Me.menuMasterDealer.Id = 79
        Me.menuMasterDealer.Name = "menuMasterDealer"
        '
        'menuMastertldst
        '
        Me.menuMastertldst.Caption = "Team Leader DST"
        Me.menuMastertldst.Id = 80
        Me.menuMastertldst.Name = "menuMastertldst"
        '
        'menuMasterfranchisee
        '
        Me.menuMasterfranchisee.Caption = "Franchisee"
        Me.menuMasterfranchisee.Id = 81
        Me.menuMasterfranchisee.Name = "menuMasterfranchisee"
        '
        'menuMasteroccupation
        '
        Me.menuMasteroccupation.Caption = "Occupation"
        Me.menuMasteroccupation.Id = 82
        Me.menuMasteroccupation.Name = "menuMasteroccupation"
        '
        'menuMasterICMCDST
        '
        Me.menuMasterICMCDST.Caption = "ICMC DST"
        Me.menuMasterICMCDST.Id = 83
        Me.menuMasterICMCDST.Name = "menuMasterICMCDST"
        '
        'menuMastertlagent
        '
        Me.menuMastertlagent.Caption = "Team Leader Agent"
        Me.menuMastertlagent.Id = 84
        Me.menuMastertlagent.Name = "menuMastertlagent"
        '
        'menuMastersubbroker
        '
        Me.menuMastersubbroker.Caption = "Sub Broker Master"
        Me.menuMastersubbroker.Id = 85
        Me.menuMastersubbroker.Name = "menuMastersubbroker"
        '
        'menuMastertaxstatus
        '
        Me.menuMastertaxstatus.Caption = "Tax Status Master"
        Me.menuMastertaxstatus.Id = 86
        Me.menuMastertaxstatus.Name = "menuMastertaxstatus"
        '
        'menuMasterbank
        '
        Me.menuMasterbank.Caption = "Bank Master"
        Me.menuMasterbank.Id = 87
        Me.menuMasterbank.Name = "menuMasterbank"
        '
        'menuMasterAgentcat
        '
        Me.menuMasterAgentcat.Caption = "Agent Category"
        Me.menuMasterAgentcat.Id = 88
        Me.menuMasterAgentcat.Name = "menuMasterAgentcat"
        '
        'menuExit
        '
        Me.menuExit.Caption = "Exit    "
        Me.menuExit.Id = 4
        Me.menuExit.Name = "menuExit"
        '
        'mnuExpLD
        '
        Me.mnuExpLD.Caption = "To Trading Back-Office  "
        Me.mnuExpLD.Id = 7
        Me.mnuExpLD.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuExpLD.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuExpLD.Name = "mnuExpLD"
        '
        'mnuExpPOAToCDSLFront
        '
        Me.mnuExpPOAToCDSLFront.Caption = "To CDSL Front-Office (08 - POA)"
        Me.mnuExpPOAToCDSLFront.Id = 8
        Me.mnuExpPOAToCDSLFront.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuExpPOAToCDSLFront.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuExpPOAToCDSLFront.Name = "mnuExpPOAToCDSLFront"
        '
        'menuMasterAgent
        '
        Me.menuMasterAgent.Caption = "Agent Master"
        Me.menuMasterAgent.Id = 72
        Me.menuMasterAgent.Name = "menuMasterAgent"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "BarButtonItem7"
        Me.BarButtonItem7.Id = 99
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'mnuutirpt20
        '
        Me.mnuutirpt20.Caption = "MIS"
        Me.mnuutirpt20.Id = 107
        Me.mnuutirpt20.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuutirpt20.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutirpt20.Name = "mnuutirpt20"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Exit   "
        Me.BarButtonItem1.Id = 122
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'unVerify
        '
        Me.unVerify.Caption = "Client Unverify"
        Me.unVerify.Id = 142
        Me.unVerify.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.unVerify.ItemAppearance.Normal.Options.UseFont = True
        Me.unVerify.Name = "unVerify"
        '
        'mnuLdBranch
        '
        Me.mnuLdBranch.Caption = "LD Branch"
        Me.mnuLdBranch.Id = 148
        Me.mnuLdBranch.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuLdBranch.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLdBranch.Name = "mnuLdBranch"
        '
        'mnuexptokra5
        '
        Me.mnuexptokra5.Caption = "mnuexptokra5"
        Me.mnuexptokra5.Id = 161
        Me.mnuexptokra5.Name = "mnuexptokra5"
        '
        'BarButtonItem39
        '
        Me.BarButtonItem39.Border = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.BarButtonItem39.Caption = "    "
        Me.BarButtonItem39.Id = 176
        Me.BarButtonItem39.ImageIndexDisabled = 3
        Me.BarButtonItem39.ImageOptions.DisabledImageIndex = 3
        Me.BarButtonItem39.ImageOptions.DisabledLargeImageIndex = 3
        Me.BarButtonItem39.ImageOptions.ImageIndex = 3
        Me.BarButtonItem39.ImageOptions.LargeImageIndex = 3
        Me.BarButtonItem39.ItemAppearance.Normal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BarButtonItem39.ItemAppearance.Normal.Options.UseForeColor = True
        Me.BarButtonItem39.ItemAppearance.Normal.Options.UseImage = True
        Me.BarButtonItem39.Name = "BarButtonItem39"
        '
        'btndocumentproofmaster
        '
        Me.btndocumentproofmaster.Caption = "Document Proof Master"
        Me.btndocumentproofmaster.Id = 181
        Me.btndocumentproofmaster.Name = "btndocumentproofmaster"
        '
        'tbOptions
        '
        Me.tbOptions.Caption = "Client"
        Me.tbOptions.Id = 200
        Me.tbOptions.Name = "tbOptions"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "BarButtonItem2"
        Me.BarButtonItem2.Id = 201
        Me.BarButtonItem2.ImageOptions.Image = My.Resources.Resources.userH1
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'brStItemDevelopedBy
        '
        Me.brStItemDevelopedBy.Caption = "Developed By"
        Me.brStItemDevelopedBy.Id = 202
        Me.brStItemDevelopedBy.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brStItemDevelopedBy.ItemAppearance.Normal.Options.UseFont = True
        Me.brStItemDevelopedBy.Name = "brStItemDevelopedBy"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "Example Systems Limited"
        Me.BarStaticItem1.Id = 203
        Me.BarStaticItem1.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarStaticItem1.ItemAppearance.Normal.Options.UseFont = True
        Me.BarStaticItem1.Name = "BarStaticItem1"
        '
        'stBarAddress
        '
        Me.stBarAddress.Caption = "Makers of Lidha-Didha Software                                                                                "
        Me.stBarAddress.Id = 206
        Me.stBarAddress.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarAddress.ItemAppearance.Normal.Options.UseFont = True
        Me.stBarAddress.Name = "stBarAddress"
        '
        'stBarCurDate
        '
        Me.stBarCurDate.Caption = "Date"
        Me.stBarCurDate.Id = 209
        Me.stBarCurDate.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarCurDate.ItemAppearance.Normal.Options.UseFont = True
        Me.stBarCurDate.Name = "stBarCurDate"
        '
        'stBarCurTime
        '
        Me.stBarCurTime.Caption = "Time"
        Me.stBarCurTime.Id = 210
        Me.stBarCurTime.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarCurTime.ItemAppearance.Normal.Options.UseFont = True
        Me.stBarCurTime.Name = "stBarCurTime"
        '
        'stBarCaps
        '
        Me.stBarCaps.Caption = "CAPS"
        Me.stBarCaps.Id = 211
        Me.stBarCaps.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarCaps.ItemAppearance.Normal.Options.UseFont = True
        Me.stBarCaps.Name = "stBarCaps"
        '
        'stBarNum
        '
        Me.stBarNum.Caption = "NUM"
        Me.stBarNum.Id = 212
        Me.stBarNum.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarNum.ItemAppearance.Normal.Options.UseFont = True
        Me.stBarNum.Name = "stBarNum"
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Caption = "                  "
        Me.BarStaticItem2.Id = 213
        Me.BarStaticItem2.Name = "BarStaticItem2"
        '
        'stBarVerCaption
        '
        Me.stBarVerCaption.Caption = "Version :"
        Me.stBarVerCaption.Id = 214
        Me.stBarVerCaption.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarVerCaption.ItemAppearance.Normal.Options.UseFont = True
        Me.stBarVerCaption.Name = "stBarVerCaption"
        '
        'stBarCurVersion
        '
        Me.stBarCurVersion.Id = 215
        Me.stBarCurVersion.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarCurVersion.ItemAppearance.Normal.Options.UseFont = True
        Me.stBarCurVersion.Name = "stBarCurVersion"
        '
        'BarStaticItem3
        '
        Me.BarStaticItem3.Caption = "Think Broking Think LD"
        Me.BarStaticItem3.Id = 216
        Me.BarStaticItem3.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarStaticItem3.ItemAppearance.Normal.Options.UseFont = True
        Me.BarStaticItem3.Name = "BarStaticItem3"
        '
        'mnulddefaultsetting
        '
        Me.mnulddefaultsetting.Id = 260
        Me.mnulddefaultsetting.Name = "mnulddefaultsetting"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Branch Master"
        Me.BarButtonItem3.Id = 264
        Me.BarButtonItem3.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.BarButtonItem3.ItemAppearance.Normal.Options.UseFont = True
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Id = 301
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'mnulookandfeel
        '
        Me.mnulookandfeel.Caption = "Look And Feel"
        Me.mnulookandfeel.Id = 336
        Me.mnulookandfeel.Name = "mnulookandfeel"
        Me.mnulookandfeel.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInRuntime
        '
        'mnulookandfeel1
        '
        Me.mnulookandfeel1.Caption = "&LookandFeel"
        Me.mnulookandfeel1.Id = 341
        Me.mnulookandfeel1.Name = "mnulookandfeel1"
        '
        'mnuclcrossverify
        '
        Me.mnuclcrossverify.Caption = "Client Cross Verify"
        Me.mnuclcrossverify.Id = 348
        Me.mnuclcrossverify.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuclcrossverify.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuclcrossverify.Name = "mnuclcrossverify"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "Terminal Master"
        Me.BarButtonItem5.Id = 371
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'mnuCDSLDebarredEntityMast
        '
        Me.mnuCDSLDebarredEntityMast.Caption = "Debarred Entity Master"
        Me.mnuCDSLDebarredEntityMast.Id = 386
        Me.mnuCDSLDebarredEntityMast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuCDSLDebarredEntityMast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLDebarredEntityMast.Name = "mnuCDSLDebarredEntityMast"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "Group Master"
        Me.BarButtonItem6.Id = 396
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "Automate Email"
        Me.BarButtonItem8.Id = 400
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "Other Masters"
        Me.BarButtonItem9.Id = 426
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Caption = "Other Masters"
        Me.BarButtonItem10.Id = 428
    End Sub

End Class
