Partial Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProductSchemeMaster))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lblReversal = New DevExpress.XtraEditors.LabelControl()
        Me.stcclabelcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblSendToMargin = New DevExpress.XtraEditors.LabelControl()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.chkSubscription = New DevExpress.XtraEditors.CheckEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.lblSubscription = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtSubscription = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextContoller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.chkSendToMargin = New DevExpress.XtraEditors.CheckEdit()
        Me.chkReversal = New DevExpress.XtraEditors.CheckEdit()
        Me.ddpTodate = New DevExpress.XtraEditors.DateEdit()
        Me.ddpFromdate = New DevExpress.XtraEditors.DateEdit()
        Me.lefirmType = New DevExpress.XtraEditors.LookUpEdit()
        Me.leAccountType = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblAccType = New DevExpress.XtraEditors.LabelControl()
        Me.lblFirmType = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtValidityPeriod = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtProductName = New DevExpress.XtraEditors.TextEdit()
        Me.lblTo = New DevExpress.XtraEditors.LabelControl()
        Me.lblFrom = New DevExpress.XtraEditors.LabelControl()
        Me.lblVerifiedPeriod = New DevExpress.XtraEditors.LabelControl()
        Me.lblProductName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtProductCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblProductCode = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.grConDpScheme = New DevExpress.XtraGrid.GridControl()
        Me.grvwDpscheme = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSelectDp = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDpAccountType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDpScheme = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDpCharges = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEditSelectDp = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEditDpSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.grConTradeplatform = New DevExpress.XtraGrid.GridControl()
        Me.grvwTradePlatform = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTradeSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTradeAccountType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTradePlatform = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTradeCharge = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemCheckEditTradeSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemtradeplatform = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemGridLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCheckEditTradePlatformSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.repolTradePlatform = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit2View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.grConCharge = New DevExpress.XtraGrid.GridControl()
        Me.grvwCharge = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChargeSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChargeAccountType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChagreCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChargeDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChargeAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChargeIsInclusive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEditChargeSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEditChargeIsInclusive = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.grConEmail = New DevExpress.XtraGrid.GridControl()
        Me.grvwEmail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colEmailSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEmailScheme = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEmailDuration = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEmailCharges = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEmailIsInclusive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEditEmailSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEditEmailIsinclusive = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.grConSMS = New DevExpress.XtraGrid.GridControl()
        Me.grvwSms = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSmsSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSmsScheme = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSmsDuration = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSmsCharges = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSmsIsInclusive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEditSmsSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEditSmsIsInclusive = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.stcclabelcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSubscription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtSubscription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextContoller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSendToMargin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkReversal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lefirmType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAccountType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtValidityPeriod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProductName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProductCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.grConDpScheme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwDpscheme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditSelectDp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditDpSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.grConTradeplatform, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwTradePlatform, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditTradeSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemtradeplatform, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditTradePlatformSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repolTradePlatform, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit2View, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.grConCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditChargeSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditChargeIsInclusive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage4.SuspendLayout()
        CType(Me.grConEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditEmailSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditEmailIsinclusive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage5.SuspendLayout()
        CType(Me.grConSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditSmsSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditSmsIsInclusive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.lblReversal)
        Me.GroupControl1.Controls.Add(Me.lblSendToMargin)
        Me.GroupControl1.Controls.Add(Me.dnFillDisplay)
        Me.GroupControl1.Controls.Add(Me.chkSubscription)
        Me.GroupControl1.Controls.Add(Me.lblSubscription)
        Me.GroupControl1.Controls.Add(Me.ntxtSubscription)
        Me.GroupControl1.Controls.Add(Me.chkSendToMargin)
        Me.GroupControl1.Controls.Add(Me.chkReversal)
        Me.GroupControl1.Controls.Add(Me.ddpTodate)
        Me.GroupControl1.Controls.Add(Me.ddpFromdate)
        Me.GroupControl1.Controls.Add(Me.lefirmType)
        Me.GroupControl1.Controls.Add(Me.leAccountType)
        Me.GroupControl1.Controls.Add(Me.lblAccType)
        Me.GroupControl1.Controls.Add(Me.lblFirmType)
        Me.GroupControl1.Controls.Add(Me.ctxtValidityPeriod)
        Me.GroupControl1.Controls.Add(Me.ctxtProductName)
        Me.GroupControl1.Controls.Add(Me.lblTo)
        Me.GroupControl1.Controls.Add(Me.lblFrom)
        Me.GroupControl1.Controls.Add(Me.lblVerifiedPeriod)
        Me.GroupControl1.Controls.Add(Me.lblProductName)
        Me.GroupControl1.Controls.Add(Me.ctxtProductCode)
        Me.GroupControl1.Controls.Add(Me.lblProductCode)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 29)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl1.Name = StringPool.Decoder.GetText(1733247)
        Me.GroupControl1.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupControl1.Size = New System.Drawing.Size(524, 141)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = StringPool.Decoder.GetText(5423363)
        '
        'lblReversal
        '
        Me.lblReversal.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReversal.Appearance.Options.UseFont = True
        Me.lblReversal.Location = New System.Drawing.Point(250, 117)
        Me.lblReversal.Margin = New System.Windows.Forms.Padding(2)
        Me.lblReversal.Name = StringPool.Decoder.GetText(6102588)
        Me.lblReversal.Size = New System.Drawing.Size(41, 13)
        Me.lblReversal.StyleController = Me.stcclabelcontroller
        Me.lblReversal.TabIndex = 21
        Me.lblReversal.Text = StringPool.Decoder.GetText(6102611)
        '
        'stcclabelcontroller
        '
        Me.stcclabelcontroller.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcclabelcontroller.Appearance.Options.UseFont = True
        Me.stcclabelcontroller.AppearanceDisabled.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcclabelcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcclabelcontroller.AppearanceDropDown.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcclabelcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcclabelcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcclabelcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcclabelcontroller.AppearanceFocused.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcclabelcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcclabelcontroller.AppearanceReadOnly.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcclabelcontroller.AppearanceReadOnly.Options.UseFont = True
        '
        'lblSendToMargin
        '
        Me.lblSendToMargin.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSendToMargin.Appearance.Options.UseFont = True
        Me.lblSendToMargin.Location = New System.Drawing.Point(355, 117)
        Me.lblSendToMargin.Margin = New System.Windows.Forms.Padding(2)
        Me.lblSendToMargin.Name = StringPool.Decoder.GetText(6102628)
        Me.lblSendToMargin.Size = New System.Drawing.Size(124, 13)
        Me.lblSendToMargin.StyleController = Me.stcclabelcontroller
        Me.lblSendToMargin.TabIndex = 20
        Me.lblSendToMargin.Text = StringPool.Decoder.GetText(6102659)
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(329, 0)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(2)
        Me.dnFillDisplay.Name = StringPool.Decoder.GetText(2741134)
        Me.dnFillDisplay.Size = New System.Drawing.Size(185, 19)
        Me.dnFillDisplay.TabIndex = 19
        Me.dnFillDisplay.Text = StringPool.Decoder.GetText(3684814)
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'chkSubscription
        '
        Me.chkSubscription.Location = New System.Drawing.Point(86, 115)
        Me.chkSubscription.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSubscription.MenuManager = Me.brMainMenu
        Me.chkSubscription.Name = StringPool.Decoder.GetText(6102708)
        Me.chkSubscription.Properties.Caption = StringPool.Decoder.GetText(1255502)
        Me.chkSubscription.Size = New System.Drawing.Size(14, 19)
        Me.chkSubscription.TabIndex = 7
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.DockWindowTabFont = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Disabled.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Disabled.Options.UseFont = True
        Me.Bar1.BarAppearance.Hovered.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!)
        Me.Bar1.BarAppearance.Hovered.Options.UseFont = True
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarAppearance.Pressed.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!)
        Me.Bar1.BarAppearance.Pressed.Options.UseFont = True
        Me.Bar1.BarName = StringPool.Decoder.GetText(1261991)
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = StringPool.Decoder.GetText(1261991)
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(524, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 352)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(524, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 323)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(524, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 323)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject(StringPool.Decoder.GetText(1359536)), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, StringPool.Decoder.GetText(1330894))
        Me.ImageCollectionNew.Images.SetKeyName(1, StringPool.Decoder.GetText(1322941))
        Me.ImageCollectionNew.Images.SetKeyName(2, StringPool.Decoder.GetText(1330921))
        Me.ImageCollectionNew.Images.SetKeyName(3, StringPool.Decoder.GetText(1330954))
        Me.ImageCollectionNew.InsertGalleryImage(StringPool.Decoder.GetText(1331222), StringPool.Decoder.GetText(1331257), DevExpress.Images.ImageResourceCache.Default.GetImage(StringPool.Decoder.GetText(1331257)), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, StringPool.Decoder.GetText(1331222))
        Me.ImageCollectionNew.Images.SetKeyName(5, StringPool.Decoder.GetText(1331036))
        Me.ImageCollectionNew.InsertGalleryImage(StringPool.Decoder.GetText(1331108), StringPool.Decoder.GetText(1331151), DevExpress.Images.ImageResourceCache.Default.GetImage(StringPool.Decoder.GetText(1331151)), 6)
        Me.ImageCollectionNew.Images.SetKeyName(6, StringPool.Decoder.GetText(1331108))
        Me.ImageCollectionNew.Images.SetKeyName(7, StringPool.Decoder.GetText(1331075))
        '
        'lblSubscription
        '
        Me.lblSubscription.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubscription.Appearance.Options.UseFont = True
        Me.lblSubscription.Location = New System.Drawing.Point(14, 116)
        Me.lblSubscription.Margin = New System.Windows.Forms.Padding(2)
        Me.lblSubscription.Name = StringPool.Decoder.GetText(6102739)
        Me.lblSubscription.Size = New System.Drawing.Size(57, 13)
        Me.lblSubscription.StyleController = Me.stcclabelcontroller
        Me.lblSubscription.TabIndex = 17
        Me.lblSubscription.Text = StringPool.Decoder.GetText(6102770)
        '
        'ntxtSubscription
        '
        Me.ntxtSubscription.Location = New System.Drawing.Point(104, 112)
        Me.ntxtSubscription.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtSubscription.MenuManager = Me.brMainMenu
        Me.ntxtSubscription.Name = StringPool.Decoder.GetText(6102795)
        Me.ntxtSubscription.Properties.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtSubscription.Properties.Appearance.Options.UseFont = True
        Me.ntxtSubscription.Properties.Mask.EditMask = StringPool.Decoder.GetText(1542005)
        Me.ntxtSubscription.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ntxtSubscription.Size = New System.Drawing.Size(134, 20)
        Me.ntxtSubscription.StyleController = Me.stccTextContoller
        Me.ntxtSubscription.TabIndex = 8
        '
        'stccTextContoller
        '
        Me.stccTextContoller.Appearance.BackColor = System.Drawing.Color.White
        Me.stccTextContoller.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextContoller.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextContoller.Appearance.Options.UseBackColor = True
        Me.stccTextContoller.Appearance.Options.UseFont = True
        Me.stccTextContoller.Appearance.Options.UseForeColor = True
        Me.stccTextContoller.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextContoller.AppearanceDisabled.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextContoller.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextContoller.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextContoller.AppearanceDisabled.Options.UseFont = True
        Me.stccTextContoller.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextContoller.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stccTextContoller.AppearanceDropDown.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextContoller.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.stccTextContoller.AppearanceDropDown.Options.UseBackColor = True
        Me.stccTextContoller.AppearanceDropDown.Options.UseFont = True
        Me.stccTextContoller.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextContoller.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stccTextContoller.AppearanceDropDownHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextContoller.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stccTextContoller.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stccTextContoller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextContoller.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextContoller.AppearanceFocused.BackColor = System.Drawing.Color.White
        Me.stccTextContoller.AppearanceFocused.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextContoller.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextContoller.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextContoller.AppearanceFocused.Options.UseFont = True
        Me.stccTextContoller.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextContoller.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stccTextContoller.AppearanceReadOnly.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextContoller.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stccTextContoller.AppearanceReadOnly.Options.UseBackColor = True
        Me.stccTextContoller.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextContoller.AppearanceReadOnly.Options.UseForeColor = True
        '
        'chkSendToMargin
        '
        Me.chkSendToMargin.Location = New System.Drawing.Point(502, 117)
        Me.chkSendToMargin.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSendToMargin.MenuManager = Me.brMainMenu
        Me.chkSendToMargin.Name = StringPool.Decoder.GetText(6102828)
        Me.chkSendToMargin.Properties.Caption = ""
        Me.chkSendToMargin.Size = New System.Drawing.Size(18, 19)
        Me.chkSendToMargin.StyleController = Me.stcclabelcontroller
        Me.chkSendToMargin.TabIndex = 10
        '
        'chkReversal
        '
        Me.chkReversal.Location = New System.Drawing.Point(329, 117)
        Me.chkReversal.Margin = New System.Windows.Forms.Padding(2)
        Me.chkReversal.MenuManager = Me.brMainMenu
        Me.chkReversal.Name = StringPool.Decoder.GetText(6102859)
        Me.chkReversal.Properties.Caption = ""
        Me.chkReversal.Size = New System.Drawing.Size(14, 19)
        Me.chkReversal.StyleController = Me.stcclabelcontroller
        Me.chkReversal.TabIndex = 9
        '
        'ddpTodate
        '
        Me.ddpTodate.EditValue = Nothing
        Me.ddpTodate.Location = New System.Drawing.Point(330, 90)
        Me.ddpTodate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpTodate.Name = StringPool.Decoder.GetText(1870906)
        Me.ddpTodate.Properties.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpTodate.Properties.Appearance.Options.UseFont = True
        Me.ddpTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpTodate.Size = New System.Drawing.Size(184, 20)
        Me.ddpTodate.StyleController = Me.stccTextContoller
        Me.ddpTodate.TabIndex = 6
        '
        'ddpFromdate
        '
        Me.ddpFromdate.EditValue = Nothing
        Me.ddpFromdate.Location = New System.Drawing.Point(104, 90)
        Me.ddpFromdate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpFromdate.Name = StringPool.Decoder.GetText(1870883)
        Me.ddpFromdate.Properties.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpFromdate.Properties.Appearance.Options.UseFont = True
        Me.ddpFromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpFromdate.Size = New System.Drawing.Size(134, 20)
        Me.ddpFromdate.StyleController = Me.stccTextContoller
        Me.ddpFromdate.TabIndex = 5
        '
        'lefirmType
        '
        Me.lefirmType.Location = New System.Drawing.Point(329, 24)
        Me.lefirmType.Margin = New System.Windows.Forms.Padding(2)
        Me.lefirmType.Name = StringPool.Decoder.GetText(6102882)
        Me.lefirmType.Properties.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lefirmType.Properties.Appearance.Options.UseFont = True
        Me.lefirmType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefirmType.Properties.NullText = ""
        Me.lefirmType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.lefirmType.Size = New System.Drawing.Size(185, 20)
        Me.lefirmType.StyleController = Me.stccTextContoller
        Me.lefirmType.TabIndex = 1
        '
        'leAccountType
        '
        Me.leAccountType.Location = New System.Drawing.Point(330, 68)
        Me.leAccountType.Margin = New System.Windows.Forms.Padding(2)
        Me.leAccountType.Name = StringPool.Decoder.GetText(6081070)
        Me.leAccountType.Properties.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leAccountType.Properties.Appearance.Options.UseFont = True
        Me.leAccountType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAccountType.Properties.NullText = ""
        Me.leAccountType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leAccountType.Size = New System.Drawing.Size(184, 20)
        Me.leAccountType.StyleController = Me.stccTextContoller
        Me.leAccountType.TabIndex = 4
        '
        'lblAccType
        '
        Me.lblAccType.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccType.Appearance.Options.UseFont = True
        Me.lblAccType.Location = New System.Drawing.Point(250, 71)
        Me.lblAccType.Margin = New System.Windows.Forms.Padding(2)
        Me.lblAccType.Name = StringPool.Decoder.GetText(6102903)
        Me.lblAccType.Size = New System.Drawing.Size(63, 13)
        Me.lblAccType.StyleController = Me.stcclabelcontroller
        Me.lblAccType.TabIndex = 12
        Me.lblAccType.Text = StringPool.Decoder.GetText(1452210)
        '
        'lblFirmType
        '
        Me.lblFirmType.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirmType.Appearance.Options.UseFont = True
        Me.lblFirmType.Location = New System.Drawing.Point(250, 26)
        Me.lblFirmType.Margin = New System.Windows.Forms.Padding(2)
        Me.lblFirmType.Name = StringPool.Decoder.GetText(6102924)
        Me.lblFirmType.Size = New System.Drawing.Size(44, 13)
        Me.lblFirmType.StyleController = Me.stcclabelcontroller
        Me.lblFirmType.TabIndex = 10
        Me.lblFirmType.Text = StringPool.Decoder.GetText(3788755)
        '
        'ctxtValidityPeriod
        '
        Me.ctxtValidityPeriod.Location = New System.Drawing.Point(104, 68)
        Me.ctxtValidityPeriod.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtValidityPeriod.Name = StringPool.Decoder.GetText(6102947)
        Me.ctxtValidityPeriod.Properties.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtValidityPeriod.Properties.Appearance.Options.UseFont = True
        Me.ctxtValidityPeriod.Properties.Mask.EditMask = StringPool.Decoder.GetText(1130988)
        Me.ctxtValidityPeriod.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtValidityPeriod.Size = New System.Drawing.Size(134, 20)
        Me.ctxtValidityPeriod.StyleController = Me.stccTextContoller
        Me.ctxtValidityPeriod.TabIndex = 3
        '
        'ctxtProductName
        '
        Me.ctxtProductName.Location = New System.Drawing.Point(104, 46)
        Me.ctxtProductName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtProductName.Name = StringPool.Decoder.GetText(5423229)
        Me.ctxtProductName.Properties.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtProductName.Properties.Appearance.Options.UseFont = True
        Me.ctxtProductName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtProductName.Size = New System.Drawing.Size(410, 20)
        Me.ctxtProductName.StyleController = Me.stccTextContoller
        Me.ctxtProductName.TabIndex = 2
        '
        'lblTo
        '
        Me.lblTo.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Appearance.Options.UseFont = True
        Me.lblTo.Location = New System.Drawing.Point(250, 94)
        Me.lblTo.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTo.Name = StringPool.Decoder.GetText(4834472)
        Me.lblTo.Size = New System.Drawing.Size(11, 13)
        Me.lblTo.StyleController = Me.stcclabelcontroller
        Me.lblTo.TabIndex = 5
        Me.lblTo.Text = StringPool.Decoder.GetText(1871176)
        '
        'lblFrom
        '
        Me.lblFrom.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Appearance.Options.UseFont = True
        Me.lblFrom.Location = New System.Drawing.Point(14, 96)
        Me.lblFrom.Margin = New System.Windows.Forms.Padding(2)
        Me.lblFrom.Name = StringPool.Decoder.GetText(6102984)
        Me.lblFrom.Size = New System.Drawing.Size(23, 13)
        Me.lblFrom.StyleController = Me.stcclabelcontroller
        Me.lblFrom.TabIndex = 4
        Me.lblFrom.Text = StringPool.Decoder.GetText(1797114)
        '
        'lblVerifiedPeriod
        '
        Me.lblVerifiedPeriod.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerifiedPeriod.Appearance.Options.UseFont = True
        Me.lblVerifiedPeriod.Location = New System.Drawing.Point(14, 73)
        Me.lblVerifiedPeriod.Margin = New System.Windows.Forms.Padding(2)
        Me.lblVerifiedPeriod.Name = StringPool.Decoder.GetText(6102999)
        Me.lblVerifiedPeriod.Size = New System.Drawing.Size(66, 13)
        Me.lblVerifiedPeriod.StyleController = Me.stcclabelcontroller
        Me.lblVerifiedPeriod.TabIndex = 3
        Me.lblVerifiedPeriod.Text = StringPool.Decoder.GetText(6103034)
        '
        'lblProductName
        '
        Me.lblProductName.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.Appearance.Options.UseFont = True
        Me.lblProductName.Location = New System.Drawing.Point(14, 50)
        Me.lblProductName.Margin = New System.Windows.Forms.Padding(2)
        Me.lblProductName.Name = StringPool.Decoder.GetText(6100794)
        Me.lblProductName.Size = New System.Drawing.Size(66, 13)
        Me.lblProductName.StyleController = Me.stcclabelcontroller
        Me.lblProductName.TabIndex = 2
        Me.lblProductName.Text = StringPool.Decoder.GetText(2524953)
        '
        'ctxtProductCode
        '
        Me.ctxtProductCode.Location = New System.Drawing.Point(104, 24)
        Me.ctxtProductCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtProductCode.Name = StringPool.Decoder.GetText(6103065)
        Me.ctxtProductCode.Properties.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtProductCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtProductCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtProductCode.Size = New System.Drawing.Size(134, 20)
        Me.ctxtProductCode.StyleController = Me.stccTextContoller
        Me.ctxtProductCode.TabIndex = 0
        '
        'lblProductCode
        '
        Me.lblProductCode.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductCode.Appearance.Options.UseFont = True
        Me.lblProductCode.Location = New System.Drawing.Point(14, 28)
        Me.lblProductCode.Margin = New System.Windows.Forms.Padding(2)
        Me.lblProductCode.Name = StringPool.Decoder.GetText(6100823)
        Me.lblProductCode.Size = New System.Drawing.Size(64, 13)
        Me.lblProductCode.StyleController = Me.stcclabelcontroller
        Me.lblProductCode.TabIndex = 0
        Me.lblProductCode.Text = StringPool.Decoder.GetText(4915303)
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Appearance.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.Appearance.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.Header.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.AppearancePage.Header.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.HeaderActive.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.AppearancePage.HeaderActive.Options.UseFont = True
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 170)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabControl1.Name = StringPool.Decoder.GetText(1309667)
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage2
        Me.XtraTabControl1.Size = New System.Drawing.Size(524, 182)
        Me.XtraTabControl1.TabIndex = 11
        Me.XtraTabControl1.TabMiddleClickFiringMode = DevExpress.XtraTab.TabMiddleClickFiringMode.MouseDown
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage4, Me.XtraTabPage5})
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.grConDpScheme)
        Me.XtraTabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabPage2.Name = StringPool.Decoder.GetText(1296528)
        Me.XtraTabPage2.Size = New System.Drawing.Size(518, 154)
        Me.XtraTabPage2.Text = StringPool.Decoder.GetText(6103096)
        '
        'grConDpScheme
        '
        Me.grConDpScheme.Cursor = System.Windows.Forms.Cursors.Default
        Me.grConDpScheme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConDpScheme.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConDpScheme.Location = New System.Drawing.Point(0, 0)
        Me.grConDpScheme.MainView = Me.grvwDpscheme
        Me.grConDpScheme.Margin = New System.Windows.Forms.Padding(2)
        Me.grConDpScheme.Name = StringPool.Decoder.GetText(6103115)
        Me.grConDpScheme.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEditSelectDp, Me.RepositoryItemCheckEditDpSelect})
        Me.grConDpScheme.Size = New System.Drawing.Size(518, 154)
        Me.grConDpScheme.TabIndex = 1
        Me.grConDpScheme.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwDpscheme})
        '
        'grvwDpscheme
        '
        Me.grvwDpscheme.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelectDp, Me.colDpAccountType, Me.colDpScheme, Me.colDpCharges})
        Me.grvwDpscheme.DetailHeight = 325
        Me.grvwDpscheme.GridControl = Me.grConDpScheme
        Me.grvwDpscheme.Name = StringPool.Decoder.GetText(6103142)
        Me.grvwDpscheme.OptionsView.ShowGroupPanel = False
        '
        'colSelectDp
        '
        Me.colSelectDp.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelectDp.AppearanceCell.Options.UseFont = True
        Me.colSelectDp.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelectDp.AppearanceHeader.Options.UseFont = True
        Me.colSelectDp.Caption = StringPool.Decoder.GetText(1213572)
        Me.colSelectDp.FieldName = StringPool.Decoder.GetText(5743284)
        Me.colSelectDp.Name = StringPool.Decoder.GetText(6103167)
        Me.colSelectDp.Visible = True
        Me.colSelectDp.VisibleIndex = 0
        '
        'colDpAccountType
        '
        Me.colDpAccountType.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDpAccountType.AppearanceCell.Options.UseFont = True
        Me.colDpAccountType.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDpAccountType.AppearanceHeader.Options.UseFont = True
        Me.colDpAccountType.Caption = StringPool.Decoder.GetText(1452210)
        Me.colDpAccountType.FieldName = StringPool.Decoder.GetText(1374621)
        Me.colDpAccountType.Name = StringPool.Decoder.GetText(6103190)
        Me.colDpAccountType.OptionsColumn.AllowEdit = False
        Me.colDpAccountType.Visible = True
        Me.colDpAccountType.VisibleIndex = 1
        '
        'colDpScheme
        '
        Me.colDpScheme.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDpScheme.AppearanceCell.Options.UseFont = True
        Me.colDpScheme.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDpScheme.AppearanceHeader.Options.UseFont = True
        Me.colDpScheme.Caption = StringPool.Decoder.GetText(6103096)
        Me.colDpScheme.FieldName = StringPool.Decoder.GetText(1923303)
        Me.colDpScheme.Name = StringPool.Decoder.GetText(6103223)
        Me.colDpScheme.OptionsColumn.AllowEdit = False
        Me.colDpScheme.Visible = True
        Me.colDpScheme.VisibleIndex = 2
        '
        'colDpCharges
        '
        Me.colDpCharges.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDpCharges.AppearanceCell.Options.UseFont = True
        Me.colDpCharges.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDpCharges.AppearanceHeader.Options.UseFont = True
        Me.colDpCharges.Caption = StringPool.Decoder.GetText(3496883)
        Me.colDpCharges.FieldName = StringPool.Decoder.GetText(6103246)
        Me.colDpCharges.Name = StringPool.Decoder.GetText(6103273)
        Me.colDpCharges.Visible = True
        Me.colDpCharges.VisibleIndex = 3
        '
        'RepositoryItemCheckEditSelectDp
        '
        Me.RepositoryItemCheckEditSelectDp.AutoHeight = False
        Me.RepositoryItemCheckEditSelectDp.Caption = StringPool.Decoder.GetText(1261758)
        Me.RepositoryItemCheckEditSelectDp.Name = StringPool.Decoder.GetText(6103298)
        '
        'RepositoryItemCheckEditDpSelect
        '
        Me.RepositoryItemCheckEditDpSelect.AutoHeight = False
        Me.RepositoryItemCheckEditDpSelect.Caption = StringPool.Decoder.GetText(1261758)
        Me.RepositoryItemCheckEditDpSelect.Name = StringPool.Decoder.GetText(6103361)
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.grConTradeplatform)
        Me.XtraTabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabPage1.Name = StringPool.Decoder.GetText(1309698)
        Me.XtraTabPage1.Size = New System.Drawing.Size(518, 154)
        Me.XtraTabPage1.Text = StringPool.Decoder.GetText(6103424)
        '
        'grConTradeplatform
        '
        Me.grConTradeplatform.Cursor = System.Windows.Forms.Cursors.Default
        Me.grConTradeplatform.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConTradeplatform.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConTradeplatform.Location = New System.Drawing.Point(0, 0)
        Me.grConTradeplatform.MainView = Me.grvwTradePlatform
        Me.grConTradeplatform.Margin = New System.Windows.Forms.Padding(2)
        Me.grConTradeplatform.Name = StringPool.Decoder.GetText(6103453)
        Me.grConTradeplatform.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1, Me.RepositoryItemCheckEditTradeSelect, Me.RepositoryItemComboBox2, Me.RepositoryItemtradeplatform, Me.RepositoryItemGridLookUpEdit1, Me.RepositoryItemCheckEditTradePlatformSelect, Me.repolTradePlatform})
        Me.grConTradeplatform.Size = New System.Drawing.Size(518, 154)
        Me.grConTradeplatform.TabIndex = 0
        Me.grConTradeplatform.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwTradePlatform})
        '
        'grvwTradePlatform
        '
        Me.grvwTradePlatform.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTradeSelect, Me.colTradeAccountType, Me.colTradePlatform, Me.colTradeCharge})
        Me.grvwTradePlatform.DetailHeight = 325
        Me.grvwTradePlatform.GridControl = Me.grConTradeplatform
        Me.grvwTradePlatform.Name = StringPool.Decoder.GetText(6103490)
        '
        'colTradeSelect
        '
        Me.colTradeSelect.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTradeSelect.AppearanceCell.Options.UseFont = True
        Me.colTradeSelect.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTradeSelect.AppearanceHeader.Options.UseFont = True
        Me.colTradeSelect.Caption = StringPool.Decoder.GetText(1213572)
        Me.colTradeSelect.FieldName = StringPool.Decoder.GetText(5743284)
        Me.colTradeSelect.Name = StringPool.Decoder.GetText(6103525)
        Me.colTradeSelect.Visible = True
        Me.colTradeSelect.VisibleIndex = 0
        '
        'colTradeAccountType
        '
        Me.colTradeAccountType.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTradeAccountType.AppearanceCell.Options.UseFont = True
        Me.colTradeAccountType.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTradeAccountType.AppearanceHeader.Options.UseFont = True
        Me.colTradeAccountType.Caption = StringPool.Decoder.GetText(1452210)
        Me.colTradeAccountType.FieldName = StringPool.Decoder.GetText(1374621)
        Me.colTradeAccountType.Name = StringPool.Decoder.GetText(6103554)
        Me.colTradeAccountType.OptionsColumn.AllowEdit = False
        Me.colTradeAccountType.Visible = True
        Me.colTradeAccountType.VisibleIndex = 1
        '
        'colTradePlatform
        '
        Me.colTradePlatform.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTradePlatform.AppearanceCell.Options.UseFont = True
        Me.colTradePlatform.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTradePlatform.AppearanceHeader.Options.UseFont = True
        Me.colTradePlatform.Caption = StringPool.Decoder.GetText(6103593)
        Me.colTradePlatform.FieldName = StringPool.Decoder.GetText(6103610)
        Me.colTradePlatform.Name = StringPool.Decoder.GetText(6103637)
        Me.colTradePlatform.OptionsColumn.AllowEdit = False
        Me.colTradePlatform.Visible = True
        Me.colTradePlatform.VisibleIndex = 2
        '
        'colTradeCharge
        '
        Me.colTradeCharge.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTradeCharge.AppearanceCell.Options.UseFont = True
        Me.colTradeCharge.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTradeCharge.AppearanceHeader.Options.UseFont = True
        Me.colTradeCharge.Caption = StringPool.Decoder.GetText(6103670)
        Me.colTradeCharge.FieldName = StringPool.Decoder.GetText(6103246)
        Me.colTradeCharge.Name = StringPool.Decoder.GetText(6103683)
        Me.colTradeCharge.Visible = True
        Me.colTradeCharge.VisibleIndex = 3
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Name = StringPool.Decoder.GetText(1546075)
        '
        'RepositoryItemCheckEditTradeSelect
        '
        Me.RepositoryItemCheckEditTradeSelect.AutoHeight = False
        Me.RepositoryItemCheckEditTradeSelect.Caption = StringPool.Decoder.GetText(1261758)
        Me.RepositoryItemCheckEditTradeSelect.Name = StringPool.Decoder.GetText(6103712)
        '
        'RepositoryItemComboBox2
        '
        Me.RepositoryItemComboBox2.AutoHeight = False
        Me.RepositoryItemComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox2.Name = StringPool.Decoder.GetText(1536161)
        '
        'RepositoryItemtradeplatform
        '
        Me.RepositoryItemtradeplatform.AutoHeight = False
        Me.RepositoryItemtradeplatform.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemtradeplatform.Name = StringPool.Decoder.GetText(6103781)
        '
        'RepositoryItemGridLookUpEdit1
        '
        Me.RepositoryItemGridLookUpEdit1.AutoHeight = False
        Me.RepositoryItemGridLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemGridLookUpEdit1.Name = StringPool.Decoder.GetText(1261818)
        Me.RepositoryItemGridLookUpEdit1.PopupView = Me.GridView1
        '
        'GridView1
        '
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = StringPool.Decoder.GetText(1212997)
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemCheckEditTradePlatformSelect
        '
        Me.RepositoryItemCheckEditTradePlatformSelect.AutoHeight = False
        Me.RepositoryItemCheckEditTradePlatformSelect.Caption = StringPool.Decoder.GetText(1261758)
        Me.RepositoryItemCheckEditTradePlatformSelect.Name = StringPool.Decoder.GetText(6103836)
        '
        'repolTradePlatform
        '
        Me.repolTradePlatform.AllowFocused = False
        Me.repolTradePlatform.AutoHeight = False
        Me.repolTradePlatform.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repolTradePlatform.Name = StringPool.Decoder.GetText(6103921)
        Me.repolTradePlatform.PopupView = Me.RepositoryItemGridLookUpEdit2View
        '
        'RepositoryItemGridLookUpEdit2View
        '
        Me.RepositoryItemGridLookUpEdit2View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridLookUpEdit2View.Name = StringPool.Decoder.GetText(6103958)
        Me.RepositoryItemGridLookUpEdit2View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridLookUpEdit2View.OptionsView.ShowGroupPanel = False
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.grConCharge)
        Me.XtraTabPage3.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabPage3.Name = StringPool.Decoder.GetText(1814221)
        Me.XtraTabPage3.Size = New System.Drawing.Size(518, 156)
        Me.XtraTabPage3.Text = StringPool.Decoder.GetText(6103670)
        '
        'grConCharge
        '
        Me.grConCharge.Cursor = System.Windows.Forms.Cursors.Default
        Me.grConCharge.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConCharge.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConCharge.Location = New System.Drawing.Point(0, 0)
        Me.grConCharge.MainView = Me.grvwCharge
        Me.grConCharge.Margin = New System.Windows.Forms.Padding(2)
        Me.grConCharge.Name = StringPool.Decoder.GetText(6104025)
        Me.grConCharge.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEditChargeSelect, Me.RepositoryItemCheckEditChargeIsInclusive})
        Me.grConCharge.Size = New System.Drawing.Size(518, 156)
        Me.grConCharge.TabIndex = 1
        Me.grConCharge.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwCharge})
        '
        'grvwCharge
        '
        Me.grvwCharge.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChargeSelect, Me.colChargeAccountType, Me.colChagreCode, Me.colChargeDescription, Me.colChargeAmount, Me.colChargeIsInclusive})
        Me.grvwCharge.DetailHeight = 325
        Me.grvwCharge.GridControl = Me.grConCharge
        Me.grvwCharge.Name = StringPool.Decoder.GetText(6104048)
        '
        'colChargeSelect
        '
        Me.colChargeSelect.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colChargeSelect.AppearanceCell.Options.UseFont = True
        Me.colChargeSelect.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colChargeSelect.AppearanceHeader.Options.UseFont = True
        Me.colChargeSelect.Caption = StringPool.Decoder.GetText(1213572)
        Me.colChargeSelect.FieldName = StringPool.Decoder.GetText(5743284)
        Me.colChargeSelect.Name = StringPool.Decoder.GetText(6104069)
        Me.colChargeSelect.Visible = True
        Me.colChargeSelect.VisibleIndex = 0
        '
        'colChargeAccountType
        '
        Me.colChargeAccountType.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colChargeAccountType.AppearanceCell.Options.UseFont = True
        Me.colChargeAccountType.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colChargeAccountType.AppearanceHeader.Options.UseFont = True
        Me.colChargeAccountType.Caption = StringPool.Decoder.GetText(1452210)
        Me.colChargeAccountType.FieldName = StringPool.Decoder.GetText(1374621)
        Me.colChargeAccountType.Name = StringPool.Decoder.GetText(6104100)
        Me.colChargeAccountType.OptionsColumn.AllowEdit = False
        Me.colChargeAccountType.Visible = True
        Me.colChargeAccountType.VisibleIndex = 1
        '
        'colChagreCode
        '
        Me.colChagreCode.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colChagreCode.AppearanceCell.Options.UseFont = True
        Me.colChagreCode.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colChagreCode.AppearanceHeader.Options.UseFont = True
        Me.colChagreCode.Caption = StringPool.Decoder.GetText(1532648)
        Me.colChagreCode.FieldName = StringPool.Decoder.GetText(6104141)
        Me.colChagreCode.Name = StringPool.Decoder.GetText(6104166)
        Me.colChagreCode.OptionsColumn.AllowEdit = False
        Me.colChagreCode.Visible = True
        Me.colChagreCode.VisibleIndex = 2
        '
        'colChargeDescription
        '
        Me.colChargeDescription.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colChargeDescription.AppearanceCell.Options.UseFont = True
        Me.colChargeDescription.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colChargeDescription.AppearanceHeader.Options.UseFont = True
        Me.colChargeDescription.Caption = StringPool.Decoder.GetText(6104193)
        Me.colChargeDescription.FieldName = StringPool.Decoder.GetText(6104230)
        Me.colChargeDescription.Name = StringPool.Decoder.GetText(6104269)
        Me.colChargeDescription.OptionsColumn.AllowEdit = False
        Me.colChargeDescription.Visible = True
        Me.colChargeDescription.VisibleIndex = 3
        '
        'colChargeAmount
        '
        Me.colChargeAmount.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colChargeAmount.AppearanceCell.Options.UseFont = True
        Me.colChargeAmount.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colChargeAmount.AppearanceHeader.Options.UseFont = True
        Me.colChargeAmount.Caption = StringPool.Decoder.GetText(1433303)
        Me.colChargeAmount.FieldName = StringPool.Decoder.GetText(6103246)
        Me.colChargeAmount.Name = StringPool.Decoder.GetText(6104310)
        Me.colChargeAmount.Visible = True
        Me.colChargeAmount.VisibleIndex = 4
        '
        'colChargeIsInclusive
        '
        Me.colChargeIsInclusive.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colChargeIsInclusive.AppearanceCell.Options.UseFont = True
        Me.colChargeIsInclusive.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colChargeIsInclusive.AppearanceHeader.Options.UseFont = True
        Me.colChargeIsInclusive.Caption = StringPool.Decoder.GetText(6104341)
        Me.colChargeIsInclusive.FieldName = StringPool.Decoder.GetText(6104364)
        Me.colChargeIsInclusive.Name = StringPool.Decoder.GetText(6104385)
        Me.colChargeIsInclusive.Visible = True
        Me.colChargeIsInclusive.VisibleIndex = 5
        '
        'RepositoryItemCheckEditChargeSelect
        '
        Me.RepositoryItemCheckEditChargeSelect.AllowGrayed = True
        Me.RepositoryItemCheckEditChargeSelect.AutoHeight = False
        Me.RepositoryItemCheckEditChargeSelect.Caption = StringPool.Decoder.GetText(1261758)
        Me.RepositoryItemCheckEditChargeSelect.Name = StringPool.Decoder.GetText(6104426)
        '
        'RepositoryItemCheckEditChargeIsInclusive
        '
        Me.RepositoryItemCheckEditChargeIsInclusive.AutoHeight = False
        Me.RepositoryItemCheckEditChargeIsInclusive.Caption = StringPool.Decoder.GetText(1261758)
        Me.RepositoryItemCheckEditChargeIsInclusive.Name = StringPool.Decoder.GetText(6104497)
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Controls.Add(Me.grConEmail)
        Me.XtraTabPage4.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabPage4.Name = StringPool.Decoder.GetText(2749296)
        Me.XtraTabPage4.Size = New System.Drawing.Size(518, 156)
        Me.XtraTabPage4.Text = StringPool.Decoder.GetText(1508631)
        '
        'grConEmail
        '
        Me.grConEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.grConEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConEmail.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConEmail.Location = New System.Drawing.Point(0, 0)
        Me.grConEmail.MainView = Me.grvwEmail
        Me.grConEmail.Margin = New System.Windows.Forms.Padding(2)
        Me.grConEmail.Name = StringPool.Decoder.GetText(6104578)
        Me.grConEmail.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEditEmailSelect, Me.RepositoryItemCheckEditEmailIsinclusive})
        Me.grConEmail.Size = New System.Drawing.Size(518, 156)
        Me.grConEmail.TabIndex = 1
        Me.grConEmail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwEmail})
        '
        'grvwEmail
        '
        Me.grvwEmail.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colEmailSelect, Me.colEmailScheme, Me.colEmailDuration, Me.colEmailCharges, Me.colEmailIsInclusive})
        Me.grvwEmail.DetailHeight = 325
        Me.grvwEmail.GridControl = Me.grConEmail
        Me.grvwEmail.Name = StringPool.Decoder.GetText(6104599)
        '
        'colEmailSelect
        '
        Me.colEmailSelect.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEmailSelect.AppearanceCell.Options.UseFont = True
        Me.colEmailSelect.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEmailSelect.AppearanceHeader.Options.UseFont = True
        Me.colEmailSelect.Caption = StringPool.Decoder.GetText(1213572)
        Me.colEmailSelect.FieldName = StringPool.Decoder.GetText(5743284)
        Me.colEmailSelect.Name = StringPool.Decoder.GetText(6104618)
        Me.colEmailSelect.Visible = True
        Me.colEmailSelect.VisibleIndex = 0
        '
        'colEmailScheme
        '
        Me.colEmailScheme.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEmailScheme.AppearanceCell.Options.UseFont = True
        Me.colEmailScheme.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEmailScheme.AppearanceHeader.Options.UseFont = True
        Me.colEmailScheme.Caption = StringPool.Decoder.GetText(6104647)
        Me.colEmailScheme.FieldName = StringPool.Decoder.GetText(6104670)
        Me.colEmailScheme.Name = StringPool.Decoder.GetText(6104701)
        Me.colEmailScheme.OptionsColumn.AllowEdit = False
        Me.colEmailScheme.Visible = True
        Me.colEmailScheme.VisibleIndex = 1
        '
        'colEmailDuration
        '
        Me.colEmailDuration.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEmailDuration.AppearanceCell.Options.UseFont = True
        Me.colEmailDuration.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEmailDuration.AppearanceHeader.Options.UseFont = True
        Me.colEmailDuration.Caption = StringPool.Decoder.GetText(6104730)
        Me.colEmailDuration.FieldName = StringPool.Decoder.GetText(6104747)
        Me.colEmailDuration.Name = StringPool.Decoder.GetText(6104766)
        Me.colEmailDuration.OptionsColumn.AllowEdit = False
        Me.colEmailDuration.Visible = True
        Me.colEmailDuration.VisibleIndex = 2
        '
        'colEmailCharges
        '
        Me.colEmailCharges.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEmailCharges.AppearanceCell.Options.UseFont = True
        Me.colEmailCharges.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEmailCharges.AppearanceHeader.Options.UseFont = True
        Me.colEmailCharges.Caption = StringPool.Decoder.GetText(3496883)
        Me.colEmailCharges.FieldName = StringPool.Decoder.GetText(6103246)
        Me.colEmailCharges.Name = StringPool.Decoder.GetText(6104799)
        Me.colEmailCharges.Visible = True
        Me.colEmailCharges.VisibleIndex = 3
        '
        'colEmailIsInclusive
        '
        Me.colEmailIsInclusive.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEmailIsInclusive.AppearanceCell.Options.UseFont = True
        Me.colEmailIsInclusive.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEmailIsInclusive.AppearanceHeader.Options.UseFont = True
        Me.colEmailIsInclusive.Caption = StringPool.Decoder.GetText(6104341)
        Me.colEmailIsInclusive.FieldName = StringPool.Decoder.GetText(6104364)
        Me.colEmailIsInclusive.Name = StringPool.Decoder.GetText(6104830)
        Me.colEmailIsInclusive.Visible = True
        Me.colEmailIsInclusive.VisibleIndex = 4
        '
        'RepositoryItemCheckEditEmailSelect
        '
        Me.RepositoryItemCheckEditEmailSelect.AutoHeight = False
        Me.RepositoryItemCheckEditEmailSelect.Caption = StringPool.Decoder.GetText(1261758)
        Me.RepositoryItemCheckEditEmailSelect.Name = StringPool.Decoder.GetText(6104869)
        '
        'RepositoryItemCheckEditEmailIsinclusive
        '
        Me.RepositoryItemCheckEditEmailIsinclusive.AutoHeight = False
        Me.RepositoryItemCheckEditEmailIsinclusive.Caption = StringPool.Decoder.GetText(1261758)
        Me.RepositoryItemCheckEditEmailIsinclusive.Name = StringPool.Decoder.GetText(6104938)
        '
        'XtraTabPage5
        '
        Me.XtraTabPage5.Controls.Add(Me.grConSMS)
        Me.XtraTabPage5.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabPage5.Name = StringPool.Decoder.GetText(5147327)
        Me.XtraTabPage5.Size = New System.Drawing.Size(518, 156)
        Me.XtraTabPage5.Text = StringPool.Decoder.GetText(1260487)
        '
        'grConSMS
        '
        Me.grConSMS.Cursor = System.Windows.Forms.Cursors.Default
        Me.grConSMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConSMS.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConSMS.Location = New System.Drawing.Point(0, 0)
        Me.grConSMS.MainView = Me.grvwSms
        Me.grConSMS.Margin = New System.Windows.Forms.Padding(2)
        Me.grConSMS.Name = StringPool.Decoder.GetText(6105017)
        Me.grConSMS.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEditSmsSelect, Me.RepositoryItemCheckEditSmsIsInclusive})
        Me.grConSMS.Size = New System.Drawing.Size(518, 156)
        Me.grConSMS.TabIndex = 1
        Me.grConSMS.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSms})
        '
        'grvwSms
        '
        Me.grvwSms.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSmsSelect, Me.colSmsScheme, Me.colSmsDuration, Me.colSmsCharges, Me.colSmsIsInclusive})
        Me.grvwSms.DetailHeight = 325
        Me.grvwSms.GridControl = Me.grConSMS
        Me.grvwSms.Name = StringPool.Decoder.GetText(6105034)
        '
        'colSmsSelect
        '
        Me.colSmsSelect.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSmsSelect.AppearanceCell.Options.UseFont = True
        Me.colSmsSelect.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSmsSelect.AppearanceHeader.Options.UseFont = True
        Me.colSmsSelect.Caption = StringPool.Decoder.GetText(1213572)
        Me.colSmsSelect.FieldName = StringPool.Decoder.GetText(5743284)
        Me.colSmsSelect.Name = StringPool.Decoder.GetText(6105049)
        Me.colSmsSelect.Visible = True
        Me.colSmsSelect.VisibleIndex = 0
        '
        'colSmsScheme
        '
        Me.colSmsScheme.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSmsScheme.AppearanceCell.Options.UseFont = True
        Me.colSmsScheme.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSmsScheme.AppearanceHeader.Options.UseFont = True
        Me.colSmsScheme.Caption = StringPool.Decoder.GetText(6105074)
        Me.colSmsScheme.FieldName = StringPool.Decoder.GetText(6104670)
        Me.colSmsScheme.Name = StringPool.Decoder.GetText(6105095)
        Me.colSmsScheme.OptionsColumn.AllowEdit = False
        Me.colSmsScheme.Visible = True
        Me.colSmsScheme.VisibleIndex = 1
        '
        'colSmsDuration
        '
        Me.colSmsDuration.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSmsDuration.AppearanceCell.Options.UseFont = True
        Me.colSmsDuration.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSmsDuration.AppearanceHeader.Options.UseFont = True
        Me.colSmsDuration.Caption = StringPool.Decoder.GetText(6104730)
        Me.colSmsDuration.FieldName = StringPool.Decoder.GetText(6104747)
        Me.colSmsDuration.Name = StringPool.Decoder.GetText(6105120)
        Me.colSmsDuration.OptionsColumn.AllowEdit = False
        Me.colSmsDuration.Visible = True
        Me.colSmsDuration.VisibleIndex = 2
        '
        'colSmsCharges
        '
        Me.colSmsCharges.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSmsCharges.AppearanceCell.Options.UseFont = True
        Me.colSmsCharges.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSmsCharges.AppearanceHeader.Options.UseFont = True
        Me.colSmsCharges.Caption = StringPool.Decoder.GetText(3496883)
        Me.colSmsCharges.FieldName = StringPool.Decoder.GetText(6103246)
        Me.colSmsCharges.Name = StringPool.Decoder.GetText(6105149)
        Me.colSmsCharges.Visible = True
        Me.colSmsCharges.VisibleIndex = 3
        '
        'colSmsIsInclusive
        '
        Me.colSmsIsInclusive.AppearanceCell.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSmsIsInclusive.AppearanceCell.Options.UseFont = True
        Me.colSmsIsInclusive.AppearanceHeader.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSmsIsInclusive.AppearanceHeader.Options.UseFont = True
        Me.colSmsIsInclusive.Caption = StringPool.Decoder.GetText(6104341)
        Me.colSmsIsInclusive.FieldName = StringPool.Decoder.GetText(6104364)
        Me.colSmsIsInclusive.Name = StringPool.Decoder.GetText(6105176)
        Me.colSmsIsInclusive.Visible = True
        Me.colSmsIsInclusive.VisibleIndex = 4
        '
        'RepositoryItemCheckEditSmsSelect
        '
        Me.RepositoryItemCheckEditSmsSelect.AutoHeight = False
        Me.RepositoryItemCheckEditSmsSelect.Caption = StringPool.Decoder.GetText(1261758)
        Me.RepositoryItemCheckEditSmsSelect.Name = StringPool.Decoder.GetText(6105211)
        '
        'RepositoryItemCheckEditSmsIsInclusive
        '
        Me.RepositoryItemCheckEditSmsIsInclusive.AutoHeight = False
        Me.RepositoryItemCheckEditSmsIsInclusive.Caption = StringPool.Decoder.GetText(1261758)
        Me.RepositoryItemCheckEditSmsIsInclusive.Name = StringPool.Decoder.GetText(6105276)
        '
        'frmProductSchemeMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 352)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font(StringPool.Decoder.GetText(1342759), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(StringPool.Decoder.GetText(1131262)), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = StringPool.Decoder.GetText(6105351)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = StringPool.Decoder.GetText(5918775)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.stcclabelcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSubscription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtSubscription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextContoller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSendToMargin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkReversal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lefirmType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAccountType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtValidityPeriod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProductName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProductCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.grConDpScheme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwDpscheme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditSelectDp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditDpSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.grConTradeplatform, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwTradePlatform, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditTradeSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemtradeplatform, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditTradePlatformSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repolTradePlatform, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit2View, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.grConCharge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwCharge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditChargeSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditChargeIsInclusive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage4.ResumeLayout(False)
        CType(Me.grConEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditEmailSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditEmailIsinclusive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage5.ResumeLayout(False)
        CType(Me.grConSMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditSmsSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditSmsIsInclusive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
