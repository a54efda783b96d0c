<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmVELNEDEXSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ConditionValidationRule1 As DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule = New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVELNEDEXSchemeMaster))
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.ntxtSchemeCharges = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.imgVELNEDEXSchemeMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.GrpSubProductDetails = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtSchemeCode = New DevExpress.XtraEditors.TextEdit()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.lblSchemeCharges = New DevExpress.XtraEditors.LabelControl()
        Me.lblSchemeCode = New DevExpress.XtraEditors.LabelControl()
        Me.grConSchemeMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwSchemeMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CSCHEME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NSCHEMECHARGES = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtSchemeCharges.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgVELNEDEXSchemeMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSubProductDetails.SuspendLayout()
        CType(Me.ctxtSchemeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConSchemeMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwSchemeMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'ntxtSchemeCharges
        '
        Me.ntxtSchemeCharges.EnterMoveNextControl = True
        Me.ntxtSchemeCharges.Location = New System.Drawing.Point(116, 53)
        Me.ntxtSchemeCharges.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtSchemeCharges.Name = "ntxtSchemeCharges"
        Me.ntxtSchemeCharges.Properties.Appearance.Options.UseTextOptions = True
        Me.ntxtSchemeCharges.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtSchemeCharges.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ntxtSchemeCharges.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtSchemeCharges.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ntxtSchemeCharges.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtSchemeCharges.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ntxtSchemeCharges.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtSchemeCharges.Properties.Mask.IgnoreMaskBlank = False
        Me.ntxtSchemeCharges.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ntxtSchemeCharges.Properties.MaxLength = 5
        Me.ntxtSchemeCharges.Properties.Tag = "NSMEME_CHARGES"
        Me.ntxtSchemeCharges.Size = New System.Drawing.Size(199, 22)
        Me.ntxtSchemeCharges.StyleController = Me.stccTextController
        Me.ntxtSchemeCharges.TabIndex = 4
        ConditionValidationRule1.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
        ConditionValidationRule1.ErrorText = "This value can't be empty"
        ConditionValidationRule1.Value1 = Nothing
        Me.DxValidationProvider.SetValidationRule(Me.ntxtSchemeCharges, ConditionValidationRule1)
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("SansSerif", 9.0!)
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("SansSerif", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("SansSerif", 9.0!)
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("SansSerif", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("SansSerif", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("SansSerif", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("SansSerif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("SansSerif", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("SansSerif", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("SansSerif", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("SansSerif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("SansSerif", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'imgVELNEDEXSchemeMaster
        '
        Me.imgVELNEDEXSchemeMaster.ImageStream = CType(resources.GetObject("imgVELNEDEXSchemeMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgVELNEDEXSchemeMaster.Images.SetKeyName(0, "tick_24.gif")
        Me.imgVELNEDEXSchemeMaster.Images.SetKeyName(1, "Add.gif")
        Me.imgVELNEDEXSchemeMaster.Images.SetKeyName(2, "Edit.gif")
        Me.imgVELNEDEXSchemeMaster.Images.SetKeyName(3, "Delete.gif")
        Me.imgVELNEDEXSchemeMaster.Images.SetKeyName(4, "Browse.png")
        Me.imgVELNEDEXSchemeMaster.Images.SetKeyName(5, "Save.gif")
        Me.imgVELNEDEXSchemeMaster.Images.SetKeyName(6, "No.gif")
        Me.imgVELNEDEXSchemeMaster.Images.SetKeyName(7, "Cross_24.gif")
        Me.imgVELNEDEXSchemeMaster.Images.SetKeyName(8, "help107.ico")
        Me.imgVELNEDEXSchemeMaster.Images.SetKeyName(9, "DnStop3.gif")
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.BottomCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.BarDockControl2)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.imgVELNEDEXSchemeMaster
        Me.brMainMenu.MaxItemId = 2
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("SansSerif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Custom 3"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(500, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 372)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(500, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 343)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl2.Location = New System.Drawing.Point(500, 29)
        Me.BarDockControl2.Manager = Me.brMainMenu
        Me.BarDockControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BarDockControl2.Size = New System.Drawing.Size(0, 343)
        '
        'GrpSubProductDetails
        '
        Me.GrpSubProductDetails.Appearance.Font = New System.Drawing.Font("SansSerif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.Appearance.Options.UseFont = True
        Me.GrpSubProductDetails.AppearanceCaption.Font = New System.Drawing.Font("SansSerif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpSubProductDetails.Controls.Add(Me.ntxtSchemeCharges)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtSchemeCode)
        Me.GrpSubProductDetails.Controls.Add(Me.DNFillDisplay)
        Me.GrpSubProductDetails.Controls.Add(Me.lblSchemeCharges)
        Me.GrpSubProductDetails.Controls.Add(Me.lblSchemeCode)
        Me.GrpSubProductDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpSubProductDetails.Location = New System.Drawing.Point(0, 29)
        Me.GrpSubProductDetails.Name = "GrpSubProductDetails"
        Me.GrpSubProductDetails.Size = New System.Drawing.Size(500, 85)
        Me.GrpSubProductDetails.TabIndex = 0
        Me.GrpSubProductDetails.Text = "VELNEDEX Scheme Master"
        '
        'ctxtSchemeCode
        '
        Me.ctxtSchemeCode.EnterMoveNextControl = True
        Me.ctxtSchemeCode.Location = New System.Drawing.Point(116, 29)
        Me.ctxtSchemeCode.Name = "ctxtSchemeCode"
        Me.ctxtSchemeCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSchemeCode.Properties.MaxLength = 25
        Me.ctxtSchemeCode.Size = New System.Drawing.Size(199, 22)
        Me.ctxtSchemeCode.StyleController = Me.stccTextController
        Me.ctxtSchemeCode.TabIndex = 3
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("SansSerif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(312, -2)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 22)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        Me.DNFillDisplay.TextStringFormat = "{0} of {1}"
        '
        'lblSchemeCharges
        '
        Me.lblSchemeCharges.Location = New System.Drawing.Point(11, 57)
        Me.lblSchemeCharges.Name = "lblSchemeCharges"
        Me.lblSchemeCharges.Size = New System.Drawing.Size(100, 16)
        Me.lblSchemeCharges.StyleController = Me.stccLabelController
        Me.lblSchemeCharges.TabIndex = 2
        Me.lblSchemeCharges.Text = "Scheme Charges"
        '
        'lblSchemeCode
        '
        Me.lblSchemeCode.Location = New System.Drawing.Point(11, 33)
        Me.lblSchemeCode.Name = "lblSchemeCode"
        Me.lblSchemeCode.Size = New System.Drawing.Size(81, 16)
        Me.lblSchemeCode.StyleController = Me.stccLabelController
        Me.lblSchemeCode.TabIndex = 1
        Me.lblSchemeCode.Text = "Scheme Code"
        '
        'grConSchemeMaster
        '
        '
        'grConSchemeMaster.EmbeddedNavigator
        '
        Me.grConSchemeMaster.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSchemeMaster.Location = New System.Drawing.Point(4, 119)
        Me.grConSchemeMaster.MainView = Me.grVwSchemeMaster
        Me.grConSchemeMaster.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSchemeMaster.MenuManager = Me.brMainMenu
        Me.grConSchemeMaster.Name = "grConSchemeMaster"
        Me.grConSchemeMaster.Size = New System.Drawing.Size(492, 258)
        Me.grConSchemeMaster.TabIndex = 224
        Me.grConSchemeMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwSchemeMaster})
        '
        'grVwSchemeMaster
        '
        Me.grVwSchemeMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwSchemeMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwSchemeMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwSchemeMaster.ColumnPanelRowHeight = 20
        Me.grVwSchemeMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CSCHEME, Me.NSCHEMECHARGES})
        Me.grVwSchemeMaster.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwSchemeMaster.GridControl = Me.grConSchemeMaster
        Me.grVwSchemeMaster.Name = "grVwSchemeMaster"
        Me.grVwSchemeMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwSchemeMaster.OptionsCustomization.AllowColumnResizing = False
        Me.grVwSchemeMaster.OptionsCustomization.AllowGroup = False
        Me.grVwSchemeMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwSchemeMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwSchemeMaster.OptionsView.RowAutoHeight = True
        Me.grVwSchemeMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwSchemeMaster.OptionsView.ShowGroupPanel = False
        '
        'CSCHEME
        '
        Me.CSCHEME.Caption = "Scheme Code"
        Me.CSCHEME.FieldName = "CSCHEME"
        Me.CSCHEME.Name = "CSCHEME"
        Me.CSCHEME.OptionsFilter.AllowFilter = False
        Me.CSCHEME.Visible = True
        Me.CSCHEME.VisibleIndex = 0
        Me.CSCHEME.Width = 300
        '
        'NSCHEMECHARGES
        '
        Me.NSCHEMECHARGES.Caption = "Scheme Charges"
        Me.NSCHEMECHARGES.FieldName = "NSCHEMECHARGES"
        Me.NSCHEMECHARGES.Name = "NSCHEMECHARGES"
        Me.NSCHEMECHARGES.OptionsFilter.AllowFilter = False
        Me.NSCHEMECHARGES.Visible = True
        Me.NSCHEMECHARGES.VisibleIndex = 1
        Me.NSCHEMECHARGES.Width = 143
        '
        'frmVELNEDEXSchemeMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 372)
        Me.Controls.Add(Me.grConSchemeMaster)
        Me.Controls.Add(Me.GrpSubProductDetails)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmVELNEDEXSchemeMaster"
        Me.Text = "VELNEDEX Scheme Master"
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtSchemeCharges.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgVELNEDEXSchemeMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSubProductDetails.ResumeLayout(False)
        Me.GrpSubProductDetails.PerformLayout()
        CType(Me.ctxtSchemeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConSchemeMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwSchemeMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgVELNEDEXSchemeMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents GrpSubProductDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents lblSchemeCharges As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSchemeCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConSchemeMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwSchemeMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CSCHEME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NSCHEMECHARGES As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ctxtSchemeCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtSchemeCharges As DevExpress.XtraEditors.TextEdit
End Class
