<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmidbiagentcatagmast
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmidbiagentcatagmast))
        Me.GrpAgentMaster = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblRemark = New DevExpress.XtraEditors.LabelControl()
        Me.lblName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAgentCatgRemark = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtAgentCatgName = New DevExpress.XtraEditors.TextEdit()
        Me.lblCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAgentCatgCode = New DevExpress.XtraEditors.TextEdit()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgAgentCategoryMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConNORBENOAgentCategory = New DevExpress.XtraGrid.GridControl()
        Me.grVwNORBENOAgentCategory = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CAGENTCATGCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CAGENTCATGNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CAGENTCATGREMARK = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GrpAgentMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpAgentMaster.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAgentCatgRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAgentCatgName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAgentCatgCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgAgentCategoryMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConNORBENOAgentCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwNORBENOAgentCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpAgentMaster
        '
        Me.GrpAgentMaster.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAgentMaster.Appearance.Options.UseFont = True
        Me.GrpAgentMaster.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAgentMaster.AppearanceCaption.Options.UseFont = True
        Me.GrpAgentMaster.Controls.Add(Me.DNFillDisplay)
        Me.GrpAgentMaster.Controls.Add(Me.lblRemark)
        Me.GrpAgentMaster.Controls.Add(Me.lblName)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtAgentCatgRemark)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtAgentCatgName)
        Me.GrpAgentMaster.Controls.Add(Me.lblCode)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtAgentCatgCode)
        Me.GrpAgentMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpAgentMaster.Location = New System.Drawing.Point(2, 2)
        Me.GrpAgentMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpAgentMaster.Name = "GrpAgentMaster"
        Me.GrpAgentMaster.Size = New System.Drawing.Size(539, 110)
        Me.GrpAgentMaster.TabIndex = 6
        Me.GrpAgentMaster.Text = "NORBENO Agent Category Details"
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(326, -2)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(211, 25)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.TextLocation = CType(3, DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'lblRemark
        '
        Me.lblRemark.Location = New System.Drawing.Point(8, 79)
        Me.lblRemark.Margin = New System.Windows.Forms.Padding(4)
        Me.lblRemark.Name = "lblRemark"
        Me.lblRemark.Size = New System.Drawing.Size(53, 18)
        Me.lblRemark.StyleController = Me.stccLabelController
        Me.lblRemark.TabIndex = 191
        Me.lblRemark.Text = "Remark"
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(8, 54)
        Me.lblName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(76, 18)
        Me.lblName.StyleController = Me.stccLabelController
        Me.lblName.TabIndex = 190
        Me.lblName.Text = "Description"
        '
        'ctxtAgentCatgRemark
        '
        Me.ctxtAgentCatgRemark.EnterMoveNextControl = True
        Me.ctxtAgentCatgRemark.Location = New System.Drawing.Point(91, 79)
        Me.ctxtAgentCatgRemark.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAgentCatgRemark.Name = "ctxtAgentCatgRemark"
        Me.ctxtAgentCatgRemark.Properties.AutoHeight = False
        Me.ctxtAgentCatgRemark.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAgentCatgRemark.Properties.MaxLength = 100
        Me.ctxtAgentCatgRemark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtAgentCatgRemark.Size = New System.Drawing.Size(363, 23)
        Me.ctxtAgentCatgRemark.StyleController = Me.stccTextController
        Me.ctxtAgentCatgRemark.TabIndex = 2
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ctxtAgentCatgName
        '
        Me.ctxtAgentCatgName.EnterMoveNextControl = True
        Me.ctxtAgentCatgName.Location = New System.Drawing.Point(91, 54)
        Me.ctxtAgentCatgName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAgentCatgName.Name = "ctxtAgentCatgName"
        Me.ctxtAgentCatgName.Properties.AutoHeight = False
        Me.ctxtAgentCatgName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAgentCatgName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAgentCatgName.Properties.MaxLength = 100
        Me.ctxtAgentCatgName.Size = New System.Drawing.Size(363, 23)
        Me.ctxtAgentCatgName.StyleController = Me.stccTextController
        Me.ctxtAgentCatgName.TabIndex = 1
        Me.ctxtAgentCatgName.Tag = "First Name"
        '
        'lblCode
        '
        Me.lblCode.Location = New System.Drawing.Point(8, 29)
        Me.lblCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(32, 18)
        Me.lblCode.StyleController = Me.stccLabelController
        Me.lblCode.TabIndex = 0
        Me.lblCode.Text = "Code"
        '
        'ctxtAgentCatgCode
        '
        Me.ctxtAgentCatgCode.EnterMoveNextControl = True
        Me.ctxtAgentCatgCode.Location = New System.Drawing.Point(91, 29)
        Me.ctxtAgentCatgCode.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAgentCatgCode.Name = "ctxtAgentCatgCode"
        Me.ctxtAgentCatgCode.Properties.AutoHeight = False
        Me.ctxtAgentCatgCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAgentCatgCode.Properties.MaxLength = 10
        Me.ctxtAgentCatgCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtAgentCatgCode.Size = New System.Drawing.Size(120, 23)
        Me.ctxtAgentCatgCode.StyleController = Me.stccTextController
        Me.ctxtAgentCatgCode.TabIndex = 0
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = CType(2, DevExpress.XtraEditors.DXErrorProvider.ValidationMode)
        '
        'imgAgentCategoryMaster
        '
        Me.imgAgentCategoryMaster.ImageStream = CType(resources.GetObject("imgAgentCategoryMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgAgentCategoryMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgAgentCategoryMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgAgentCategoryMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgAgentCategoryMaster.Images.SetKeyName(3, "LD_SAVE.png")
        Me.imgAgentCategoryMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgAgentCategoryMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgAgentCategoryMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgAgentCategoryMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.imgAgentCategoryMaster.Images.SetKeyName(8, "PRINTER.png")
        Me.imgAgentCategoryMaster.Images.SetKeyName(9, "REFRESH.png")
        Me.imgAgentCategoryMaster.Images.SetKeyName(10, "OK.png")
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
        Me.brMainMenu.Images = Me.imgAgentCategoryMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.Appearance.Options.UseFont = True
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
        Me.Bar1.Text = "UTI-City Master "
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(543, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 412)
        Me.barDockControlBottom.Size = New System.Drawing.Size(543, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 383)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(543, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 383)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = CType(11, DevExpress.Utils.ToolTipLocation)
        Me.ToolTipController.ToolTipType = CType(1, DevExpress.Utils.ToolTipType)
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.GrpAgentMaster)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(543, 114)
        Me.pnlHeader.TabIndex = 7
        '
        'grConNORBENOAgentCategory
        '
        Me.grConNORBENOAgentCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConNORBENOAgentCategory.Location = New System.Drawing.Point(0, 143)
        Me.grConNORBENOAgentCategory.MainView = Me.grVwNORBENOAgentCategory
        Me.grConNORBENOAgentCategory.MenuManager = Me.brMainMenu
        Me.grConNORBENOAgentCategory.Name = "grConNORBENOAgentCategory"
        Me.grConNORBENOAgentCategory.Size = New System.Drawing.Size(543, 269)
        Me.grConNORBENOAgentCategory.TabIndex = 221
        Me.grConNORBENOAgentCategory.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwNORBENOAgentCategory})
        '
        'grVwNORBENOAgentCategory
        '
        Me.grVwNORBENOAgentCategory.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwNORBENOAgentCategory.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwNORBENOAgentCategory.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwNORBENOAgentCategory.ColumnPanelRowHeight = 20
        Me.grVwNORBENOAgentCategory.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CAGENTCATGCODE, Me.CAGENTCATGNAME, Me.CAGENTCATGREMARK})
        Me.grVwNORBENOAgentCategory.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwNORBENOAgentCategory.GridControl = Me.grConNORBENOAgentCategory
        Me.grVwNORBENOAgentCategory.Name = "grVwNORBENOAgentCategory"
        Me.grVwNORBENOAgentCategory.OptionsCustomization.AllowColumnMoving = False
        Me.grVwNORBENOAgentCategory.OptionsCustomization.AllowColumnResizing = False
        Me.grVwNORBENOAgentCategory.OptionsCustomization.AllowFilter = False
        Me.grVwNORBENOAgentCategory.OptionsCustomization.AllowGroup = False
        Me.grVwNORBENOAgentCategory.OptionsDetail.AutoZoomDetail = True
        Me.grVwNORBENOAgentCategory.OptionsFilter.AllowFilterEditor = False
        Me.grVwNORBENOAgentCategory.OptionsMenu.EnableColumnMenu = False
        Me.grVwNORBENOAgentCategory.OptionsView.RowAutoHeight = True
        Me.grVwNORBENOAgentCategory.OptionsView.ShowAutoFilterRow = True
        Me.grVwNORBENOAgentCategory.OptionsView.ShowGroupPanel = False
        '
        'CAGENTCATGCODE
        '
        Me.CAGENTCATGCODE.Caption = "Code"
        Me.CAGENTCATGCODE.FieldName = "CAGENTCATGCODE"
        Me.CAGENTCATGCODE.Name = "CAGENTCATGCODE"
        Me.CAGENTCATGCODE.OptionsFilter.AllowFilter = False
        Me.CAGENTCATGCODE.Visible = True
        Me.CAGENTCATGCODE.VisibleIndex = 0
        Me.CAGENTCATGCODE.Width = 80
        '
        'CAGENTCATGNAME
        '
        Me.CAGENTCATGNAME.Caption = "Description"
        Me.CAGENTCATGNAME.FieldName = "CAGENTCATGNAME"
        Me.CAGENTCATGNAME.Name = "CAGENTCATGNAME"
        Me.CAGENTCATGNAME.OptionsFilter.AllowFilter = False
        Me.CAGENTCATGNAME.Visible = True
        Me.CAGENTCATGNAME.VisibleIndex = 1
        Me.CAGENTCATGNAME.Width = 250
        '
        'CAGENTCATGREMARK
        '
        Me.CAGENTCATGREMARK.Caption = "Remark"
        Me.CAGENTCATGREMARK.FieldName = "CAGENTCATGREMARK"
        Me.CAGENTCATGREMARK.Name = "CAGENTCATGREMARK"
        Me.CAGENTCATGREMARK.OptionsFilter.AllowFilter = False
        Me.CAGENTCATGREMARK.Visible = True
        Me.CAGENTCATGREMARK.VisibleIndex = 2
        Me.CAGENTCATGREMARK.Width = 148
        '
        'frmidbiagentcatagmast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(543, 412)
        Me.Controls.Add(Me.grConNORBENOAgentCategory)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmidbiagentcatagmast"
        Me.Text = "NORBENO Agent Category Master"
        CType(Me.GrpAgentMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpAgentMaster.ResumeLayout(False)
        Me.GrpAgentMaster.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAgentCatgRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAgentCatgName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAgentCatgCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgAgentCategoryMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConNORBENOAgentCategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwNORBENOAgentCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpAgentMaster As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblRemark As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAgentCatgRemark As DevExpress.XtraEditors.TextEdit
    Private WithEvents ctxtAgentCatgName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAgentCatgCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgAgentCategoryMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConNORBENOAgentCategory As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwNORBENOAgentCategory As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CAGENTCATGCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CAGENTCATGNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CAGENTCATGREMARK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
End Class
