Partial Class frmCommonBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonBranchmaster))
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.imgCommanBranchMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.ctxtStatusBarText = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GrpUtiCityMaster = New DevExpress.XtraEditors.GroupControl()
        Me.leNSDLDPID = New DevExpress.XtraEditors.LookUpEdit()
        Me.leCDSLDPID = New DevExpress.XtraEditors.LookUpEdit()
        Me.leLDFirmName = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblNSDLDPID = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNSDLBranch = New DevExpress.XtraEditors.TextEdit()
        Me.lblNSDLBranch = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCDSLBranch = New DevExpress.XtraEditors.TextEdit()
        Me.lblCDSLBranch = New DevExpress.XtraEditors.LabelControl()
        Me.lblLDBranch = New DevExpress.XtraEditors.LabelControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtLDBranch = New DevExpress.XtraEditors.TextEdit()
        Me.lblFirmname = New DevExpress.XtraEditors.LabelControl()
        Me.lblCDSLDPID = New DevExpress.XtraEditors.LabelControl()
        Me.lblBranchCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBranchCode = New DevExpress.XtraEditors.TextEdit()
        Me.grConCommonBranch = New DevExpress.XtraGrid.GridControl()
        Me.grVwCommonBranch = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCOMMONBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CFIRMNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CLDBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NCDSLDPID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLDPID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCommanBranchMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpUtiCityMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpUtiCityMaster.SuspendLayout()
        CType(Me.leNSDLDPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCDSLDPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leLDFirmName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNSDLBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCDSLBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLDBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConCommonBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwCommonBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"PERMANENT", "VERSATILE"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.RepositoryItemComboBox1.ValidateOnEnterKey = True
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'imgCommanBranchMaster
        '
        Me.imgCommanBranchMaster.ImageStream = CType(resources.GetObject("imgCommanBranchMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgCommanBranchMaster.Images.SetKeyName(0, "New_5.BMP")
        Me.imgCommanBranchMaster.Images.SetKeyName(1, "Edit_5.BMP")
        Me.imgCommanBranchMaster.Images.SetKeyName(2, "Delete_5.BMP")
        Me.imgCommanBranchMaster.Images.SetKeyName(3, "Save_5.BMP")
        Me.imgCommanBranchMaster.Images.SetKeyName(4, "Colsoe_5.BMP")
        Me.imgCommanBranchMaster.Images.SetKeyName(5, "Cancel_2.BMP")
        Me.imgCommanBranchMaster.Images.SetKeyName(6, "Help_5.BMP")
        Me.imgCommanBranchMaster.Images.SetKeyName(7, "Close.bmp")
        Me.imgCommanBranchMaster.Images.SetKeyName(8, "Close1_5.ico")
        Me.imgCommanBranchMaster.Images.SetKeyName(9, "CommonBranch.png")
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
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.ctxtStatusBarText, Me.BarStaticItem1})
        Me.brMainMenu.MaxItemId = 4
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.2!)
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Top
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(643, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 405)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(643, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 376)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(643, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 376)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "new.ico")
        Me.ImageCollectionNew.Images.SetKeyName(1, "save.ico")
        Me.ImageCollectionNew.Images.SetKeyName(2, "open.ico")
        Me.ImageCollectionNew.Images.SetKeyName(3, "cancel.ico")
        Me.ImageCollectionNew.InsertGalleryImage("actions_clear.png", "images/actions/clear.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/clear.png"), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "actions_clear.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "close.ico")
        Me.ImageCollectionNew.Images.SetKeyName(6, "changepass.ICO")
        Me.ImageCollectionNew.Images.SetKeyName(7, "help.ICO")
        Me.ImageCollectionNew.InsertGalleryImage("actions_erase.png", "images/actions/erase.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/erase.png"), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "actions_erase.png")
        Me.ImageCollectionNew.InsertGalleryImage("actions_exit.png", "images/actions/exit.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/exit.png"), 9)
        Me.ImageCollectionNew.Images.SetKeyName(9, "actions_exit.png")
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Complete Firm Rights"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.Name = "Complete Firm Rights"
        '
        'ctxtStatusBarText
        '
        Me.ctxtStatusBarText.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Content
        Me.ctxtStatusBarText.Caption = "BarStaticItem1"
        Me.ctxtStatusBarText.Id = 1
        Me.ctxtStatusBarText.Name = "_ctxtstatusBarText"
        Me.ctxtStatusBarText.Size = New System.Drawing.Size(32, 0)
        Me.ctxtStatusBarText.Width = 32
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Content
        Me.BarStaticItem1.Caption = "BarStaticItem1"
        Me.BarStaticItem1.Id = 3
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.Size = New System.Drawing.Size(32, 0)
        Me.BarStaticItem1.Width = 32
        '
        'ToolTipController
        '
        Me.ToolTipController.AutoPopDelay = 1000
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.BottomRight
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.StyleController1.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.StyleController1.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'GrpUtiCityMaster
        '
        Me.GrpUtiCityMaster.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpUtiCityMaster.Appearance.Options.UseFont = True
        Me.GrpUtiCityMaster.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpUtiCityMaster.AppearanceCaption.Options.UseFont = True
        Me.GrpUtiCityMaster.Controls.Add(Me.leNSDLDPID)
        Me.GrpUtiCityMaster.Controls.Add(Me.leCDSLDPID)
        Me.GrpUtiCityMaster.Controls.Add(Me.leLDFirmName)
        Me.GrpUtiCityMaster.Controls.Add(Me.lblNSDLDPID)
        Me.GrpUtiCityMaster.Controls.Add(Me.ctxtNSDLBranch)
        Me.GrpUtiCityMaster.Controls.Add(Me.lblNSDLBranch)
        Me.GrpUtiCityMaster.Controls.Add(Me.ctxtCDSLBranch)
        Me.GrpUtiCityMaster.Controls.Add(Me.lblCDSLBranch)
        Me.GrpUtiCityMaster.Controls.Add(Me.lblLDBranch)
        Me.GrpUtiCityMaster.Controls.Add(Me.DNFillDisplay)
        Me.GrpUtiCityMaster.Controls.Add(Me.ctxtLDBranch)
        Me.GrpUtiCityMaster.Controls.Add(Me.lblFirmname)
        Me.GrpUtiCityMaster.Controls.Add(Me.lblCDSLDPID)
        Me.GrpUtiCityMaster.Controls.Add(Me.lblBranchCode)
        Me.GrpUtiCityMaster.Controls.Add(Me.ctxtBranchCode)
        Me.GrpUtiCityMaster.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpUtiCityMaster.Location = New System.Drawing.Point(0, 29)
        Me.GrpUtiCityMaster.MinimumSize = New System.Drawing.Size(643, 142)
        Me.GrpUtiCityMaster.Name = "GrpUtiCityMaster"
        Me.GrpUtiCityMaster.Size = New System.Drawing.Size(643, 142)
        Me.GrpUtiCityMaster.TabIndex = 5
        Me.GrpUtiCityMaster.Text = "Common Branch Master"
        '
        'leNSDLDPID
        '
        Me.leNSDLDPID.EnterMoveNextControl = True
        Me.leNSDLDPID.Location = New System.Drawing.Point(99, 113)
        Me.leNSDLDPID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leNSDLDPID.Name = "leNSDLDPID"
        Me.leNSDLDPID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNSDLDPID.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CDPNAME", "NSDL DP ID", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CDPID", "S", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leNSDLDPID.Properties.DisplayMember = "CDPNAME"
        Me.leNSDLDPID.Properties.NullText = ""
        Me.leNSDLDPID.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leNSDLDPID.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leNSDLDPID.Properties.ValueMember = "CDPID"
        Me.leNSDLDPID.Size = New System.Drawing.Size(135, 22)
        Me.leNSDLDPID.StyleController = Me.stccTextController
        Me.leNSDLDPID.TabIndex = 227
        '
        'leCDSLDPID
        '
        Me.leCDSLDPID.EnterMoveNextControl = True
        Me.leCDSLDPID.Location = New System.Drawing.Point(99, 88)
        Me.leCDSLDPID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leCDSLDPID.Name = "leCDSLDPID"
        Me.leCDSLDPID.Properties.AutoHeight = False
        Me.leCDSLDPID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCDSLDPID.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CDPNAME", "CDSL DP ID", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CDPID", "S", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leCDSLDPID.Properties.DisplayMember = "CDPNAME"
        Me.leCDSLDPID.Properties.NullText = ""
        Me.leCDSLDPID.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCDSLDPID.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leCDSLDPID.Properties.ValueMember = "CDPID"
        Me.leCDSLDPID.Size = New System.Drawing.Size(134, 22)
        Me.leCDSLDPID.StyleController = Me.stccTextController
        Me.leCDSLDPID.TabIndex = 10
        '
        'leLDFirmName
        '
        Me.leLDFirmName.EnterMoveNextControl = True
        Me.leLDFirmName.Location = New System.Drawing.Point(99, 63)
        Me.leLDFirmName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leLDFirmName.Name = "leLDFirmName"
        Me.leLDFirmName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leLDFirmName.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNAME", "Firm Name", 250, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CLDCODE", "S")})
        Me.leLDFirmName.Properties.DisplayMember = "CFIRMNAME"
        Me.leLDFirmName.Properties.NullText = ""
        Me.leLDFirmName.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leLDFirmName.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leLDFirmName.Properties.ValueMember = "CLDCODE"
        Me.leLDFirmName.Size = New System.Drawing.Size(406, 22)
        Me.leLDFirmName.StyleController = Me.stccTextController
        Me.leLDFirmName.TabIndex = 8
        '
        'lblNSDLDPID
        '
        Me.lblNSDLDPID.Location = New System.Drawing.Point(11, 117)
        Me.lblNSDLDPID.Name = "lblNSDLDPID"
        Me.lblNSDLDPID.Size = New System.Drawing.Size(72, 16)
        Me.lblNSDLDPID.StyleController = Me.stccLabelController
        Me.lblNSDLDPID.TabIndex = 5
        Me.lblNSDLDPID.Text = "NSDL DP ID"
        '
        'ctxtNSDLBranch
        '
        Me.ctxtNSDLBranch.EnterMoveNextControl = True
        Me.ctxtNSDLBranch.Location = New System.Drawing.Point(328, 113)
        Me.ctxtNSDLBranch.Name = "ctxtNSDLBranch"
        Me.ctxtNSDLBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNSDLBranch.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtNSDLBranch.Properties.MaxLength = 30
        Me.ctxtNSDLBranch.Size = New System.Drawing.Size(177, 22)
        Me.ctxtNSDLBranch.StyleController = Me.stccTextController
        Me.ctxtNSDLBranch.TabIndex = 13
        '
        'lblNSDLBranch
        '
        Me.lblNSDLBranch.Location = New System.Drawing.Point(241, 117)
        Me.lblNSDLBranch.Name = "lblNSDLBranch"
        Me.lblNSDLBranch.Size = New System.Drawing.Size(81, 16)
        Me.lblNSDLBranch.StyleController = Me.stccLabelController
        Me.lblNSDLBranch.TabIndex = 6
        Me.lblNSDLBranch.Text = "NSDL Branch"
        '
        'ctxtCDSLBranch
        '
        Me.ctxtCDSLBranch.EnterMoveNextControl = True
        Me.ctxtCDSLBranch.Location = New System.Drawing.Point(328, 88)
        Me.ctxtCDSLBranch.Name = "ctxtCDSLBranch"
        Me.ctxtCDSLBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCDSLBranch.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtCDSLBranch.Properties.MaxLength = 30
        Me.ctxtCDSLBranch.Size = New System.Drawing.Size(177, 22)
        Me.ctxtCDSLBranch.StyleController = Me.stccTextController
        Me.ctxtCDSLBranch.TabIndex = 11
        '
        'lblCDSLBranch
        '
        Me.lblCDSLBranch.Location = New System.Drawing.Point(241, 92)
        Me.lblCDSLBranch.Name = "lblCDSLBranch"
        Me.lblCDSLBranch.Size = New System.Drawing.Size(80, 16)
        Me.lblCDSLBranch.StyleController = Me.stccLabelController
        Me.lblCDSLBranch.TabIndex = 4
        Me.lblCDSLBranch.Text = "CDSL Branch"
        '
        'lblLDBranch
        '
        Me.lblLDBranch.Location = New System.Drawing.Point(241, 42)
        Me.lblLDBranch.Name = "lblLDBranch"
        Me.lblLDBranch.Size = New System.Drawing.Size(63, 16)
        Me.lblLDBranch.StyleController = Me.stccLabelController
        Me.lblLDBranch.TabIndex = 2
        Me.lblLDBranch.Text = "LD Branch"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(439, 0)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 22)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 226
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "Idx: {0} of {1}"
        '
        'ctxtLDBranch
        '
        Me.ctxtLDBranch.EnterMoveNextControl = True
        Me.ctxtLDBranch.Location = New System.Drawing.Point(328, 38)
        Me.ctxtLDBranch.Name = "ctxtLDBranch"
        Me.ctxtLDBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtLDBranch.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtLDBranch.Properties.MaxLength = 30
        Me.ctxtLDBranch.Size = New System.Drawing.Size(177, 22)
        Me.ctxtLDBranch.StyleController = Me.stccTextController
        Me.ctxtLDBranch.TabIndex = 9
        '
        'lblFirmname
        '
        Me.lblFirmname.Location = New System.Drawing.Point(11, 67)
        Me.lblFirmname.Name = "lblFirmname"
        Me.lblFirmname.Size = New System.Drawing.Size(81, 16)
        Me.lblFirmname.StyleController = Me.stccLabelController
        Me.lblFirmname.TabIndex = 1
        Me.lblFirmname.Text = "Firm Name"
        '
        'lblCDSLDPID
        '
        Me.lblCDSLDPID.Location = New System.Drawing.Point(11, 92)
        Me.lblCDSLDPID.Name = "lblCDSLDPID"
        Me.lblCDSLDPID.Size = New System.Drawing.Size(71, 16)
        Me.lblCDSLDPID.StyleController = Me.stccLabelController
        Me.lblCDSLDPID.TabIndex = 3
        Me.lblCDSLDPID.Text = "CDSL DP ID"
        '
        'lblBranchCode
        '
        Me.lblBranchCode.Location = New System.Drawing.Point(11, 42)
        Me.lblBranchCode.Name = "lblBranchCode"
        Me.lblBranchCode.Size = New System.Drawing.Size(76, 16)
        Me.lblBranchCode.StyleController = Me.stccLabelController
        Me.lblBranchCode.TabIndex = 0
        Me.lblBranchCode.Text = "Branch Code"
        '
        'ctxtBranchCode
        '
        Me.ctxtBranchCode.EnterMoveNextControl = True
        Me.ctxtBranchCode.Location = New System.Drawing.Point(99, 38)
        Me.ctxtBranchCode.Name = "ctxtBranchCode"
        Me.ctxtBranchCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchCode.Properties.MaxLength = 5
        Me.ctxtBranchCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtBranchCode.Size = New System.Drawing.Size(134, 22)
        Me.ctxtBranchCode.StyleController = Me.stccTextController
        Me.ctxtBranchCode.TabIndex = 7
        Me.ctxtBranchCode.ToolTipController = Me.ToolTipController
        Me.ctxtBranchCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'grConCommonBranch
        '
        Me.grConCommonBranch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConCommonBranch.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConCommonBranch.Location = New System.Drawing.Point(0, 171)
        Me.grConCommonBranch.MainView = Me.grVwCommonBranch
        Me.grConCommonBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConCommonBranch.MenuManager = Me.brMainMenu
        Me.grConCommonBranch.Name = "grConCommonBranch"
        Me.grConCommonBranch.Size = New System.Drawing.Size(643, 234)
        Me.grConCommonBranch.TabIndex = 233
        Me.grConCommonBranch.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwCommonBranch, Me.GridView2})
        '
        'grVwCommonBranch
        '
        Me.grVwCommonBranch.ColumnPanelRowHeight = 30
        Me.grVwCommonBranch.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCOMMONBRANCHCODE, Me.CFIRMNAME, Me.CLDBRANCHCODE, Me.NCDSLDPID, Me.CCDSLBRANCHCODE, Me.CNSDLDPID, Me.CNSDLBRANCHCODE})
        Me.grVwCommonBranch.GridControl = Me.grConCommonBranch
        Me.grVwCommonBranch.Name = "grVwCommonBranch"
        Me.grVwCommonBranch.OptionsDetail.AutoZoomDetail = True
        Me.grVwCommonBranch.OptionsMenu.EnableColumnMenu = False
        Me.grVwCommonBranch.OptionsPrint.AutoWidth = False
        Me.grVwCommonBranch.OptionsView.ColumnAutoWidth = False
        Me.grVwCommonBranch.OptionsView.ShowAutoFilterRow = True
        Me.grVwCommonBranch.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwCommonBranch.OptionsView.ShowGroupPanel = False
        '
        'CCOMMONBRANCHCODE
        '
        Me.CCOMMONBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCOMMONBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CCOMMONBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCOMMONBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CCOMMONBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCOMMONBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCOMMONBRANCHCODE.Caption = "Branch Code"
        Me.CCOMMONBRANCHCODE.FieldName = "CCOMMONBRANCHCODE"
        Me.CCOMMONBRANCHCODE.Name = "CCOMMONBRANCHCODE"
        Me.CCOMMONBRANCHCODE.OptionsColumn.AllowSize = False
        Me.CCOMMONBRANCHCODE.OptionsFilter.AllowFilter = False
        Me.CCOMMONBRANCHCODE.Visible = True
        Me.CCOMMONBRANCHCODE.VisibleIndex = 0
        Me.CCOMMONBRANCHCODE.Width = 70
        '
        'CFIRMNAME
        '
        Me.CFIRMNAME.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CFIRMNAME.AppearanceCell.Options.UseFont = True
        Me.CFIRMNAME.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CFIRMNAME.AppearanceHeader.Options.UseFont = True
        Me.CFIRMNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CFIRMNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CFIRMNAME.Caption = "Firm Name"
        Me.CFIRMNAME.FieldName = "CFIRMNAME"
        Me.CFIRMNAME.Name = "CFIRMNAME"
        Me.CFIRMNAME.OptionsColumn.AllowSize = False
        Me.CFIRMNAME.OptionsFilter.AllowFilter = False
        Me.CFIRMNAME.Visible = True
        Me.CFIRMNAME.VisibleIndex = 1
        Me.CFIRMNAME.Width = 180
        '
        'CLDBRANCHCODE
        '
        Me.CLDBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CLDBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CLDBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CLDBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CLDBRANCHCODE.Caption = "LD Branch"
        Me.CLDBRANCHCODE.ColumnEdit = Me.RepositoryItemComboBox1
        Me.CLDBRANCHCODE.FieldName = "CLDBRANCHCODE"
        Me.CLDBRANCHCODE.Name = "CLDBRANCHCODE"
        Me.CLDBRANCHCODE.Visible = True
        Me.CLDBRANCHCODE.VisibleIndex = 2
        Me.CLDBRANCHCODE.Width = 70
        '
        'NCDSLDPID
        '
        Me.NCDSLDPID.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NCDSLDPID.AppearanceCell.Options.UseFont = True
        Me.NCDSLDPID.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NCDSLDPID.AppearanceHeader.Options.UseFont = True
        Me.NCDSLDPID.AppearanceHeader.Options.UseTextOptions = True
        Me.NCDSLDPID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NCDSLDPID.Caption = "CDSL DP ID"
        Me.NCDSLDPID.FieldName = "NCDSLDPID"
        Me.NCDSLDPID.Name = "NCDSLDPID"
        Me.NCDSLDPID.Visible = True
        Me.NCDSLDPID.VisibleIndex = 3
        Me.NCDSLDPID.Width = 70
        '
        'CCDSLBRANCHCODE
        '
        Me.CCDSLBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CCDSLBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CCDSLBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLBRANCHCODE.Caption = "CDSL Branch"
        Me.CCDSLBRANCHCODE.FieldName = "CCDSLBRANCHCODE"
        Me.CCDSLBRANCHCODE.Name = "CCDSLBRANCHCODE"
        Me.CCDSLBRANCHCODE.Visible = True
        Me.CCDSLBRANCHCODE.VisibleIndex = 4
        Me.CCDSLBRANCHCODE.Width = 70
        '
        'CNSDLDPID
        '
        Me.CNSDLDPID.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLDPID.AppearanceCell.Options.UseFont = True
        Me.CNSDLDPID.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLDPID.AppearanceHeader.Options.UseFont = True
        Me.CNSDLDPID.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLDPID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLDPID.Caption = "NSDL DP ID"
        Me.CNSDLDPID.FieldName = "CNSDLDPID"
        Me.CNSDLDPID.Name = "CNSDLDPID"
        Me.CNSDLDPID.Visible = True
        Me.CNSDLDPID.VisibleIndex = 5
        Me.CNSDLDPID.Width = 80
        '
        'CNSDLBRANCHCODE
        '
        Me.CNSDLBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CNSDLBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CNSDLBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLBRANCHCODE.Caption = "NSDL Branch"
        Me.CNSDLBRANCHCODE.FieldName = "CNSDLBRANCHCODE"
        Me.CNSDLBRANCHCODE.Name = "CNSDLBRANCHCODE"
        Me.CNSDLBRANCHCODE.Visible = True
        Me.CNSDLBRANCHCODE.VisibleIndex = 6
        Me.CNSDLBRANCHCODE.Width = 60
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConCommonBranch
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'frmCommonBranchmaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(643, 405)
        Me.Controls.Add(Me.grConCommonBranch)
        Me.Controls.Add(Me.GrpUtiCityMaster)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximumSize = New System.Drawing.Size(659, 443)
        Me.Name = "frmCommonBranchmaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Common Branch Master"
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCommanBranchMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpUtiCityMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpUtiCityMaster.ResumeLayout(False)
        Me.GrpUtiCityMaster.PerformLayout()
        CType(Me.leNSDLDPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCDSLDPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leLDFirmName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNSDLBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCDSLBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLDBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConCommonBranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwCommonBranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
