Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart11()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.BarButtonItem10.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarButtonItem10.ItemAppearance.Normal.Options.UseFont = True
        Me.BarButtonItem10.Name = "BarButtonItem10"
        Me.BarButtonItem11.Caption = "BarButtonItem11"
        Me.BarButtonItem11.Id = 451
        Me.BarButtonItem11.Name = "BarButtonItem11"
        Me.BarButtonItem12.Caption = "General Master"
        Me.BarButtonItem12.Id = 454
        Me.BarButtonItem12.Name = "BarButtonItem12"
        Me.BarButtonItem13.Caption = "Other Master"
        Me.BarButtonItem13.Id = 455
        Me.BarButtonItem13.Name = "BarButtonItem13"
        Me.BarButtonItem15.Caption = "Client Master"
        Me.BarButtonItem15.Id = 457
        Me.BarButtonItem15.ImageOptions.Image = CType(resources.GetObject("BarButtonItem15.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem15.Name = "BarButtonItem15"
        Me.BarButtonItem16.Caption = "Client Verify"
        Me.BarButtonItem16.Id = 458
        Me.BarButtonItem16.Name = "BarButtonItem16"
        Me.BarButtonItem17.Caption = "Client Unverify"
        Me.BarButtonItem17.Id = 459
        Me.BarButtonItem17.Name = "BarButtonItem17"
        Me.BarDockingMenuItem1.Caption = "BarDockingMenuItem1"
        Me.BarDockingMenuItem1.Id = 507
        Me.BarDockingMenuItem1.Name = "BarDockingMenuItem1"
        Me.Statubr_LoginDetails.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.Statubr_LoginDetails.Caption = "Login Details"
        Me.Statubr_LoginDetails.Id = 521
        Me.Statubr_LoginDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Statubr_LoginDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.Statubr_LoginDetails.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.Statubr_LoginDetails.ItemAppearance.Pressed.Options.UseFont = True
        Me.Statubr_LoginDetails.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.statusbr_ButSuccLogin), New DevExpress.XtraBars.LinkPersistInfo(Me.statusbr_ButSuccLogOff), New DevExpress.XtraBars.LinkPersistInfo(Me.statusbr_ButUnSuccLogIn), New DevExpress.XtraBars.LinkPersistInfo(Me.statusbr_ButUnSuccLogInAttempt)})
        Me.Statubr_LoginDetails.Name = "Statubr_LoginDetails"
        Me.statusbr_ButSuccLogin.Caption = "BarButtonItem18"
        Me.statusbr_ButSuccLogin.Id = 523
        Me.statusbr_ButSuccLogin.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.statusbr_ButSuccLogin.ItemAppearance.Normal.Options.UseFont = True
        Me.statusbr_ButSuccLogin.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.statusbr_ButSuccLogin.ItemAppearance.Pressed.Options.UseFont = True
        Me.statusbr_ButSuccLogin.Name = "statusbr_ButSuccLogin"
        Me.statusbr_ButSuccLogOff.Caption = "BarButtonItem14"
        Me.statusbr_ButSuccLogOff.Id = 524
        Me.statusbr_ButSuccLogOff.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.statusbr_ButSuccLogOff.ItemAppearance.Normal.Options.UseFont = True
        Me.statusbr_ButSuccLogOff.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.statusbr_ButSuccLogOff.ItemAppearance.Pressed.Options.UseFont = True
        Me.statusbr_ButSuccLogOff.Name = "statusbr_ButSuccLogOff"
        Me.statusbr_ButUnSuccLogIn.Caption = "BarButtonItem19"
        Me.statusbr_ButUnSuccLogIn.Id = 525
        Me.statusbr_ButUnSuccLogIn.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.statusbr_ButUnSuccLogIn.ItemAppearance.Normal.Options.UseFont = True
        Me.statusbr_ButUnSuccLogIn.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.statusbr_ButUnSuccLogIn.ItemAppearance.Pressed.Options.UseFont = True
        Me.statusbr_ButUnSuccLogIn.Name = "statusbr_ButUnSuccLogIn"
        Me.statusbr_ButUnSuccLogInAttempt.Caption = "BarButtonItem20"
        Me.statusbr_ButUnSuccLogInAttempt.Id = 526
        Me.statusbr_ButUnSuccLogInAttempt.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.statusbr_ButUnSuccLogInAttempt.ItemAppearance.Normal.Options.UseFont = True
        Me.statusbr_ButUnSuccLogInAttempt.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.statusbr_ButUnSuccLogInAttempt.ItemAppearance.Pressed.Options.UseFont = True
        Me.statusbr_ButUnSuccLogInAttempt.Name = "statusbr_ButUnSuccLogInAttempt"
        Me.BarStaticItem4.Caption = " "
        Me.BarStaticItem4.Id = 522
        Me.BarStaticItem4.Name = "BarStaticItem4"
        Me.BarButtonItem14.Caption = "BarButtonItem14"
        Me.BarButtonItem14.Id = 540
        Me.BarButtonItem14.Name = "BarButtonItem14"
        Me.BarButtonItem18.Caption = "BarButtonItem18"
        Me.BarButtonItem18.Id = 547
        Me.BarButtonItem18.Name = "BarButtonItem18"
        Me.BarStaticItem7.Caption = "BarStaticItem7"
        Me.BarStaticItem7.Id = 550
        Me.BarStaticItem7.Name = "BarStaticItem7"
        Me.BarSubItem1.Caption = "NORBENO Export"
        Me.BarSubItem1.Id = 556
        Me.BarSubItem1.Name = "BarSubItem1"
        Me.mnuClientUpdateRequest.Caption = "Client Request Wise Report"
        Me.mnuClientUpdateRequest.Id = 565
        Me.mnuClientUpdateRequest.Name = "mnuClientUpdateRequest"
        Me.BarSubItem2.Caption = "CDD Reports"
        Me.BarSubItem2.Id = 620
        Me.BarSubItem2.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarSubItem2.ItemAppearance.Normal.Options.UseFont = True
        Me.BarSubItem2.Name = "BarSubItem2"
        Me.BarButtonItem19.Caption = "BarButtonItem19"
        Me.BarButtonItem19.Id = 654
        Me.BarButtonItem19.Name = "BarButtonItem19"
        Me.mnuStockHoldingMast.Caption = "Stock Holding Masters"
        Me.mnuStockHoldingMast.Id = 655
        Me.mnuStockHoldingMast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuStockHoldingMast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuStockHoldingMast.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuStockHoldingMast.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.mnuStockHoldingMast.Name = "mnuStockHoldingMast"
        Me.mnuCALTENEXSpecificMast1.Caption = "CALTENEX Specific Masters"
        Me.mnuCALTENEXSpecificMast1.Id = 667
        Me.mnuCALTENEXSpecificMast1.Name = "mnuCALTENEXSpecificMast1"
        Me.BarButtonItem20.Caption = "UID Auth Status Report"
        Me.BarButtonItem20.Id = 671
        Me.BarButtonItem20.Name = "BarButtonItem20"
        Me.BarButtonItem21.Caption = "BarButtonItem21"
        Me.BarButtonItem21.Id = 674
        Me.BarButtonItem21.Name = "BarButtonItem21"
        Me.BarButtonItem22.Caption = "BarButtonItem22"
        Me.BarButtonItem22.Id = 737
        Me.BarButtonItem22.Name = "BarButtonItem22"
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(25, 25)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.InsertGalleryImage("info_32x32.png", "images/support/info_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/support/info_32x32.png"), 0)
        Me.ImageCollection1.Images.SetKeyName(0, "info_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(1, "1.jpg")
        Me.ImageCollection1.Images.SetKeyName(2, "2.jpg")
        Me.ImageCollection1.Images.SetKeyName(3, "3.jpg")
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.Cmdlg.FileName = "OpenFileDialog1"
        Me.tmScrollAddress.Enabled = True
        Me.tmScrollAddress.Interval = 200
        Me.lblCompanyAddress.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblCompanyAddress.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.lblCompanyAddress.Appearance.Options.UseForeColor = True
        Me.lblCompanyAddress.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblCompanyAddress.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lblCompanyAddress.Location = New System.Drawing.Point(3, 3)
        Me.lblCompanyAddress.Name = "lblCompanyAddress"
        Me.lblCompanyAddress.Size = New System.Drawing.Size(438, 13)
        Me.lblCompanyAddress.TabIndex = 31
        Me.lblCompanyAddress.Text = "12-Sample Tower,  Example Road, Sampleville ( North), Exampletown 100001. Tel No. 555 01" &
    " 000"
        Me.pnCntrlAddress.Controls.Add(Me.lblCompanyAddress)
        Me.pnCntrlAddress.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnCntrlAddress.Location = New System.Drawing.Point(0, 636)
        Me.pnCntrlAddress.Name = "pnCntrlAddress"
        Me.pnCntrlAddress.Size = New System.Drawing.Size(1028, 19)
        Me.pnCntrlAddress.TabIndex = 37
        Me.PicApexLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PicApexLogo.EditValue = Global.WindowsApplication1.My.Resources.Resources.logo_bottom_right
        Me.PicApexLogo.Location = New System.Drawing.Point(9, 5)
        Me.PicApexLogo.MenuManager = Me.BarMgr1
        Me.PicApexLogo.Name = "PicApexLogo"
        Me.PicApexLogo.Properties.AllowFocused = False
        Me.PicApexLogo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PicApexLogo.Properties.Appearance.Options.UseBackColor = True
        Me.PicApexLogo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PicApexLogo.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.PicApexLogo.Properties.ReadOnly = True
        Me.PicApexLogo.Properties.ShowMenu = False
        Me.PicApexLogo.Size = New System.Drawing.Size(10, 11)
        Me.PicApexLogo.TabIndex = 43
        Me.PicApexLogo.Visible = False
        Me.PnlCntrApexlogo.Appearance.Image = Global.WindowsApplication1.My.Resources.Resources.CCM22
        Me.PnlCntrApexlogo.Appearance.Options.UseImage = True
        Me.PnlCntrApexlogo.Controls.Add(Me.PicApexLogo)
        Me.PnlCntrApexlogo.Location = New System.Drawing.Point(1005, 499)
        Me.PnlCntrApexlogo.Name = "PnlCntrApexlogo"
        Me.PnlCntrApexlogo.Size = New System.Drawing.Size(24, 19)
        Me.PnlCntrApexlogo.TabIndex = 49
        Me.PnlCntrApexlogo.Visible = False
        Me.lblapexMoto.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblapexMoto.Appearance.Options.UseFont = True
        Me.lblapexMoto.Location = New System.Drawing.Point(3, 1)
        Me.lblapexMoto.Name = "lblapexMoto"
        Me.lblapexMoto.Size = New System.Drawing.Size(0, 15)
        Me.lblapexMoto.StyleController = Me.StyleController
        Me.lblapexMoto.TabIndex = 55
        Me.PnlApexMoto.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PnlApexMoto.Controls.Add(Me.lblapexMoto)
        Me.PnlApexMoto.Location = New System.Drawing.Point(1008, 523)
        Me.PnlApexMoto.Name = "PnlApexMoto"
        Me.PnlApexMoto.Size = New System.Drawing.Size(10, 19)
        Me.PnlApexMoto.TabIndex = 61
        Me.PnlApexMoto.Visible = False
        Me.tmidle.Interval = 1000
        Me.AlertControl1.AllowHtmlText = True
        Me.AlertControl1.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlertControl1.AppearanceCaption.Options.UseFont = True
        Me.AlertControl1.AppearanceHotTrackedText.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.AlertControl1.AppearanceHotTrackedText.Options.UseFont = True
        Me.AlertControl1.AppearanceText.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.AlertControl1.AppearanceText.Options.UseFont = True
        Me.AlertControl1.AutoHeight = True
        Me.AlertControl1.FormDisplaySpeed = DevExpress.XtraBars.Alerter.AlertFormDisplaySpeed.Fast
        Me.AlertControl1.FormMaxCount = 1
        Me.AlertControl1.FormShowingEffect = DevExpress.XtraBars.Alerter.AlertFormShowingEffect.SlideHorizontal
        Me.ImageCollection3.ImageSize = New System.Drawing.Size(72, 72)
        Me.ImageCollection3.ImageStream = CType(resources.GetObject("ImageCollection3.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection3.Images.SetKeyName(0, "Default.png")
        Me.ImageCollection3.Images.SetKeyName(1, "FileImport.png")
        Me.ImageCollection3.Images.SetKeyName(2, "Master.png")
        Me.ImageCollection3.Images.SetKeyName(3, "MastInfo.png")
        Me.ImageCollection3.Images.SetKeyName(4, "mnuClientRetransmit.png")
        Me.ImageCollection3.Images.SetKeyName(5, "mnucompparameter.png")
        Me.ImageCollection3.Images.SetKeyName(6, "mnuExpCDSLFront.png")
        Me.ImageCollection3.Images.SetKeyName(7, "mnuexpNSDLFront.png")
        Me.ImageCollection3.Images.SetKeyName(8, "mnuInOutMaster.png")
        Me.ImageCollection3.Images.SetKeyName(9, "mnukraexportincdslformat.png")
        Me.ImageCollection3.Images.SetKeyName(10, "mnukraexportinnsdlformat.png")
        Me.ImageCollection3.Images.SetKeyName(11, "mnulduccregistration.png")
        Me.ImageCollection3.Images.SetKeyName(12, "mnuprofile.png")
        Me.ImageCollection3.Images.SetKeyName(13, "mnuRptkra.png")
        Me.ImageCollection3.Images.SetKeyName(14, "mnuScan.png")
        Me.ImageCollection3.Images.SetKeyName(15, "mnuScandoc.png")
        Me.ImageCollection3.Images.SetKeyName(16, "mnUser.png")
        Me.ImageCollection3.Images.SetKeyName(17, "money.png")
        Me.ImageCollection3.Images.SetKeyName(18, "ProfileInfo.png")
        Me.ImageCollection3.Images.SetKeyName(19, "Report_1.png")
        Me.ImageCollection3.Images.SetKeyName(20, "Report_finance.png")
        Me.ImageCollection3.Images.SetKeyName(21, "Setting_icon.png")
        Me.ImageCollection3.Images.SetKeyName(22, "signature.png")
        Me.ImageCollection3.Images.SetKeyName(23, "Transmission.png")
        Me.ImageCollection3.Images.SetKeyName(24, "Transmit.png")
        Me.ImageCollection3.Images.SetKeyName(25, "VerifyInfi.png")
        Me.mnuPANReconimport.Caption = "PAN Reconciliation Import"
        Me.mnuPANReconimport.Id = 739
        Me.mnuPANReconimport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuPANReconimport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuPANReconimport.Name = "mnuPANReconimport"
        Me.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1028, 655)
        Me.Controls.Add(Me.PnlApexMoto)
        Me.Controls.Add(Me.PnlCntrApexlogo)
        Me.Controls.Add(Me.pnCntrlAddress)
        Me.Controls.Add(Me.DockPanel1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmMenu"
        Me.Text = "ZENSATRO : "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BarMgr1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.tlMenuRights, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PnlQuickLaunchMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlQuickLaunchMain.ResumeLayout(False)
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnCntrlAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCntrlAddress.ResumeLayout(False)
        Me.pnCntrlAddress.PerformLayout()
        CType(Me.PicApexLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PnlCntrApexlogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlCntrApexlogo.ResumeLayout(False)
        CType(Me.PnlApexMoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlApexMoto.ResumeLayout(False)
        Me.PnlApexMoto.PerformLayout()
        CType(Me.ImageCollection3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
