<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBillCategoryMaster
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBillCategoryMaster))
        Me.GrpSubProductDetails = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtBillCatDesc = New DevExpress.XtraEditors.TextEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgProfileMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtBillCatCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblProfileName = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblProfileCode = New DevExpress.XtraEditors.LabelControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConBillCategory = New DevExpress.XtraGrid.GridControl()
        Me.grVwBillCategory = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CBILLCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CBILLCATEGORY = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSubProductDetails.SuspendLayout()
        CType(Me.ctxtBillCatDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgProfileMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBillCatCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConBillCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwBillCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpSubProductDetails
        '
        Me.GrpSubProductDetails.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.Appearance.Options.UseFont = True
        Me.GrpSubProductDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtBillCatDesc)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtBillCatCode)
        Me.GrpSubProductDetails.Controls.Add(Me.lblProfileName)
        Me.GrpSubProductDetails.Controls.Add(Me.lblProfileCode)
        Me.GrpSubProductDetails.Controls.Add(Me.DNFillDisplay)
        Me.GrpSubProductDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpSubProductDetails.Location = New System.Drawing.Point(2, 2)
        Me.GrpSubProductDetails.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpSubProductDetails.Name = "GrpSubProductDetails"
        Me.GrpSubProductDetails.Size = New System.Drawing.Size(658, 80)
        Me.GrpSubProductDetails.TabIndex = 3
        Me.GrpSubProductDetails.Text = "Main Details"
        '
        'ctxtBillCatDesc
        '
        Me.ctxtBillCatDesc.Location = New System.Drawing.Point(150, 51)
        Me.ctxtBillCatDesc.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtBillCatDesc.MenuManager = Me.brMainMenu
        Me.ctxtBillCatDesc.Name = "ctxtBillCatDesc"
        Me.ctxtBillCatDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBillCatDesc.Properties.MaxLength = 100
        Me.ctxtBillCatDesc.Size = New System.Drawing.Size(361, 20)
        Me.ctxtBillCatDesc.StyleController = Me.stccTextController
        Me.ctxtBillCatDesc.TabIndex = 239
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
        Me.brMainMenu.Images = Me.imgProfileMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Bar1.Text = "Sample-City Master "
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(662, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 424)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(662, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 395)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(662, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 395)
        '
        'imgProfileMaster
        '
        Me.imgProfileMaster.ImageStream = CType(resources.GetObject("imgProfileMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgProfileMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgProfileMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgProfileMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgProfileMaster.Images.SetKeyName(3, "LD_SAVE.png")
        Me.imgProfileMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgProfileMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgProfileMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgProfileMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.imgProfileMaster.Images.SetKeyName(8, "PRINTER.png")
        Me.imgProfileMaster.Images.SetKeyName(9, "REFRESH.png")
        Me.imgProfileMaster.Images.SetKeyName(10, "OK.png")
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = CType(11, DevExpress.Utils.ToolTipLocation)
        Me.ToolTipController.ToolTipType = CType(1, DevExpress.Utils.ToolTipType)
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
        'ctxtBillCatCode
        '
        Me.ctxtBillCatCode.Location = New System.Drawing.Point(149, 26)
        Me.ctxtBillCatCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtBillCatCode.MenuManager = Me.brMainMenu
        Me.ctxtBillCatCode.Name = "ctxtBillCatCode"
        Me.ctxtBillCatCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBillCatCode.Properties.MaxLength = 10
        Me.ctxtBillCatCode.Size = New System.Drawing.Size(360, 20)
        Me.ctxtBillCatCode.StyleController = Me.stccTextController
        Me.ctxtBillCatCode.TabIndex = 235
        '
        'lblProfileName
        '
        Me.lblProfileName.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfileName.Location = New System.Drawing.Point(9, 52)
        Me.lblProfileName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblProfileName.Name = "lblProfileName"
        Me.lblProfileName.Size = New System.Drawing.Size(122, 14)
        Me.lblProfileName.StyleController = Me.stccLabelController
        Me.lblProfileName.TabIndex = 234
        Me.lblProfileName.Text = "Bill Category Description"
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
        'lblProfileCode
        '
        Me.lblProfileCode.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfileCode.Location = New System.Drawing.Point(8, 29)
        Me.lblProfileCode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblProfileCode.Name = "lblProfileCode"
        Me.lblProfileCode.Size = New System.Drawing.Size(90, 14)
        Me.lblProfileCode.StyleController = Me.stccLabelController
        Me.lblProfileCode.TabIndex = 232
        Me.lblProfileCode.Text = "Bill Category Code"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(471, -1)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(2)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 20)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.TextLocation = CType(3, DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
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
        Me.pnlHeader.Controls.Add(Me.grConBillCategory)
        Me.pnlHeader.Controls.Add(Me.GrpSubProductDetails)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(662, 395)
        Me.pnlHeader.TabIndex = 4
        '
        'grConBillCategory
        '
        Me.grConBillCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConBillCategory.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConBillCategory.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grConBillCategory.Location = New System.Drawing.Point(2, 82)
        Me.grConBillCategory.MainView = Me.grVwBillCategory
        Me.grConBillCategory.Margin = New System.Windows.Forms.Padding(2)
        Me.grConBillCategory.MenuManager = Me.brMainMenu
        Me.grConBillCategory.Name = "grConBillCategory"
        Me.grConBillCategory.Size = New System.Drawing.Size(658, 311)
        Me.grConBillCategory.TabIndex = 4
        Me.grConBillCategory.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwBillCategory})
        '
        'grVwBillCategory
        '
        Me.grVwBillCategory.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwBillCategory.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwBillCategory.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwBillCategory.ColumnPanelRowHeight = 20
        Me.grVwBillCategory.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CBILLCODE, Me.CBILLCATEGORY})
        Me.grVwBillCategory.GridControl = Me.grConBillCategory
        Me.grVwBillCategory.Name = "grVwBillCategory"
        Me.grVwBillCategory.OptionsCustomization.AllowColumnMoving = False
        Me.grVwBillCategory.OptionsCustomization.AllowColumnResizing = False
        Me.grVwBillCategory.OptionsCustomization.AllowGroup = False
        Me.grVwBillCategory.OptionsDetail.AutoZoomDetail = True
        Me.grVwBillCategory.OptionsMenu.EnableColumnMenu = False
        Me.grVwBillCategory.OptionsView.RowAutoHeight = True
        Me.grVwBillCategory.OptionsView.ShowAutoFilterRow = True
        Me.grVwBillCategory.OptionsView.ShowGroupPanel = False
        '
        'CBILLCODE
        '
        Me.CBILLCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBILLCODE.AppearanceCell.Options.UseFont = True
        Me.CBILLCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBILLCODE.AppearanceHeader.Options.UseFont = True
        Me.CBILLCODE.Caption = "Bill Category Code"
        Me.CBILLCODE.FieldName = "CBILLCODE"
        Me.CBILLCODE.Name = "CBILLCODE"
        Me.CBILLCODE.OptionsFilter.AllowFilter = False
        Me.CBILLCODE.Visible = True
        Me.CBILLCODE.VisibleIndex = 0
        '
        'CBILLCATEGORY
        '
        Me.CBILLCATEGORY.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBILLCATEGORY.AppearanceCell.Options.UseFont = True
        Me.CBILLCATEGORY.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBILLCATEGORY.AppearanceHeader.Options.UseFont = True
        Me.CBILLCATEGORY.Caption = "Bill Category Description"
        Me.CBILLCATEGORY.FieldName = "CBILLCATEGORY"
        Me.CBILLCATEGORY.Name = "CBILLCATEGORY"
        Me.CBILLCATEGORY.OptionsFilter.AllowFilter = False
        Me.CBILLCATEGORY.Visible = True
        Me.CBILLCATEGORY.VisibleIndex = 1
        '
        'Appearance
        '
        Me.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        '
        'frmBillCategoryMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 424)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "frmBillCategoryMaster"
        Me.Text = "Bill Category Master"
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSubProductDetails.ResumeLayout(False)
        Me.GrpSubProductDetails.PerformLayout()
        CType(Me.ctxtBillCatDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgProfileMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBillCatCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConBillCategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwBillCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
