<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmidbicitymast
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    'Windows 窗体设计器所必需的

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmidbicitymast))
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grConNORBENOCityMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwNORBENOCityMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCITYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCITYNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CREGIONCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CREGIONNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgNORBENOCityMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtNORBENOCityCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblNORBENOCitycode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNORBENOCityName = New DevExpress.XtraEditors.TextEdit()
        Me.lblNORBENORegionCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblNORBENOCityName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNORBENORegionName = New DevExpress.XtraEditors.TextEdit()
        Me.GrpUtiCityMaster = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.leNORBENORegionCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.pnlDetail = New DevExpress.XtraEditors.PanelControl()
        Me.pnlGrid = New DevExpress.XtraEditors.PanelControl()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConNORBENOCityMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwNORBENOCityMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNORBENOCityMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNORBENOCityCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNORBENOCityName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNORBENORegionName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpUtiCityMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpUtiCityMaster.SuspendLayout()
        CType(Me.leNORBENORegionCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDetail.SuspendLayout()
        CType(Me.pnlGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConNORBENOCityMaster
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'grConNORBENOCityMaster
        '
        Me.grConNORBENOCityMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConNORBENOCityMaster.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNORBENOCityMaster.Location = New System.Drawing.Point(2, 2)
        Me.grConNORBENOCityMaster.MainView = Me.grVwNORBENOCityMaster
        Me.grConNORBENOCityMaster.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNORBENOCityMaster.MenuManager = Me.brMainMenu
        Me.grConNORBENOCityMaster.Name = "grConNORBENOCityMaster"
        Me.grConNORBENOCityMaster.Size = New System.Drawing.Size(443, 233)
        Me.grConNORBENOCityMaster.TabIndex = 220
        Me.grConNORBENOCityMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwNORBENOCityMaster, Me.GridView2})
        '
        'grVwNORBENOCityMaster
        '
        Me.grVwNORBENOCityMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwNORBENOCityMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwNORBENOCityMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwNORBENOCityMaster.ColumnPanelRowHeight = 40
        Me.grVwNORBENOCityMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCITYCODE, Me.CCITYNAME, Me.CREGIONCODE, Me.CREGIONNAME})
        Me.grVwNORBENOCityMaster.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwNORBENOCityMaster.GridControl = Me.grConNORBENOCityMaster
        Me.grVwNORBENOCityMaster.Name = "grVwNORBENOCityMaster"
        Me.grVwNORBENOCityMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwNORBENOCityMaster.OptionsCustomization.AllowColumnResizing = False
        Me.grVwNORBENOCityMaster.OptionsCustomization.AllowGroup = False
        Me.grVwNORBENOCityMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwNORBENOCityMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwNORBENOCityMaster.OptionsView.RowAutoHeight = True
        Me.grVwNORBENOCityMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwNORBENOCityMaster.OptionsView.ShowGroupPanel = False
        '
        'CCITYCODE
        '
        Me.CCITYCODE.Caption = "City Code"
        Me.CCITYCODE.FieldName = "CCITYCODE"
        Me.CCITYCODE.Name = "CCITYCODE"
        Me.CCITYCODE.OptionsFilter.AllowFilter = False
        Me.CCITYCODE.Visible = True
        Me.CCITYCODE.VisibleIndex = 0
        Me.CCITYCODE.Width = 91
        '
        'CCITYNAME
        '
        Me.CCITYNAME.Caption = "City Name"
        Me.CCITYNAME.FieldName = "CCITYNAME"
        Me.CCITYNAME.Name = "CCITYNAME"
        Me.CCITYNAME.OptionsFilter.AllowFilter = False
        Me.CCITYNAME.Visible = True
        Me.CCITYNAME.VisibleIndex = 1
        Me.CCITYNAME.Width = 134
        '
        'CREGIONCODE
        '
        Me.CREGIONCODE.AppearanceCell.Options.UseTextOptions = True
        Me.CREGIONCODE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CREGIONCODE.Caption = "Region Code"
        Me.CREGIONCODE.FieldName = "CREGIONCODE"
        Me.CREGIONCODE.Name = "CREGIONCODE"
        Me.CREGIONCODE.OptionsFilter.AllowFilter = False
        Me.CREGIONCODE.Visible = True
        Me.CREGIONCODE.VisibleIndex = 2
        Me.CREGIONCODE.Width = 74
        '
        'CREGIONNAME
        '
        Me.CREGIONNAME.Caption = "Region Name"
        Me.CREGIONNAME.FieldName = "CREGIONNAME"
        Me.CREGIONNAME.Name = "CREGIONNAME"
        Me.CREGIONNAME.OptionsFilter.AllowFilter = False
        Me.CREGIONNAME.Visible = True
        Me.CREGIONNAME.VisibleIndex = 3
        Me.CREGIONNAME.Width = 141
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
        Me.brMainMenu.Images = Me.imgNORBENOCityMaster
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.BarStaticItem})
        Me.brMainMenu.MaxItemId = 5
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Bar1.Text = "NORBENO-City Master"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(447, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 374)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(447, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 345)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(447, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 345)
        '
        'imgNORBENOCityMaster
        '
        Me.imgNORBENOCityMaster.ImageStream = CType(resources.GetObject("imgNORBENOCityMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgNORBENOCityMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgNORBENOCityMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgNORBENOCityMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgNORBENOCityMaster.Images.SetKeyName(3, "SAVE.png")
        Me.imgNORBENOCityMaster.Images.SetKeyName(4, "SEARCH.png")
        Me.imgNORBENOCityMaster.Images.SetKeyName(5, "LD_Browse.png")
        Me.imgNORBENOCityMaster.Images.SetKeyName(6, "LD_EXCEL.png")
        Me.imgNORBENOCityMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.imgNORBENOCityMaster.Images.SetKeyName(8, "PRINTER.png")
        Me.imgNORBENOCityMaster.Images.SetKeyName(9, "NEW EXCEL 24 1.png")
        Me.imgNORBENOCityMaster.Images.SetKeyName(10, "REFRESH.png")
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarStaticItem
        '
        Me.BarStaticItem.Caption = "BarStaticItem"
        Me.BarStaticItem.Id = 4
        Me.BarStaticItem.Name = "BarStaticItem"
        '
        'ToolTipController
        '
        Me.ToolTipController.ImageList = Me.imgNORBENOCityMaster
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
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
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'ctxtNORBENOCityCode
        '
        Me.ctxtNORBENOCityCode.EnterMoveNextControl = True
        Me.ctxtNORBENOCityCode.Location = New System.Drawing.Point(94, 25)
        Me.ctxtNORBENOCityCode.Name = "ctxtNORBENOCityCode"
        Me.ctxtNORBENOCityCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNORBENOCityCode.Properties.MaxLength = 5
        Me.ctxtNORBENOCityCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtNORBENOCityCode.Size = New System.Drawing.Size(99, 22)
        Me.ctxtNORBENOCityCode.StyleController = Me.stccTextController
        Me.ctxtNORBENOCityCode.TabIndex = 0
        '
        'lblNORBENOCitycode
        '
        Me.lblNORBENOCitycode.Location = New System.Drawing.Point(12, 29)
        Me.lblNORBENOCitycode.Name = "lblNORBENOCitycode"
        Me.lblNORBENOCitycode.Size = New System.Drawing.Size(58, 16)
        Me.lblNORBENOCitycode.StyleController = Me.stccLabelController
        Me.lblNORBENOCitycode.TabIndex = 1
        Me.lblNORBENOCitycode.Text = "City Code"
        '
        'ctxtNORBENOCityName
        '
        Me.ctxtNORBENOCityName.EnterMoveNextControl = True
        Me.ctxtNORBENOCityName.Location = New System.Drawing.Point(94, 50)
        Me.ctxtNORBENOCityName.Name = "ctxtNORBENOCityName"
        Me.ctxtNORBENOCityName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNORBENOCityName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtNORBENOCityName.Properties.MaxLength = 20
        Me.ctxtNORBENOCityName.Size = New System.Drawing.Size(300, 22)
        Me.ctxtNORBENOCityName.StyleController = Me.stccTextController
        Me.ctxtNORBENOCityName.TabIndex = 4
        Me.ctxtNORBENOCityName.Tag = "First Name"
        '
        'lblNORBENORegionCode
        '
        Me.lblNORBENORegionCode.Location = New System.Drawing.Point(12, 79)
        Me.lblNORBENORegionCode.Name = "lblNORBENORegionCode"
        Me.lblNORBENORegionCode.Size = New System.Drawing.Size(75, 16)
        Me.lblNORBENORegionCode.StyleController = Me.stccLabelController
        Me.lblNORBENORegionCode.TabIndex = 3
        Me.lblNORBENORegionCode.Text = "Region Code"
        '
        'lblNORBENOCityName
        '
        Me.lblNORBENOCityName.Location = New System.Drawing.Point(12, 54)
        Me.lblNORBENOCityName.Name = "lblNORBENOCityName"
        Me.lblNORBENOCityName.Size = New System.Drawing.Size(63, 16)
        Me.lblNORBENOCityName.StyleController = Me.stccLabelController
        Me.lblNORBENOCityName.TabIndex = 2
        Me.lblNORBENOCityName.Text = "City Name"
        '
        'ctxtNORBENORegionName
        '
        Me.ctxtNORBENORegionName.EnterMoveNextControl = True
        Me.ctxtNORBENORegionName.Location = New System.Drawing.Point(197, 75)
        Me.ctxtNORBENORegionName.Name = "ctxtNORBENORegionName"
        Me.ctxtNORBENORegionName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNORBENORegionName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtNORBENORegionName.Properties.MaxLength = 30
        Me.ctxtNORBENORegionName.Size = New System.Drawing.Size(197, 22)
        Me.ctxtNORBENORegionName.StyleController = Me.stccTextController
        Me.ctxtNORBENORegionName.TabIndex = 6
        '
        'GrpUtiCityMaster
        '
        Me.GrpUtiCityMaster.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpUtiCityMaster.Appearance.Options.UseFont = True
        Me.GrpUtiCityMaster.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpUtiCityMaster.AppearanceCaption.Options.UseFont = True
        Me.GrpUtiCityMaster.Controls.Add(Me.DNFillDisplay)
        Me.GrpUtiCityMaster.Controls.Add(Me.leNORBENORegionCode)
        Me.GrpUtiCityMaster.Controls.Add(Me.ctxtNORBENORegionName)
        Me.GrpUtiCityMaster.Controls.Add(Me.lblNORBENOCityName)
        Me.GrpUtiCityMaster.Controls.Add(Me.lblNORBENORegionCode)
        Me.GrpUtiCityMaster.Controls.Add(Me.ctxtNORBENOCityName)
        Me.GrpUtiCityMaster.Controls.Add(Me.lblNORBENOCitycode)
        Me.GrpUtiCityMaster.Controls.Add(Me.ctxtNORBENOCityCode)
        Me.GrpUtiCityMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpUtiCityMaster.Location = New System.Drawing.Point(2, 2)
        Me.GrpUtiCityMaster.Name = "GrpUtiCityMaster"
        Me.GrpUtiCityMaster.Size = New System.Drawing.Size(443, 104)
        Me.GrpUtiCityMaster.TabIndex = 0
        Me.GrpUtiCityMaster.Text = "Main Details"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(262, 0)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 22)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 233
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'leNORBENORegionCode
        '
        Me.leNORBENORegionCode.EnterMoveNextControl = True
        Me.leNORBENORegionCode.Location = New System.Drawing.Point(94, 75)
        Me.leNORBENORegionCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leNORBENORegionCode.Name = "leNORBENORegionCode"
        Me.leNORBENORegionCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNORBENORegionCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CREGIONCODE", "Code", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CREGIONNAME", "Region Name", 300, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leNORBENORegionCode.Properties.DisplayMember = "CREGIONCODE"
        Me.leNORBENORegionCode.Properties.NullText = " "
        Me.leNORBENORegionCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leNORBENORegionCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leNORBENORegionCode.Size = New System.Drawing.Size(99, 22)
        Me.leNORBENORegionCode.StyleController = Me.stccTextController
        Me.leNORBENORegionCode.TabIndex = 5
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.GrpUtiCityMaster)
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDetail.Location = New System.Drawing.Point(0, 29)
        Me.pnlDetail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(447, 108)
        Me.pnlDetail.TabIndex = 221
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.grConNORBENOCityMaster)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(0, 137)
        Me.pnlGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(447, 237)
        Me.pnlGrid.TabIndex = 222
        '
        'frmidbicitymast
        '
        Me.AllowMdiBar = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 374)
        Me.Controls.Add(Me.pnlGrid)
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmidbicitymast"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "NORBENO CITY MASTER"
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConNORBENOCityMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwNORBENOCityMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgNORBENOCityMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNORBENOCityCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNORBENOCityName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNORBENORegionName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpUtiCityMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpUtiCityMaster.ResumeLayout(False)
        Me.GrpUtiCityMaster.PerformLayout()
        CType(Me.leNORBENORegionCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDetail.ResumeLayout(False)
        CType(Me.pnlGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGrid.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgNORBENOCityMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grConNORBENOCityMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grVwNORBENOCityMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CCITYCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCITYNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CREGIONCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CREGIONNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents GrpUtiCityMaster As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtNORBENORegionName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblNORBENOCityName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNORBENORegionCode As DevExpress.XtraEditors.LabelControl
    Private WithEvents ctxtNORBENOCityName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblNORBENOCitycode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtNORBENOCityCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pnlGrid As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlDetail As DevExpress.XtraEditors.PanelControl
    Friend WithEvents BarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents leNORBENORegionCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
End Class
