Partial Class FrmSubProductMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSubProductMaster))
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GrpSubProductDetails = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.dtxtEndDate = New DevExpress.XtraEditors.DateEdit()
        Me.dtxtStartDate = New DevExpress.XtraEditors.DateEdit()
        Me.lblProductName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtProductName = New DevExpress.XtraEditors.TextEdit()
        Me.lblProductCode = New DevExpress.XtraEditors.LabelControl()
        Me.leProductCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblEndDate = New DevExpress.XtraEditors.LabelControl()
        Me.lblRemarks = New DevExpress.XtraEditors.LabelControl()
        Me.lblApprovedBy = New DevExpress.XtraEditors.LabelControl()
        Me.lblStartDate = New DevExpress.XtraEditors.LabelControl()
        Me.lblSubProductName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtRemarks = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtApprovedBy = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSubProductName = New DevExpress.XtraEditors.TextEdit()
        Me.lblSubProductCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtSubProductcode = New DevExpress.XtraEditors.TextEdit()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.imgSubProductMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConSubProduct = New DevExpress.XtraGrid.GridControl()
        Me.grVwSubProduct = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CSUBPRODUCTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSUBPRODUCTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CPRODUCTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CPRODUCTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DSTARTDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DENDDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CAPPROVEDBY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSubProductDetails.SuspendLayout()
        CType(Me.dtxtEndDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtEndDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProductName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leProductCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemarks.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtApprovedBy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSubProductName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSubProductcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSubProductMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConSubProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwSubProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("VNI-Times", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("VNI-Times", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("VNI-Times", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("VNI-Times", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("VNI-Times", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("VNI-Times", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("VNI-Times", 9.0!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("VNI-Times", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("VNI-Times", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("VNI-Times", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("VNI-Times", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("VNI-Times", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'GrpSubProductDetails
        '
        Me.GrpSubProductDetails.Appearance.Font = New System.Drawing.Font("VNI-Times", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.Appearance.Options.UseFont = True
        Me.GrpSubProductDetails.AppearanceCaption.Font = New System.Drawing.Font("VNI-Times", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpSubProductDetails.Controls.Add(Me.DNFillDisplay)
        Me.GrpSubProductDetails.Controls.Add(Me.dtxtEndDate)
        Me.GrpSubProductDetails.Controls.Add(Me.dtxtStartDate)
        Me.GrpSubProductDetails.Controls.Add(Me.lblProductName)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtProductName)
        Me.GrpSubProductDetails.Controls.Add(Me.lblProductCode)
        Me.GrpSubProductDetails.Controls.Add(Me.leProductCode)
        Me.GrpSubProductDetails.Controls.Add(Me.lblEndDate)
        Me.GrpSubProductDetails.Controls.Add(Me.lblRemarks)
        Me.GrpSubProductDetails.Controls.Add(Me.lblApprovedBy)
        Me.GrpSubProductDetails.Controls.Add(Me.lblStartDate)
        Me.GrpSubProductDetails.Controls.Add(Me.lblSubProductName)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtRemarks)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtApprovedBy)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtSubProductName)
        Me.GrpSubProductDetails.Controls.Add(Me.lblSubProductCode)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtSubProductcode)
        Me.GrpSubProductDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpSubProductDetails.Location = New System.Drawing.Point(2, 2)
        Me.GrpSubProductDetails.Name = "GB01"
        Me.GrpSubProductDetails.Size = New System.Drawing.Size(540, 227)
        Me.GrpSubProductDetails.TabIndex = 0
        Me.GrpSubProductDetails.Text = "Thông tin chương trình - Sản phẩm"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("VNI-Times", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(274, -2)
        Me.DNFillDisplay.Name = "DN01"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 22)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "Danh mục {0}/{1}"
        '
        'dtxtEndDate
        '
        Me.dtxtEndDate.AllowDrop = True
        Me.dtxtEndDate.EditValue = New Date(2009, 12, 1, 18, 48, 4, 296)
        Me.dtxtEndDate.EnterMoveNextControl = True
        Me.dtxtEndDate.Location = New System.Drawing.Point(136, 150)
        Me.dtxtEndDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtxtEndDate.Name = "dtxtEndDate"
        Me.dtxtEndDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtEndDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtEndDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtEndDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtEndDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtEndDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtEndDate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtxtEndDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtEndDate.Size = New System.Drawing.Size(99, 22)
        Me.dtxtEndDate.StyleController = Me.stccTextController
        Me.dtxtEndDate.TabIndex = 13
        '
        'dtxtStartDate
        '
        Me.dtxtStartDate.AllowDrop = True
        Me.dtxtStartDate.EditValue = New Date(2009, 12, 1, 18, 48, 4, 296)
        Me.dtxtStartDate.EnterMoveNextControl = True
        Me.dtxtStartDate.Location = New System.Drawing.Point(136, 125)
        Me.dtxtStartDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtxtStartDate.Name = "dtxtStartDate"
        Me.dtxtStartDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtStartDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtStartDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtStartDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtStartDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtStartDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtStartDate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtxtStartDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtStartDate.Size = New System.Drawing.Size(99, 22)
        Me.dtxtStartDate.StyleController = Me.stccTextController
        Me.dtxtStartDate.TabIndex = 12
        '
        'lblProductName
        '
        Me.lblProductName.Location = New System.Drawing.Point(12, 101)
        Me.lblProductName.Name = "LB03"
        Me.lblProductName.Size = New System.Drawing.Size(85, 16)
        Me.lblProductName.StyleController = Me.stccLabelController
        Me.lblProductName.TabIndex = 3
        Me.lblProductName.Text = "Tên sản phẩm"
        '
        'ctxtProductName
        '
        Me.ctxtProductName.EnterMoveNextControl = True
        Me.ctxtProductName.Location = New System.Drawing.Point(136, 100)
        Me.ctxtProductName.Name = "txtCPRODUCTNAME"
        Me.ctxtProductName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtProductName.Properties.MaxLength = 15
        Me.ctxtProductName.Size = New System.Drawing.Size(246, 22)
        Me.ctxtProductName.StyleController = Me.stccTextController
        Me.ctxtProductName.TabIndex = 11
        '
        'lblProductCode
        '
        Me.lblProductCode.Location = New System.Drawing.Point(12, 76)
        Me.lblProductCode.Name = "LB02"
        Me.lblProductCode.Size = New System.Drawing.Size(80, 16)
        Me.lblProductCode.StyleController = Me.stccLabelController
        Me.lblProductCode.TabIndex = 2
        Me.lblProductCode.Text = "Mã sản phẩm"
        '
        'leProductCode
        '
        Me.leProductCode.EnterMoveNextControl = True
        Me.leProductCode.Location = New System.Drawing.Point(136, 75)
        Me.leProductCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leProductCode.Name = "UP17"
        Me.leProductCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leProductCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CPRODUCTCODE", "Mã", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CPRODUCTNAME", "Tên sản phẩm", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leProductCode.Properties.DisplayMember = "CPRODUCTCODE"
        Me.leProductCode.Properties.MaxLength = 6
        Me.leProductCode.Properties.NullText = ""
        Me.leProductCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leProductCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leProductCode.Size = New System.Drawing.Size(99, 22)
        Me.leProductCode.StyleController = Me.stccTextController
        Me.leProductCode.TabIndex = 10
        '
        'lblEndDate
        '
        Me.lblEndDate.Location = New System.Drawing.Point(12, 151)
        Me.lblEndDate.Name = "LB09"
        Me.lblEndDate.Size = New System.Drawing.Size(56, 16)
        Me.lblEndDate.StyleController = Me.stccLabelController
        Me.lblEndDate.TabIndex = 5
        Me.lblEndDate.Text = "Ngày kết"
        '
        'lblRemarks
        '
        Me.lblRemarks.Location = New System.Drawing.Point(12, 201)
        Me.lblRemarks.Name = "LB06"
        Me.lblRemarks.Size = New System.Drawing.Size(53, 16)
        Me.lblRemarks.StyleController = Me.stccLabelController
        Me.lblRemarks.TabIndex = 7
        Me.lblRemarks.Text = "Ghi chú"
        '
        'lblApprovedBy
        '
        Me.lblApprovedBy.Location = New System.Drawing.Point(12, 176)
        Me.lblApprovedBy.Name = "LB07"
        Me.lblApprovedBy.Size = New System.Drawing.Size(72, 16)
        Me.lblApprovedBy.StyleController = Me.stccLabelController
        Me.lblApprovedBy.TabIndex = 6
        Me.lblApprovedBy.Text = "Người duyệt"
        '
        'lblStartDate
        '
        Me.lblStartDate.Location = New System.Drawing.Point(12, 126)
        Me.lblStartDate.Name = "LB08"
        Me.lblStartDate.Size = New System.Drawing.Size(63, 16)
        Me.lblStartDate.StyleController = Me.stccLabelController
        Me.lblStartDate.TabIndex = 4
        Me.lblStartDate.Text = "Ngày áp dụng"
        '
        'lblSubProductName
        '
        Me.lblSubProductName.Location = New System.Drawing.Point(12, 51)
        Me.lblSubProductName.Name = "LB05"
        Me.lblSubProductName.Size = New System.Drawing.Size(113, 16)
        Me.lblSubProductName.StyleController = Me.stccLabelController
        Me.lblSubProductName.TabIndex = 1
        Me.lblSubProductName.Text = "Tên chương trình"
        '
        'ctxtRemarks
        '
        Me.ctxtRemarks.EnterMoveNextControl = True
        Me.ctxtRemarks.Location = New System.Drawing.Point(136, 200)
        Me.ctxtRemarks.Name = "txtCREMARKS"
        Me.ctxtRemarks.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemarks.Properties.MaxLength = 100
        Me.ctxtRemarks.Size = New System.Drawing.Size(246, 22)
        Me.ctxtRemarks.StyleController = Me.stccTextController
        Me.ctxtRemarks.TabIndex = 15
        '
        'ctxtApprovedBy
        '
        Me.ctxtApprovedBy.EnterMoveNextControl = True
        Me.ctxtApprovedBy.Location = New System.Drawing.Point(136, 175)
        Me.ctxtApprovedBy.Name = "txtCAPPROVEDBY"
        Me.ctxtApprovedBy.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtApprovedBy.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtApprovedBy.Properties.MaxLength = 30
        Me.ctxtApprovedBy.Size = New System.Drawing.Size(246, 22)
        Me.ctxtApprovedBy.StyleController = Me.stccTextController
        Me.ctxtApprovedBy.TabIndex = 14
        '
        'ctxtSubProductName
        '
        Me.ctxtSubProductName.EnterMoveNextControl = True
        Me.ctxtSubProductName.Location = New System.Drawing.Point(136, 50)
        Me.ctxtSubProductName.Name = "txtCSUBPRODUCTNAME"
        Me.ctxtSubProductName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSubProductName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtSubProductName.Properties.MaxLength = 50
        Me.ctxtSubProductName.Size = New System.Drawing.Size(246, 22)
        Me.ctxtSubProductName.StyleController = Me.stccTextController
        Me.ctxtSubProductName.TabIndex = 9
        Me.ctxtSubProductName.Tag = "CNTRANS"
        '
        'lblSubProductCode
        '
        Me.lblSubProductCode.Location = New System.Drawing.Point(12, 26)
        Me.lblSubProductCode.Name = "LB04"
        Me.lblSubProductCode.Size = New System.Drawing.Size(108, 16)
        Me.lblSubProductCode.StyleController = Me.stccLabelController
        Me.lblSubProductCode.TabIndex = 0
        Me.lblSubProductCode.Text = "Mã chương trình"
        '
        'ctxtSubProductcode
        '
        Me.ctxtSubProductcode.EnterMoveNextControl = True
        Me.ctxtSubProductcode.Location = New System.Drawing.Point(136, 25)
        Me.ctxtSubProductcode.Name = "txtCSUBPRODUCTCODE"
        Me.ctxtSubProductcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSubProductcode.Properties.MaxLength = 6
        Me.ctxtSubProductcode.Size = New System.Drawing.Size(99, 22)
        Me.ctxtSubProductcode.StyleController = Me.stccTextController
        Me.ctxtSubProductcode.TabIndex = 8
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 415)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(544, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 415)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 444)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(544, 0)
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
        Me.brMainMenu.Images = Me.imgSubProductMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("VNI-Times", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(544, 29)
        '
        'imgSubProductMaster
        '
        Me.imgSubProductMaster.ImageStream = CType(resources.GetObject("imgSubProductMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgSubProductMaster.Images.SetKeyName(0, "add.gif")
        Me.imgSubProductMaster.Images.SetKeyName(1, "edit.gif")
        Me.imgSubProductMaster.Images.SetKeyName(2, "delete.gif")
        Me.imgSubProductMaster.Images.SetKeyName(3, "first.gif")
        Me.imgSubProductMaster.Images.SetKeyName(4, "last.gif")
        Me.imgSubProductMaster.Images.SetKeyName(5, "save.gif")
        Me.imgSubProductMaster.Images.SetKeyName(6, "cancel.gif")
        Me.imgSubProductMaster.Images.SetKeyName(7, "close.gif")
        Me.imgSubProductMaster.Images.SetKeyName(8, "previous.gif")
        Me.imgSubProductMaster.Images.SetKeyName(9, "next.gif")
        Me.imgSubProductMaster.Images.SetKeyName(10, "print.gif")
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.BottomCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.GrpSubProductDetails)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlHeader.Name = "PN00"
        Me.pnlHeader.Size = New System.Drawing.Size(544, 231)
        Me.pnlHeader.TabIndex = 220
        '
        'grConSubProduct
        '
        Me.grConSubProduct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConSubProduct.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSubProduct.Location = New System.Drawing.Point(0, 260)
        Me.grConSubProduct.MainView = Me.grVwSubProduct
        Me.grConSubProduct.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSubProduct.MenuManager = Me.brMainMenu
        Me.grConSubProduct.Name = "SUBPRODUCT"
        Me.grConSubProduct.Size = New System.Drawing.Size(544, 184)
        Me.grConSubProduct.TabIndex = 222
        Me.grConSubProduct.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwSubProduct, Me.GridView2})
        '
        'grVwSubProduct
        '
        Me.grVwSubProduct.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwSubProduct.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwSubProduct.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwSubProduct.ColumnPanelRowHeight = 20
        Me.grVwSubProduct.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CSUBPRODUCTCODE, Me.CSUBPRODUCTNAME, Me.CPRODUCTCODE, Me.CPRODUCTNAME, Me.DSTARTDATE, Me.DENDDATE, Me.CAPPROVEDBY})
        Me.grVwSubProduct.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwSubProduct.GridControl = Me.grConSubProduct
        Me.grVwSubProduct.Name = "grVwSubProduct"
        Me.grVwSubProduct.OptionsCustomization.AllowColumnMoving = False
        Me.grVwSubProduct.OptionsCustomization.AllowColumnResizing = False
        Me.grVwSubProduct.OptionsCustomization.AllowGroup = False
        Me.grVwSubProduct.OptionsDetail.AutoZoomDetail = True
        Me.grVwSubProduct.OptionsMenu.EnableColumnMenu = False
        Me.grVwSubProduct.OptionsView.ColumnAutoWidth = False
        Me.grVwSubProduct.OptionsView.RowAutoHeight = True
        Me.grVwSubProduct.OptionsView.ShowAutoFilterRow = True
        Me.grVwSubProduct.OptionsView.ShowGroupPanel = False
        '
        'CSUBPRODUCTCODE
        '
        Me.CSUBPRODUCTCODE.Caption = "Mã chương trình"
        Me.CSUBPRODUCTCODE.FieldName = "CSUBPRODUCTCODE"
        Me.CSUBPRODUCTCODE.Name = "CSUBPRODUCTCODE"
        Me.CSUBPRODUCTCODE.OptionsFilter.AllowFilter = False
        Me.CSUBPRODUCTCODE.Visible = True
        Me.CSUBPRODUCTCODE.VisibleIndex = 0
        Me.CSUBPRODUCTCODE.Width = 60
        '
        'CSUBPRODUCTNAME
        '
        Me.CSUBPRODUCTNAME.Caption = "Tên chương trình"
        Me.CSUBPRODUCTNAME.FieldName = "CSUBPRODUCTNAME"
        Me.CSUBPRODUCTNAME.Name = "CSUBPRODUCTNAME"
        Me.CSUBPRODUCTNAME.OptionsFilter.AllowFilter = False
        Me.CSUBPRODUCTNAME.Visible = True
        Me.CSUBPRODUCTNAME.VisibleIndex = 1
        Me.CSUBPRODUCTNAME.Width = 110
        '
        'CPRODUCTCODE
        '
        Me.CPRODUCTCODE.Caption = "Mã sản phẩm"
        Me.CPRODUCTCODE.FieldName = "CPRODUCTCODE"
        Me.CPRODUCTCODE.Name = "CPRODUCTCODE"
        Me.CPRODUCTCODE.OptionsFilter.AllowFilter = False
        Me.CPRODUCTCODE.Visible = True
        Me.CPRODUCTCODE.VisibleIndex = 2
        Me.CPRODUCTCODE.Width = 60
        '
        'CPRODUCTNAME
        '
        Me.CPRODUCTNAME.Caption = "Tên sản phẩm"
        Me.CPRODUCTNAME.FieldName = "CPRODUCTNAME"
        Me.CPRODUCTNAME.Name = "CPRODUCTNAME"
        Me.CPRODUCTNAME.OptionsFilter.AllowFilter = False
        Me.CPRODUCTNAME.Visible = True
        Me.CPRODUCTNAME.VisibleIndex = 3
        Me.CPRODUCTNAME.Width = 110
        '
        'DSTARTDATE
        '
        Me.DSTARTDATE.Caption = "Ngày áp dụng"
        Me.DSTARTDATE.FieldName = "DSTARTDATE"
        Me.DSTARTDATE.Name = "DSTARTDATE"
        Me.DSTARTDATE.OptionsFilter.AllowFilter = False
        Me.DSTARTDATE.Visible = True
        Me.DSTARTDATE.VisibleIndex = 4
        Me.DSTARTDATE.Width = 60
        '
        'DENDDATE
        '
        Me.DENDDATE.Caption = "Ngày kết"
        Me.DENDDATE.FieldName = "DENDDATE"
        Me.DENDDATE.Name = "DENDDATE"
        Me.DENDDATE.OptionsFilter.AllowFilter = False
        Me.DENDDATE.Visible = True
        Me.DENDDATE.VisibleIndex = 5
        Me.DENDDATE.Width = 60
        '
        'CAPPROVEDBY
        '
        Me.CAPPROVEDBY.Caption = "Người duyệt"
        Me.CAPPROVEDBY.FieldName = "CAPPROVEDBY"
        Me.CAPPROVEDBY.Name = "CAPPROVEDBY"
        Me.CAPPROVEDBY.OptionsFilter.AllowFilter = False
        Me.CAPPROVEDBY.Visible = True
        Me.CAPPROVEDBY.VisibleIndex = 6
        Me.CAPPROVEDBY.Width = 50
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConSubProduct
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'FrmSubProductMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 444)
        Me.Controls.Add(Me.grConSubProduct)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmSubProductMaster"
        Me.Text = "Khai báo chương trình nguồn thưởng"
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSubProductDetails.ResumeLayout(False)
        Me.GrpSubProductDetails.PerformLayout()
        CType(Me.dtxtEndDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtEndDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtStartDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProductName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leProductCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemarks.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtApprovedBy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSubProductName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSubProductcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSubProductMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConSubProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwSubProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
