Partial Class FrmProductMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProductMaster))
        Me.grConProduct = New DevExpress.XtraGrid.GridControl()
        Me.grVwProduct = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CPRODUCTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CPRODUCTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSTARTDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CENDDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CAPPROVEDBY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CREMARKS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgProductMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.ctxtRemarks = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtProductName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtProductcode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtApprovedBy = New DevExpress.XtraEditors.TextEdit()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.GrpProductDetails = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.dtxtEndDate = New DevExpress.XtraEditors.DateEdit()
        Me.dtxtStartDate = New DevExpress.XtraEditors.DateEdit()
        Me.lblEndDate = New DevExpress.XtraEditors.LabelControl()
        Me.lblRemarks = New DevExpress.XtraEditors.LabelControl()
        Me.lblApprovedBy = New DevExpress.XtraEditors.LabelControl()
        Me.lblStartDate = New DevExpress.XtraEditors.LabelControl()
        Me.lblProductName = New DevExpress.XtraEditors.LabelControl()
        Me.lblProductCode = New DevExpress.XtraEditors.LabelControl()
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.pnlDetails = New DevExpress.XtraEditors.PanelControl()
        CType(Me.grConProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgProductMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemarks.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProductName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProductcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtApprovedBy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpProductDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpProductDetails.SuspendLayout()
        CType(Me.dtxtEndDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtEndDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.pnlDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'grConProduct
        '
        Me.grConProduct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConProduct.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        GridLevelNode1.RelationName = "tbliopd_TARIFF"
        Me.grConProduct.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grConProduct.Location = New System.Drawing.Point(2, 2)
        Me.grConProduct.MainView = Me.grVwProduct
        Me.grConProduct.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConProduct.MenuManager = Me.brMainMenu
        Me.grConProduct.Name = "grConProduct"
        Me.grConProduct.Size = New System.Drawing.Size(479, 196)
        Me.grConProduct.TabIndex = 219
        Me.grConProduct.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwProduct})
        '
        'grVwProduct
        '
        Me.grVwProduct.ColumnPanelRowHeight = 20
        Me.grVwProduct.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CPRODUCTCODE, Me.CPRODUCTNAME, Me.CSTARTDATE, Me.CENDDATE, Me.CAPPROVEDBY, Me.CREMARKS})
        Me.grVwProduct.GridControl = Me.grConProduct
        Me.grVwProduct.Name = "grVwProduct"
        Me.grVwProduct.OptionsDetail.AutoZoomDetail = True
        Me.grVwProduct.OptionsMenu.EnableColumnMenu = False
        Me.grVwProduct.OptionsView.ColumnAutoWidth = False
        Me.grVwProduct.OptionsView.ShowAutoFilterRow = True
        Me.grVwProduct.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwProduct.OptionsView.ShowGroupPanel = False
        '
        'CPRODUCTCODE
        '
        Me.CPRODUCTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CPRODUCTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CPRODUCTCODE.Caption = "Product Code"
        Me.CPRODUCTCODE.FieldName = "CPRODUCTCODE"
        Me.CPRODUCTCODE.Name = "CPRODUCTCODE"
        Me.CPRODUCTCODE.Visible = True
        Me.CPRODUCTCODE.VisibleIndex = 0
        Me.CPRODUCTCODE.Width = 80
        '
        'CPRODUCTNAME
        '
        Me.CPRODUCTNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CPRODUCTNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CPRODUCTNAME.Caption = "Product Name"
        Me.CPRODUCTNAME.FieldName = "CPRODUCTNAME"
        Me.CPRODUCTNAME.Name = "CPRODUCTNAME"
        Me.CPRODUCTNAME.OptionsColumn.FixedWidth = True
        Me.CPRODUCTNAME.OptionsFilter.AllowFilter = False
        Me.CPRODUCTNAME.Visible = True
        Me.CPRODUCTNAME.VisibleIndex = 1
        Me.CPRODUCTNAME.Width = 200
        '
        'CSTARTDATE
        '
        Me.CSTARTDATE.AppearanceHeader.Options.UseTextOptions = True
        Me.CSTARTDATE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CSTARTDATE.Caption = "Start Date"
        Me.CSTARTDATE.FieldName = "CSTARTDATE"
        Me.CSTARTDATE.Name = "CSTARTDATE"
        Me.CSTARTDATE.OptionsColumn.FixedWidth = True
        Me.CSTARTDATE.OptionsFilter.AllowFilter = False
        Me.CSTARTDATE.Visible = True
        Me.CSTARTDATE.VisibleIndex = 2
        '
        'CENDDATE
        '
        Me.CENDDATE.AppearanceHeader.Options.UseTextOptions = True
        Me.CENDDATE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CENDDATE.Caption = "End Date"
        Me.CENDDATE.FieldName = "CENDDATE"
        Me.CENDDATE.Name = "CENDDATE"
        Me.CENDDATE.OptionsColumn.FixedWidth = True
        Me.CENDDATE.OptionsFilter.AllowFilter = False
        Me.CENDDATE.Visible = True
        Me.CENDDATE.VisibleIndex = 3
        '
        'CAPPROVEDBY
        '
        Me.CAPPROVEDBY.Caption = "Approved By"
        Me.CAPPROVEDBY.FieldName = "CAPPROVEDBY"
        Me.CAPPROVEDBY.Name = "CAPPROVEDBY"
        Me.CAPPROVEDBY.OptionsColumn.FixedWidth = True
        Me.CAPPROVEDBY.OptionsFilter.AllowFilter = False
        Me.CAPPROVEDBY.Visible = True
        Me.CAPPROVEDBY.VisibleIndex = 4
        Me.CAPPROVEDBY.Width = 60
        '
        'CREMARKS
        '
        Me.CREMARKS.Caption = "Remarks"
        Me.CREMARKS.FieldName = "CREMARKS"
        Me.CREMARKS.Name = "CREMARKS"
        Me.CREMARKS.Visible = True
        Me.CREMARKS.VisibleIndex = 5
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
        Me.brMainMenu.Images = Me.imgProductMaster
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Product Master"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(483, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 410)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(483, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 381)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(483, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 381)
        '
        'imgProductMaster
        '
        Me.imgProductMaster.ImageStream = CType(resources.GetObject("imgProductMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgProductMaster.Images.SetKeyName(0, "1_new.gif")
        Me.imgProductMaster.Images.SetKeyName(1, "2_edit.gif")
        Me.imgProductMaster.Images.SetKeyName(2, "3_delete.gif")
        Me.imgProductMaster.Images.SetKeyName(3, "5_refresh.gif")
        Me.imgProductMaster.Images.SetKeyName(4, "6_undo.gif")
        Me.imgProductMaster.Images.SetKeyName(5, "7_save.gif")
        Me.imgProductMaster.Images.SetKeyName(6, "8_cancel.gif")
        Me.imgProductMaster.Images.SetKeyName(7, "12_print.gif")
        Me.imgProductMaster.Images.SetKeyName(8, "ApOne_resources_bmp_16_16_A9_A9_A9_20853.bmp")
        Me.imgProductMaster.Images.SetKeyName(9, "ApOne_resources_bmp_16_16_000000_20873.bmp")
        Me.imgProductMaster.Images.SetKeyName(10, "ApOne_resources_bmp_16_16_204_255_2_211.bmp")
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'ctxtRemarks
        '
        Me.ctxtRemarks.EnterMoveNextControl = True
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtRemarks, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtRemarks, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtRemarks.Location = New System.Drawing.Point(101, 150)
        Me.ctxtRemarks.Name = "ctxtRemarks"
        Me.ctxtRemarks.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemarks.Properties.MaxLength = 100
        Me.ctxtRemarks.Size = New System.Drawing.Size(271, 22)
        Me.ctxtRemarks.StyleController = Me.stccTextController
        Me.ctxtRemarks.TabIndex = 5
        '
        'ctxtProductName
        '
        Me.ctxtProductName.EnterMoveNextControl = True
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtProductName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtProductName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtProductName.Location = New System.Drawing.Point(101, 50)
        Me.ctxtProductName.Name = "ctxtProductName"
        Me.ctxtProductName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtProductName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtProductName.Properties.MaxLength = 50
        Me.ctxtProductName.Size = New System.Drawing.Size(271, 22)
        Me.ctxtProductName.StyleController = Me.stccTextController
        Me.ctxtProductName.TabIndex = 1
        Me.ctxtProductName.Tag = "Product Name"
        '
        'ctxtProductcode
        '
        Me.ctxtProductcode.EnterMoveNextControl = True
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtProductcode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtProductcode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtProductcode.Location = New System.Drawing.Point(101, 25)
        Me.ctxtProductcode.Name = "ctxtProductcode"
        Me.ctxtProductcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtProductcode.Properties.MaxLength = 6
        Me.ctxtProductcode.Size = New System.Drawing.Size(72, 22)
        Me.ctxtProductcode.StyleController = Me.stccTextController
        Me.ctxtProductcode.TabIndex = 0
        '
        'ctxtApprovedBy
        '
        Me.ctxtApprovedBy.EnterMoveNextControl = True
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtApprovedBy, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtApprovedBy, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtApprovedBy.Location = New System.Drawing.Point(101, 125)
        Me.ctxtApprovedBy.Name = "ctxtApprovedBy"
        Me.ctxtApprovedBy.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtApprovedBy.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtApprovedBy.Properties.MaxLength = 30
        Me.ctxtApprovedBy.Size = New System.Drawing.Size(271, 22)
        Me.ctxtApprovedBy.StyleController = Me.stccTextController
        Me.ctxtApprovedBy.TabIndex = 4
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'GrpProductDetails
        '
        Me.GrpProductDetails.Appearance.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpProductDetails.Appearance.Options.UseFont = True
        Me.GrpProductDetails.AppearanceCaption.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpProductDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpProductDetails.Controls.Add(Me.DNFillDisplay)
        Me.GrpProductDetails.Controls.Add(Me.dtxtEndDate)
        Me.GrpProductDetails.Controls.Add(Me.dtxtStartDate)
        Me.GrpProductDetails.Controls.Add(Me.lblEndDate)
        Me.GrpProductDetails.Controls.Add(Me.lblRemarks)
        Me.GrpProductDetails.Controls.Add(Me.lblApprovedBy)
        Me.GrpProductDetails.Controls.Add(Me.lblStartDate)
        Me.GrpProductDetails.Controls.Add(Me.lblProductName)
        Me.GrpProductDetails.Controls.Add(Me.ctxtRemarks)
        Me.GrpProductDetails.Controls.Add(Me.ctxtApprovedBy)
        Me.GrpProductDetails.Controls.Add(Me.ctxtProductName)
        Me.GrpProductDetails.Controls.Add(Me.lblProductCode)
        Me.GrpProductDetails.Controls.Add(Me.ctxtProductcode)
        Me.GrpProductDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpProductDetails.Location = New System.Drawing.Point(2, 2)
        Me.GrpProductDetails.Name = "GrpProductDetails"
        Me.GrpProductDetails.Size = New System.Drawing.Size(479, 177)
        Me.GrpProductDetails.TabIndex = 0
        Me.GrpProductDetails.Text = "Product Details"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(284, -2)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 22)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 232
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'dtxtEndDate
        '
        Me.dtxtEndDate.AllowDrop = True
        Me.dtxtEndDate.EditValue = New Date(2009, 12, 1, 18, 48, 4, 296)
        Me.dtxtEndDate.EnterMoveNextControl = True
        Me.dtxtEndDate.Location = New System.Drawing.Point(101, 100)
        Me.dtxtEndDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtxtEndDate.Name = "dtxtEndDate"
        Me.dtxtEndDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtEndDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtEndDate.Properties.DisplayFormat.FormatString = "dd-MMM-yyyy"
        Me.dtxtEndDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtEndDate.Properties.EditFormat.FormatString = "dd-MMM-yyyy"
        Me.dtxtEndDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtEndDate.Properties.Mask.EditMask = "dd-MMM-yyyy"
        Me.dtxtEndDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtEndDate.Size = New System.Drawing.Size(111, 22)
        Me.dtxtEndDate.StyleController = Me.stccTextController
        Me.dtxtEndDate.TabIndex = 3
        '
        'dtxtStartDate
        '
        Me.dtxtStartDate.AllowDrop = True
        Me.dtxtStartDate.EditValue = New Date(2009, 12, 1, 18, 48, 4, 296)
        Me.dtxtStartDate.EnterMoveNextControl = True
        Me.dtxtStartDate.Location = New System.Drawing.Point(101, 75)
        Me.dtxtStartDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtxtStartDate.Name = "dtxtStartDate"
        Me.dtxtStartDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtStartDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtStartDate.Properties.DisplayFormat.FormatString = "dd-MMM-yyyy"
        Me.dtxtStartDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtStartDate.Properties.EditFormat.FormatString = "dd-MMM-yyyy"
        Me.dtxtStartDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtStartDate.Properties.Mask.EditMask = "dd-MMM-yyyy"
        Me.dtxtStartDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtStartDate.Size = New System.Drawing.Size(111, 22)
        Me.dtxtStartDate.StyleController = Me.stccTextController
        Me.dtxtStartDate.TabIndex = 2
        '
        'lblEndDate
        '
        Me.lblEndDate.Location = New System.Drawing.Point(12, 103)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(51, 15)
        Me.lblEndDate.StyleController = Me.stccLabelController
        Me.lblEndDate.TabIndex = 217
        Me.lblEndDate.Text = "End Date"
        '
        'lblRemarks
        '
        Me.lblRemarks.Location = New System.Drawing.Point(12, 153)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(50, 15)
        Me.lblRemarks.StyleController = Me.stccLabelController
        Me.lblRemarks.TabIndex = 194
        Me.lblRemarks.Text = "Remarks"
        '
        'lblApprovedBy
        '
        Me.lblApprovedBy.Location = New System.Drawing.Point(12, 128)
        Me.lblApprovedBy.Name = "lblApprovedBy"
        Me.lblApprovedBy.Size = New System.Drawing.Size(68, 15)
        Me.lblApprovedBy.StyleController = Me.stccLabelController
        Me.lblApprovedBy.TabIndex = 193
        Me.lblApprovedBy.Text = "Approved By"
        '
        'lblStartDate
        '
        Me.lblStartDate.Location = New System.Drawing.Point(12, 78)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(54, 15)
        Me.lblStartDate.StyleController = Me.stccLabelController
        Me.lblStartDate.TabIndex = 215
        Me.lblStartDate.Text = "Start Date"
        '
        'lblProductName
        '
        Me.lblProductName.Location = New System.Drawing.Point(12, 53)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(79, 15)
        Me.lblProductName.StyleController = Me.stccLabelController
        Me.lblProductName.TabIndex = 190
        Me.lblProductName.Text = "Product Name"
        '
        'lblProductCode
        '
        Me.lblProductCode.Location = New System.Drawing.Point(12, 28)
        Me.lblProductCode.Name = "lblProductCode"
        Me.lblProductCode.Size = New System.Drawing.Size(74, 15)
        Me.lblProductCode.StyleController = Me.stccLabelController
        Me.lblProductCode.TabIndex = 0
        Me.lblProductCode.Text = "Product Code"
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.GrpProductDetails)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(483, 181)
        Me.pnlHeader.TabIndex = 220
        '
        'pnlDetails
        '
        Me.pnlDetails.Controls.Add(Me.grConProduct)
        Me.pnlDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetails.Location = New System.Drawing.Point(0, 210)
        Me.pnlDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlDetails.Name = "pnlDetails"
        Me.pnlDetails.Size = New System.Drawing.Size(483, 200)
        Me.pnlDetails.TabIndex = 221
        '
        'FrmProductMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(483, 410)
        Me.Controls.Add(Me.pnlDetails)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmProductMaster"
        Me.Text = "Product Master"
        CType(Me.grConProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgProductMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemarks.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProductName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProductcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtApprovedBy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpProductDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpProductDetails.ResumeLayout(False)
        Me.GrpProductDetails.PerformLayout()
        CType(Me.dtxtEndDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtEndDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtStartDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.pnlDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDetails.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
