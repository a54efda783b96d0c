Partial Class FrmldBranchCtclLimit
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmldBranchCtclLimit))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtcreditnetavailmargin = New DevExpress.XtraEditors.TextEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ctxtcreditupto = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtdebinetavailmargin = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtdebitupto = New DevExpress.XtraEditors.TextEdit()
        Me.grConFirm = New DevExpress.XtraGrid.GridControl()
        Me.grvwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grConbranchctcl = New DevExpress.XtraGrid.GridControl()
        Me.grvwbranchctcllimit = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lebranchcode = New DevExpress.XtraEditors.LookUpEdit()
        Me.leproductctode = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblproductcode = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranch = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lbldebitupto = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lbldebitnetavailmargin = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblcreditupto = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblcreditnetavailmargin = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.imgcollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtcreditnetavailmargin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcreditupto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtdebinetavailmargin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtdebitupto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConbranchctcl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwbranchctcllimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lebranchcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leproductctode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblproductcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbldebitupto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbldebitnetavailmargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblcreditupto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblcreditnetavailmargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.ctxtcreditnetavailmargin)
        Me.LayoutControl1.Controls.Add(Me.ctxtcreditupto)
        Me.LayoutControl1.Controls.Add(Me.ctxtdebinetavailmargin)
        Me.LayoutControl1.Controls.Add(Me.ctxtdebitupto)
        Me.LayoutControl1.Controls.Add(Me.grConFirm)
        Me.LayoutControl1.Controls.Add(Me.grConbranchctcl)
        Me.LayoutControl1.Controls.Add(Me.lebranchcode)
        Me.LayoutControl1.Controls.Add(Me.leproductctode)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(528, 206, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(992, 430)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtcreditnetavailmargin
        '
        Me.ctxtcreditnetavailmargin.Location = New System.Drawing.Point(537, 117)
        Me.ctxtcreditnetavailmargin.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtcreditnetavailmargin.MenuManager = Me.brMainMenu
        Me.ctxtcreditnetavailmargin.Name = "ctxtcreditnetavailmargin"
        Me.ctxtcreditnetavailmargin.Properties.MaxLength = 12
        Me.ctxtcreditnetavailmargin.Properties.Tag = "N"
        Me.ctxtcreditnetavailmargin.Size = New System.Drawing.Size(152, 20)
        Me.ctxtcreditnetavailmargin.StyleController = Me.LayoutControl1
        Me.ctxtcreditnetavailmargin.TabIndex = 5
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(992, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 459)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(992, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 430)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(992, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 430)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "new.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(1, "save.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(2, "close2.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(3, "print.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(4, "look.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(5, "authorise.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(6, "save3.bmp")
        Me.ImageCollectionNew.InsertGalleryImage("delete_16x16.png", "images/actions/delete_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/delete_16x16.png"), 7)
        Me.ImageCollectionNew.Images.SetKeyName(7, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(8, "query.bmp")
        Me.ImageCollectionNew.InsertGalleryImage("reload_16x16.png", "images/actions/reload_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/reload_16x16.png"), 9)
        Me.ImageCollectionNew.Images.SetKeyName(9, "reload_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("edit_16x16.png", "images/edit/edit_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/edit/edit_16x16.png"), 10)
        Me.ImageCollectionNew.Images.SetKeyName(10, "edit_16x16.png")
        '
        'ctxtcreditupto
        '
        Me.ctxtcreditupto.Location = New System.Drawing.Point(537, 93)
        Me.ctxtcreditupto.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtcreditupto.MenuManager = Me.brMainMenu
        Me.ctxtcreditupto.Name = "ctxtcreditupto"
        Me.ctxtcreditupto.Properties.MaxLength = 7
        Me.ctxtcreditupto.Properties.Tag = "N"
        Me.ctxtcreditupto.Size = New System.Drawing.Size(152, 20)
        Me.ctxtcreditupto.StyleController = Me.LayoutControl1
        Me.ctxtcreditupto.TabIndex = 4
        '
        'ctxtdebinetavailmargin
        '
        Me.ctxtdebinetavailmargin.Location = New System.Drawing.Point(164, 117)
        Me.ctxtdebinetavailmargin.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtdebinetavailmargin.MenuManager = Me.brMainMenu
        Me.ctxtdebinetavailmargin.Name = "ctxtdebinetavailmargin"
        Me.ctxtdebinetavailmargin.Properties.MaxLength = 12
        Me.ctxtdebinetavailmargin.Properties.Tag = "N"
        Me.ctxtdebinetavailmargin.Size = New System.Drawing.Size(205, 20)
        Me.ctxtdebinetavailmargin.StyleController = Me.LayoutControl1
        Me.ctxtdebinetavailmargin.TabIndex = 3
        '
        'ctxtdebitupto
        '
        Me.ctxtdebitupto.Location = New System.Drawing.Point(164, 93)
        Me.ctxtdebitupto.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtdebitupto.MenuManager = Me.brMainMenu
        Me.ctxtdebitupto.Name = "ctxtdebitupto"
        Me.ctxtdebitupto.Properties.MaxLength = 7
        Me.ctxtdebitupto.Properties.Tag = "N"
        Me.ctxtdebitupto.Size = New System.Drawing.Size(205, 20)
        Me.ctxtdebitupto.StyleController = Me.LayoutControl1
        Me.ctxtdebitupto.TabIndex = 2
        '
        'grConFirm
        '
        Me.grConFirm.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirm.Location = New System.Drawing.Point(705, 31)
        Me.grConFirm.MainView = Me.grvwFirmDetails
        Me.grConFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirm.MenuManager = Me.brMainMenu
        Me.grConFirm.Name = "grConFirm"
        Me.grConFirm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConFirm.Size = New System.Drawing.Size(275, 118)
        Me.grConFirm.TabIndex = 10
        Me.grConFirm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFirmDetails})
        '
        'grvwFirmDetails
        '
        Me.grvwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.grvwFirmDetails.DetailHeight = 284
        Me.grvwFirmDetails.GridControl = Me.grConFirm
        Me.grvwFirmDetails.Name = "grvwFirmDetails"
        Me.grvwFirmDetails.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwFirmDetails.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwFirmDetails.OptionsBehavior.Editable = False
        Me.grvwFirmDetails.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "Active"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.FieldName = "ILDISAPPL"
        Me.GridColumn1.MinWidth = 17
        Me.GridColumn1.Name = "ActiveValue"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 51
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "FIRM"
        Me.GridColumn2.FieldName = "CCMFIRM"
        Me.GridColumn2.MinWidth = 17
        Me.GridColumn2.Name = "ADefaultCCMFirm"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 111
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "Descriptions"
        Me.GridColumn3.FieldName = "ADescriptions"
        Me.GridColumn3.MinWidth = 17
        Me.GridColumn3.Name = "GridColumn_ADescription"
        Me.GridColumn3.Width = 64
        '
        'grConbranchctcl
        '
        Me.grConbranchctcl.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConbranchctcl.Location = New System.Drawing.Point(20, 172)
        Me.grConbranchctcl.MainView = Me.grvwbranchctcllimit
        Me.grConbranchctcl.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConbranchctcl.MenuManager = Me.brMainMenu
        Me.grConbranchctcl.Name = "grConbranchctcl"
        Me.grConbranchctcl.Size = New System.Drawing.Size(960, 246)
        Me.grConbranchctcl.TabIndex = 9
        Me.grConbranchctcl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwbranchctcllimit})
        '
        'grvwbranchctcllimit
        '
        Me.grvwbranchctcllimit.DetailHeight = 284
        Me.grvwbranchctcllimit.GridControl = Me.grConbranchctcl
        Me.grvwbranchctcllimit.Name = "grvwbranchctcllimit"
        Me.grvwbranchctcllimit.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwbranchctcllimit.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwbranchctcllimit.OptionsBehavior.Editable = False
        Me.grvwbranchctcllimit.OptionsBehavior.ReadOnly = True
        Me.grvwbranchctcllimit.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvwbranchctcllimit.OptionsView.ShowGroupPanel = False
        '
        'lebranchcode
        '
        Me.lebranchcode.Location = New System.Drawing.Point(157, 12)
        Me.lebranchcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lebranchcode.MenuManager = Me.brMainMenu
        Me.lebranchcode.Name = "lebranchcode"
        Me.lebranchcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lebranchcode.Properties.Appearance.Options.UseFont = True
        Me.lebranchcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lebranchcode.Properties.NullText = ""
        Me.lebranchcode.Size = New System.Drawing.Size(224, 20)
        Me.lebranchcode.StyleController = Me.LayoutControl1
        Me.lebranchcode.TabIndex = 0
        '
        'leproductctode
        '
        Me.leproductctode.Location = New System.Drawing.Point(157, 36)
        Me.leproductctode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leproductctode.MenuManager = Me.brMainMenu
        Me.leproductctode.Name = "leproductctode"
        Me.leproductctode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leproductctode.Properties.NullText = ""
        Me.leproductctode.Size = New System.Drawing.Size(224, 20)
        Me.leproductctode.StyleController = Me.LayoutControl1
        Me.leproductctode.TabIndex = 1
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblproductcode, Me.lblbranch, Me.LayoutControlItem2, Me.LayoutControlItem5, Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.EmptySpaceItem2})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(992, 430)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'lblproductcode
        '
        Me.lblproductcode.Control = Me.leproductctode
        Me.lblproductcode.CustomizationFormText = "Product"
        Me.lblproductcode.Location = New System.Drawing.Point(0, 24)
        Me.lblproductcode.Name = "LayoutControlItem6"
        Me.lblproductcode.Padding = New DevExpress.XtraLayout.Utils.Padding(15, 2, 2, 2)
        Me.lblproductcode.Size = New System.Drawing.Size(373, 24)
        Me.lblproductcode.Text = "Product"
        Me.lblproductcode.TextSize = New System.Drawing.Size(129, 16)
        '
        'lblbranch
        '
        Me.lblbranch.Control = Me.lebranchcode
        Me.lblbranch.CustomizationFormText = "Branch"
        Me.lblbranch.Location = New System.Drawing.Point(0, 0)
        Me.lblbranch.Name = "LayoutControlItem1"
        Me.lblbranch.Padding = New DevExpress.XtraLayout.Utils.Padding(15, 2, 2, 2)
        Me.lblbranch.Size = New System.Drawing.Size(373, 24)
        Me.lblbranch.Text = "Branch"
        Me.lblbranch.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.grConbranchctcl
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 141)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(972, 269)
        Me.LayoutControlItem2.Text = "Branch List"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.grConFirm
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(693, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem1"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(279, 141)
        Me.LayoutControlItem5.Text = "Firms"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Debit"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lbldebitupto, Me.lbldebitnetavailmargin})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(373, 93)
        Me.LayoutControlGroup2.Text = "Debit"
        '
        'lbldebitupto
        '
        Me.lbldebitupto.Control = Me.ctxtdebitupto
        Me.lbldebitupto.CustomizationFormText = "For Above"
        Me.lbldebitupto.Location = New System.Drawing.Point(0, 0)
        Me.lbldebitupto.Name = "lbldebitupto"
        Me.lbldebitupto.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lbldebitupto.Size = New System.Drawing.Size(349, 24)
        Me.lbldebitupto.Text = "Value Upto"
        Me.lbldebitupto.TextSize = New System.Drawing.Size(129, 16)
        '
        'lbldebitnetavailmargin
        '
        Me.lbldebitnetavailmargin.Control = Me.ctxtdebinetavailmargin
        Me.lbldebitnetavailmargin.CustomizationFormText = "Net Avail Margin"
        Me.lbldebitnetavailmargin.Location = New System.Drawing.Point(0, 24)
        Me.lbldebitnetavailmargin.Name = "lbldebitnetavailmargin"
        Me.lbldebitnetavailmargin.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lbldebitnetavailmargin.Size = New System.Drawing.Size(349, 24)
        Me.lbldebitnetavailmargin.Text = "Net Avail Margin"
        Me.lbldebitnetavailmargin.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "Credit"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblcreditupto, Me.lblcreditnetavailmargin})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(373, 48)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(320, 93)
        Me.LayoutControlGroup3.Text = "Credit"
        '
        'lblcreditupto
        '
        Me.lblcreditupto.Control = Me.ctxtcreditupto
        Me.lblcreditupto.CustomizationFormText = "For Above"
        Me.lblcreditupto.Location = New System.Drawing.Point(0, 0)
        Me.lblcreditupto.Name = "lblcreditupto"
        Me.lblcreditupto.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblcreditupto.Size = New System.Drawing.Size(296, 24)
        Me.lblcreditupto.Text = "For Above"
        Me.lblcreditupto.TextSize = New System.Drawing.Size(129, 16)
        '
        'lblcreditnetavailmargin
        '
        Me.lblcreditnetavailmargin.Control = Me.ctxtcreditnetavailmargin
        Me.lblcreditnetavailmargin.CustomizationFormText = "Net Avail Margin"
        Me.lblcreditnetavailmargin.Location = New System.Drawing.Point(0, 24)
        Me.lblcreditnetavailmargin.Name = "lblcreditnetavailmargin"
        Me.lblcreditnetavailmargin.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblcreditnetavailmargin.Size = New System.Drawing.Size(296, 24)
        Me.lblcreditnetavailmargin.Text = "Net Avail Margin"
        Me.lblcreditnetavailmargin.TextSize = New System.Drawing.Size(129, 16)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(373, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(320, 48)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'imgcollection
        '
        Me.imgcollection.ImageStream = CType(resources.GetObject("imgcollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgcollection.Images.SetKeyName(0, "bullet_blue1.ico")
        Me.imgcollection.Images.SetKeyName(1, "combo_details.png")
        Me.imgcollection.Images.SetKeyName(2, "combo_tofind.png")
        Me.imgcollection.Images.SetKeyName(3, "new.bmp")
        Me.imgcollection.Images.SetKeyName(4, "save.bmp")
        Me.imgcollection.Images.SetKeyName(5, "close2.bmp")
        Me.imgcollection.Images.SetKeyName(6, "fields.gif")
        Me.imgcollection.Images.SetKeyName(7, "bullet_blue1.ico")
        Me.imgcollection.Images.SetKeyName(8, "save3.bmp")
        Me.imgcollection.Images.SetKeyName(9, "bullet_blue1.ico")
        Me.imgcollection.Images.SetKeyName(10, "compute_total.png")
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(149, 46)
        Me.LayoutControlItem3.Name = "LayoutControlItem1"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(202, 209)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "Branch"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(145, 19)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(149, 46)
        Me.LayoutControlItem4.Name = "LayoutControlItem1"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(202, 209)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "Branch"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(145, 19)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.leproductctode
        Me.LayoutControlItem6.CustomizationFormText = "Product"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem6.Name = "LayoutControlItem2"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(282, 26)
        Me.LayoutControlItem6.Text = "Product"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(152, 18)
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Appearance.Options.UseForeColor = True
        Me.DNFillDisplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(499, 2)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(156, 22)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 236
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "{0} / {1}"
        '
        'FrmldBranchCtclLimit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 459)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmldBranchCtclLimit"
        Me.Text = "Branch contract limit"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtcreditnetavailmargin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcreditupto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtdebinetavailmargin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtdebitupto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConbranchctcl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwbranchctcllimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lebranchcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leproductctode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblproductcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbldebitupto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbldebitnetavailmargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblcreditupto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblcreditnetavailmargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
