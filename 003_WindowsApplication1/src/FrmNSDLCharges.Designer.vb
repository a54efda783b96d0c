Partial Class FrmNSDLCharges
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNSDLCharges))
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.stcTextcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stcLabelcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.BrMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.brToolBar = New DevExpress.XtraBars.Bar()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.stBarStatus = New DevExpress.XtraBars.BarStaticItem()
        Me.stBarMessage = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNewM = New DevExpress.Utils.ImageCollection(Me.components)
        Me.gcCharges = New DevExpress.XtraGrid.GridControl()
        Me.grvwCharges = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.chkAMC = New DevExpress.XtraEditors.CheckEdit()
        Me.chkDefault = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtOperator = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtDesc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMainCode = New DevExpress.XtraEditors.TextEdit()
        Me.leDP = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblSetAsDefault = New DevExpress.XtraEditors.LabelControl()
        Me.lblOperator = New DevExpress.XtraEditors.LabelControl()
        Me.lblChargeAmc = New DevExpress.XtraEditors.LabelControl()
        Me.lblFeesMainCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblCheckHolding = New DevExpress.XtraEditors.LabelControl()
        Me.lblFeesDescription = New DevExpress.XtraEditors.LabelControl()
        Me.lblDpId = New DevExpress.XtraEditors.LabelControl()
        Me.leAMC = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        CType(Me.stcTextcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.chkAMC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMainCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAMC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Bar3
        '
        Me.Bar3.BarName = StringDecryptor.Decrypt(1212414)
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = StringDecryptor.Decrypt(1212414)
        '
        'stcTextcontroller
        '
        Me.stcTextcontroller.Appearance.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.Appearance.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.Appearance.Options.UseBackColor = True
        Me.stcTextcontroller.Appearance.Options.UseFont = True
        Me.stcTextcontroller.Appearance.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDisabled.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextcontroller.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDropDown.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextcontroller.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextcontroller.AppearanceFocused.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceReadOnly.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stcLabelcontroller
        '
        Me.stcLabelcontroller.Appearance.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.Appearance.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDisabled.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDown.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceFocused.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceReadOnly.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceReadOnly.Options.UseFont = True
        '
        'BrMainMenu
        '
        Me.BrMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.brToolBar, Me.Bar1})
        Me.BrMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.BrMainMenu.Form = Me
        Me.BrMainMenu.HideBarsWhenMerging = False
        Me.BrMainMenu.Images = Me.ImageCollectionNewM
        Me.BrMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.stBarStatus, Me.stBarMessage})
        Me.BrMainMenu.MaxItemId = 2
        Me.BrMainMenu.StatusBar = Me.Bar1
        '
        'brToolBar
        '
        Me.brToolBar.BarAppearance.Normal.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brToolBar.BarAppearance.Normal.Options.UseFont = True
        Me.brToolBar.BarName = StringDecryptor.Decrypt(1261991)
        Me.brToolBar.DockCol = 0
        Me.brToolBar.DockRow = 0
        Me.brToolBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.brToolBar.OptionsBar.AllowQuickCustomization = False
        Me.brToolBar.OptionsBar.DisableClose = True
        Me.brToolBar.OptionsBar.DisableCustomization = True
        Me.brToolBar.OptionsBar.DrawDragBorder = False
        Me.brToolBar.OptionsBar.MultiLine = True
        Me.brToolBar.OptionsBar.RotateWhenVertical = False
        Me.brToolBar.OptionsBar.UseWholeRow = True
        Me.brToolBar.Text = StringDecryptor.Decrypt(1261991)
        '
        'Bar1
        '
        Me.Bar1.BarName = StringDecryptor.Decrypt(1212414)
        Me.Bar1.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.stBarStatus), New DevExpress.XtraBars.LinkPersistInfo(Me.stBarMessage)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = StringDecryptor.Decrypt(1212414)
        '
        'stBarStatus
        '
        Me.stBarStatus.Caption = StringDecryptor.Decrypt(65495)
        Me.stBarStatus.Id = 0
        Me.stBarStatus.ItemAppearance.Normal.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarStatus.ItemAppearance.Normal.Options.UseFont = True
        Me.stBarStatus.Name = StringDecryptor.Decrypt(4821776)
        '
        'stBarMessage
        '
        Me.stBarMessage.Caption = StringDecryptor.Decrypt(4821799)
        Me.stBarMessage.Id = 1
        Me.stBarMessage.Name = StringDecryptor.Decrypt(4822127)
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BrMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(709, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 379)
        Me.barDockControlBottom.Manager = Me.BrMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(709, 25)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BrMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 350)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(709, 29)
        Me.barDockControlRight.Manager = Me.BrMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 350)
        '
        'ImageCollectionNewM
        '
        Me.ImageCollectionNewM.ImageStream = CType(resources.GetObject(StringDecryptor.Decrypt(1330831)), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNewM.Images.SetKeyName(0, StringDecryptor.Decrypt(1330894))
        Me.ImageCollectionNewM.Images.SetKeyName(1, StringDecryptor.Decrypt(1322941))
        Me.ImageCollectionNewM.Images.SetKeyName(2, StringDecryptor.Decrypt(1330921))
        Me.ImageCollectionNewM.Images.SetKeyName(3, StringDecryptor.Decrypt(1330954))
        Me.ImageCollectionNewM.InsertGalleryImage(StringDecryptor.Decrypt(1331222), StringDecryptor.Decrypt(1331257), DevExpress.Images.ImageResourceCache.Default.GetImage(StringDecryptor.Decrypt(1331257)), 4)
        Me.ImageCollectionNewM.Images.SetKeyName(4, StringDecryptor.Decrypt(1331222))
        Me.ImageCollectionNewM.Images.SetKeyName(5, StringDecryptor.Decrypt(1331036))
        Me.ImageCollectionNewM.InsertGalleryImage(StringDecryptor.Decrypt(4682097), StringDecryptor.Decrypt(4682128), DevExpress.Images.ImageResourceCache.Default.GetImage(StringDecryptor.Decrypt(4682128)), 6)
        Me.ImageCollectionNewM.Images.SetKeyName(6, StringDecryptor.Decrypt(4682097))
        Me.ImageCollectionNewM.Images.SetKeyName(7, StringDecryptor.Decrypt(1812612))
        Me.ImageCollectionNewM.Images.SetKeyName(8, StringDecryptor.Decrypt(1331075))
        '
        'gcCharges
        '
        Me.gcCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcCharges.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcCharges.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcCharges.Location = New System.Drawing.Point(0, 101)
        Me.gcCharges.MainView = Me.grvwCharges
        Me.gcCharges.Margin = New System.Windows.Forms.Padding(2)
        Me.gcCharges.MenuManager = Me.BrMainMenu
        Me.gcCharges.Name = StringDecryptor.Decrypt(6012912)
        Me.gcCharges.Size = New System.Drawing.Size(709, 278)
        Me.gcCharges.TabIndex = 7
        Me.gcCharges.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwCharges})
        '
        'grvwCharges
        '
        Me.grvwCharges.Appearance.ViewCaption.BackColor = System.Drawing.Color.White
        Me.grvwCharges.Appearance.ViewCaption.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwCharges.Appearance.ViewCaption.ForeColor = System.Drawing.Color.Black
        Me.grvwCharges.Appearance.ViewCaption.Options.UseBackColor = True
        Me.grvwCharges.Appearance.ViewCaption.Options.UseFont = True
        Me.grvwCharges.Appearance.ViewCaption.Options.UseForeColor = True
        Me.grvwCharges.ColumnPanelRowHeight = 40
        Me.grvwCharges.GridControl = Me.gcCharges
        Me.grvwCharges.Name = StringDecryptor.Decrypt(4822662)
        Me.grvwCharges.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvwCharges.OptionsView.ShowGroupPanel = False
        Me.grvwCharges.OptionsView.ShowViewCaption = True
        Me.grvwCharges.ViewCaption = StringDecryptor.Decrypt(4822685)
        Me.grvwCharges.ViewCaptionHeight = 3
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.chkAMC)
        Me.GroupControl1.Controls.Add(Me.chkDefault)
        Me.GroupControl1.Controls.Add(Me.ctxtOperator)
        Me.GroupControl1.Controls.Add(Me.ctxtDesc)
        Me.GroupControl1.Controls.Add(Me.ctxtMainCode)
        Me.GroupControl1.Controls.Add(Me.leDP)
        Me.GroupControl1.Controls.Add(Me.lblSetAsDefault)
        Me.GroupControl1.Controls.Add(Me.lblOperator)
        Me.GroupControl1.Controls.Add(Me.lblChargeAmc)
        Me.GroupControl1.Controls.Add(Me.lblFeesMainCode)
        Me.GroupControl1.Controls.Add(Me.lblCheckHolding)
        Me.GroupControl1.Controls.Add(Me.lblFeesDescription)
        Me.GroupControl1.Controls.Add(Me.lblDpId)
        Me.GroupControl1.Controls.Add(Me.leAMC)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 29)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl1.Name = StringDecryptor.Decrypt(1733247)
        Me.GroupControl1.Size = New System.Drawing.Size(709, 72)
        Me.GroupControl1.TabIndex = 6
        Me.GroupControl1.Text = StringDecryptor.Decrypt(4822197)
        '
        'chkAMC
        '
        Me.chkAMC.Location = New System.Drawing.Point(620, 46)
        Me.chkAMC.Margin = New System.Windows.Forms.Padding(2)
        Me.chkAMC.MenuManager = Me.BrMainMenu
        Me.chkAMC.Name = StringDecryptor.Decrypt(4822240)
        Me.chkAMC.Properties.Caption = StringDecryptor.Decrypt(4822240)
        Me.chkAMC.Size = New System.Drawing.Size(15, 19)
        Me.chkAMC.TabIndex = 6
        '
        'chkDefault
        '
        Me.chkDefault.Location = New System.Drawing.Point(452, 46)
        Me.chkDefault.Margin = New System.Windows.Forms.Padding(2)
        Me.chkDefault.MenuManager = Me.BrMainMenu
        Me.chkDefault.Name = StringDecryptor.Decrypt(1280506)
        Me.chkDefault.Properties.Caption = StringDecryptor.Decrypt(1280506)
        Me.chkDefault.Size = New System.Drawing.Size(15, 19)
        Me.chkDefault.TabIndex = 5
        '
        'ctxtOperator
        '
        Me.ctxtOperator.Location = New System.Drawing.Point(279, 45)
        Me.ctxtOperator.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtOperator.MenuManager = Me.BrMainMenu
        Me.ctxtOperator.Name = StringDecryptor.Decrypt(4822298)
        Me.ctxtOperator.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOperator.Size = New System.Drawing.Size(64, 22)
        Me.ctxtOperator.StyleController = Me.stcTextcontroller
        Me.ctxtOperator.TabIndex = 4
        '
        'ctxtDesc
        '
        Me.ctxtDesc.Location = New System.Drawing.Point(441, 21)
        Me.ctxtDesc.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtDesc.MenuManager = Me.BrMainMenu
        Me.ctxtDesc.Name = StringDecryptor.Decrypt(4822323)
        Me.ctxtDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDesc.Size = New System.Drawing.Size(218, 22)
        Me.ctxtDesc.StyleController = Me.stcTextcontroller
        Me.ctxtDesc.TabIndex = 2
        '
        'ctxtMainCode
        '
        Me.ctxtMainCode.Location = New System.Drawing.Point(279, 21)
        Me.ctxtMainCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtMainCode.MenuManager = Me.BrMainMenu
        Me.ctxtMainCode.Name = StringDecryptor.Decrypt(4822377)
        Me.ctxtMainCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMainCode.Properties.MaxLength = 10
        Me.ctxtMainCode.Size = New System.Drawing.Size(64, 22)
        Me.ctxtMainCode.StyleController = Me.stcTextcontroller
        Me.ctxtMainCode.TabIndex = 1
        Me.ctxtMainCode.ToolTip = StringDecryptor.Decrypt(4822402)
        Me.ctxtMainCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.ctxtMainCode.ToolTipTitle = StringDecryptor.Decrypt(4822443)
        '
        'leDP
        '
        Me.leDP.Location = New System.Drawing.Point(86, 21)
        Me.leDP.Margin = New System.Windows.Forms.Padding(2)
        Me.leDP.MenuManager = Me.BrMainMenu
        Me.leDP.Name = StringDecryptor.Decrypt(4822474)
        Me.leDP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDP.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(StringDecryptor.Decrypt(1542326), StringDecryptor.Decrypt(1542326)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(StringDecryptor.Decrypt(1898420), StringDecryptor.Decrypt(1898420), 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leDP.Properties.DisplayMember = StringDecryptor.Decrypt(1542326)
        Me.leDP.Properties.NullText = ""
        Me.leDP.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leDP.Properties.ShowHeader = False
        Me.leDP.Properties.ValueMember = StringDecryptor.Decrypt(1542326)
        Me.leDP.Size = New System.Drawing.Size(113, 22)
        Me.leDP.StyleController = Me.stcTextcontroller
        Me.leDP.TabIndex = 0
        '
        'lblSetAsDefault
        '
        Me.lblSetAsDefault.Location = New System.Drawing.Point(356, 48)
        Me.lblSetAsDefault.Margin = New System.Windows.Forms.Padding(2)
        Me.lblSetAsDefault.Name = StringDecryptor.Decrypt(6012931)
        Me.lblSetAsDefault.Size = New System.Drawing.Size(87, 16)
        Me.lblSetAsDefault.StyleController = Me.stcLabelcontroller
        Me.lblSetAsDefault.TabIndex = 6
        Me.lblSetAsDefault.Text = StringDecryptor.Decrypt(4611554)
        '
        'lblOperator
        '
        Me.lblOperator.Location = New System.Drawing.Point(210, 48)
        Me.lblOperator.Margin = New System.Windows.Forms.Padding(2)
        Me.lblOperator.Name = StringDecryptor.Decrypt(4812958)
        Me.lblOperator.Size = New System.Drawing.Size(53, 16)
        Me.lblOperator.StyleController = Me.stcLabelcontroller
        Me.lblOperator.TabIndex = 5
        Me.lblOperator.Text = StringDecryptor.Decrypt(4812774)
        '
        'lblChargeAmc
        '
        Me.lblChargeAmc.Location = New System.Drawing.Point(8, 48)
        Me.lblChargeAmc.Margin = New System.Windows.Forms.Padding(2)
        Me.lblChargeAmc.Name = StringDecryptor.Decrypt(4822483)
        Me.lblChargeAmc.Size = New System.Drawing.Size(74, 16)
        Me.lblChargeAmc.StyleController = Me.stcLabelcontroller
        Me.lblChargeAmc.TabIndex = 4
        Me.lblChargeAmc.Text = StringDecryptor.Decrypt(4822508)
        '
        'lblFeesMainCode
        '
        Me.lblFeesMainCode.Location = New System.Drawing.Point(210, 24)
        Me.lblFeesMainCode.Margin = New System.Windows.Forms.Padding(2)
        Me.lblFeesMainCode.Name = StringDecryptor.Decrypt(4822529)
        Me.lblFeesMainCode.Size = New System.Drawing.Size(64, 16)
        Me.lblFeesMainCode.StyleController = Me.stcLabelcontroller
        Me.lblFeesMainCode.TabIndex = 3
        Me.lblFeesMainCode.Text = StringDecryptor.Decrypt(4822560)
        '
        'lblCheckHolding
        '
        Me.lblCheckHolding.Location = New System.Drawing.Point(475, 48)
        Me.lblCheckHolding.Margin = New System.Windows.Forms.Padding(2)
        Me.lblCheckHolding.Name = StringDecryptor.Decrypt(6012962)
        Me.lblCheckHolding.Size = New System.Drawing.Size(141, 16)
        Me.lblCheckHolding.StyleController = Me.stcLabelcontroller
        Me.lblCheckHolding.TabIndex = 2
        Me.lblCheckHolding.Text = StringDecryptor.Decrypt(4822253)
        '
        'lblFeesDescription
        '
        Me.lblFeesDescription.Location = New System.Drawing.Point(356, 24)
        Me.lblFeesDescription.Margin = New System.Windows.Forms.Padding(2)
        Me.lblFeesDescription.Name = StringDecryptor.Decrypt(4822579)
        Me.lblFeesDescription.Size = New System.Drawing.Size(70, 16)
        Me.lblFeesDescription.StyleController = Me.stcLabelcontroller
        Me.lblFeesDescription.TabIndex = 1
        Me.lblFeesDescription.Text = StringDecryptor.Decrypt(1718761)
        '
        'lblDpId
        '
        Me.lblDpId.Location = New System.Drawing.Point(9, 24)
        Me.lblDpId.Margin = New System.Windows.Forms.Padding(2)
        Me.lblDpId.Name = StringDecryptor.Decrypt(4822616)
        Me.lblDpId.Size = New System.Drawing.Size(37, 16)
        Me.lblDpId.StyleController = Me.stcLabelcontroller
        Me.lblDpId.TabIndex = 0
        Me.lblDpId.Text = StringDecryptor.Decrypt(1280679)
        '
        'leAMC
        '
        Me.leAMC.Location = New System.Drawing.Point(86, 45)
        Me.leAMC.Margin = New System.Windows.Forms.Padding(2)
        Me.leAMC.MenuManager = Me.BrMainMenu
        Me.leAMC.Name = StringDecryptor.Decrypt(4822340)
        Me.leAMC.Properties.AppearanceDropDown.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 7.8!)
        Me.leAMC.Properties.AppearanceDropDown.Options.UseFont = True
        Me.leAMC.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAMC.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leAMC.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(763026), CType(StringDecryptor.Decrypt(38878), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(4823627), CType(StringDecryptor.Decrypt(38015), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(4823656), CType(StringDecryptor.Decrypt(1233532), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(4823681), CType(StringDecryptor.Decrypt(1233544), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(4823704), CType(StringDecryptor.Decrypt(1233547), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(4823743), CType(StringDecryptor.Decrypt(1233550), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(1713586), CType(StringDecryptor.Decrypt(1260349), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(4823778), CType(StringDecryptor.Decrypt(1260399), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(4823813), CType(StringDecryptor.Decrypt(1233733), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(763011), CType(StringDecryptor.Decrypt(1233758), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(4823844), CType(StringDecryptor.Decrypt(1233785), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(4823875), CType(StringDecryptor.Decrypt(1260494), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(4823902), CType(StringDecryptor.Decrypt(1260520), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(4823951), CType(StringDecryptor.Decrypt(1260525), Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(StringDecryptor.Decrypt(4823978), CType(StringDecryptor.Decrypt(1260551), Object), -1)})
        Me.leAMC.Properties.PopupSizeable = True
        Me.leAMC.Size = New System.Drawing.Size(113, 22)
        Me.leAMC.StyleController = Me.stcTextcontroller
        Me.leAMC.TabIndex = 3
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font(StringDecryptor.Decrypt(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseBackColor = True
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(537, 1)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(2)
        Me.dnFillDisplay.Name = StringDecryptor.Decrypt(2741134)
        Me.dnFillDisplay.Size = New System.Drawing.Size(168, 24)
        Me.dnFillDisplay.StyleController = Me.stcTextcontroller
        Me.dnFillDisplay.TabIndex = 7
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        '
        'FrmNSDLCharges
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(709, 404)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.gcCharges)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject(StringDecryptor.Decrypt(1131262)), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = StringDecryptor.Decrypt(6012993)
        Me.Text = StringDecryptor.Decrypt(6013022)
        CType(Me.stcTextcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcCharges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwCharges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.chkAMC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMainCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAMC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents stcTextcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents stcLabelcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents BrMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents brToolBar As DevExpress.XtraBars.Bar
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents stBarStatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stBarMessage As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNewM As DevExpress.Utils.ImageCollection
    Friend WithEvents gcCharges As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwCharges As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkAMC As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtOperator As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMainCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leDP As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblSetAsDefault As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblOperator As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblChargeAmc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFeesMainCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCheckHolding As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFeesDescription As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDpId As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leAMC As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
End Class
