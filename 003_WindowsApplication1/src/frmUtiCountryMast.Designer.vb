<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtiCountryMast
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUtiCountryMast))
        Me.GrpSubProductDetails = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ntxtCountryCode = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblCountryName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCountryName = New DevExpress.XtraEditors.TextEdit()
        Me.lblCountrycode = New DevExpress.XtraEditors.LabelControl()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgUtiCountryMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConUTICountryMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwUTICountryMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NCOUNTRYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCOUNTRYNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSubProductDetails.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtCountryCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountryName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUtiCountryMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConUTICountryMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwUTICountryMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpSubProductDetails
        '
        Me.GrpSubProductDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.Appearance.Options.UseFont = True
        Me.GrpSubProductDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpSubProductDetails.Controls.Add(Me.DNFillDisplay)
        Me.GrpSubProductDetails.Controls.Add(Me.ntxtCountryCode)
        Me.GrpSubProductDetails.Controls.Add(Me.lblCountryName)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtCountryName)
        Me.GrpSubProductDetails.Controls.Add(Me.lblCountrycode)
        Me.GrpSubProductDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpSubProductDetails.Location = New System.Drawing.Point(2, 2)
        Me.GrpSubProductDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpSubProductDetails.Name = "GrpSubProductDetails"
        Me.GrpSubProductDetails.Size = New System.Drawing.Size(532, 89)
        Me.GrpSubProductDetails.TabIndex = 1
        Me.GrpSubProductDetails.Text = "Country Master Details"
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(318, -2)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(211, 25)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "Record {0} of {1}"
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
        'ntxtCountryCode
        '
        Me.ntxtCountryCode.EnterMoveNextControl = True
        Me.ntxtCountryCode.Location = New System.Drawing.Point(116, 31)
        Me.ntxtCountryCode.Name = "ntxtCountryCode"
        Me.ntxtCountryCode.Properties.Appearance.Options.UseTextOptions = True
        Me.ntxtCountryCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtCountryCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ntxtCountryCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtCountryCode.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ntxtCountryCode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtCountryCode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ntxtCountryCode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtCountryCode.Properties.AutoHeight = False
        Me.ntxtCountryCode.Properties.Mask.EditMask = "#####"
        Me.ntxtCountryCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ntxtCountryCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ntxtCountryCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ntxtCountryCode.Properties.MaxLength = 5
        Me.ntxtCountryCode.Size = New System.Drawing.Size(78, 23)
        Me.ntxtCountryCode.StyleController = Me.stccTextController
        Me.ntxtCountryCode.TabIndex = 0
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
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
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
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(12, 56)
        Me.lblCountryName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(96, 18)
        Me.lblCountryName.StyleController = Me.stccLabelController
        Me.lblCountryName.TabIndex = 190
        Me.lblCountryName.Text = "Country Name"
        '
        'ctxtCountryName
        '
        Me.ctxtCountryName.EnterMoveNextControl = True
        Me.ctxtCountryName.Location = New System.Drawing.Point(116, 56)
        Me.ctxtCountryName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtCountryName.Name = "ctxtCountryName"
        Me.ctxtCountryName.Properties.AutoHeight = False
        Me.ctxtCountryName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountryName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtCountryName.Properties.MaxLength = 50
        Me.ctxtCountryName.Size = New System.Drawing.Size(316, 23)
        Me.ctxtCountryName.StyleController = Me.stccTextController
        Me.ctxtCountryName.TabIndex = 1
        Me.ctxtCountryName.Tag = "Country Name"
        '
        'lblCountrycode
        '
        Me.lblCountrycode.Location = New System.Drawing.Point(12, 31)
        Me.lblCountrycode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCountrycode.Name = "lblCountrycode"
        Me.lblCountrycode.Size = New System.Drawing.Size(89, 18)
        Me.lblCountrycode.StyleController = Me.stccLabelController
        Me.lblCountrycode.TabIndex = 0
        Me.lblCountrycode.Text = "Country Code"
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'imgUtiCountryMaster
        '
        Me.imgUtiCountryMaster.ImageStream = CType(resources.GetObject("imgUtiCountryMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgUtiCountryMaster.Images.SetKeyName(0, "new_ico.ico")
        Me.imgUtiCountryMaster.Images.SetKeyName(1, "edit.ico")
        Me.imgUtiCountryMaster.Images.SetKeyName(2, "delete_ico.ico")
        Me.imgUtiCountryMaster.Images.SetKeyName(3, "bul2_ico.ico")
        Me.imgUtiCountryMaster.Images.SetKeyName(4, "bul4_ico.ico")
        Me.imgUtiCountryMaster.Images.SetKeyName(5, "print_ico.ico")
        Me.imgUtiCountryMaster.Images.SetKeyName(6, "first_ico.ico")
        Me.imgUtiCountryMaster.Images.SetKeyName(7, "lastt_ico.ico")
        Me.imgUtiCountryMaster.Images.SetKeyName(8, "stext_ico.ico")
        Me.imgUtiCountryMaster.Images.SetKeyName(9, "refrsh_ico.ico")
        Me.imgUtiCountryMaster.Images.SetKeyName(10, "search_ico.ico")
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
        Me.brMainMenu.Images = Me.imgUtiCountryMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.Appearance.Options.UseFont = True
        Me.Bar1.BarName = "mnuStandard"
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
        Me.barDockControlTop.Size = New System.Drawing.Size(536, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 410)
        Me.barDockControlBottom.Size = New System.Drawing.Size(536, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 381)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(536, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 381)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.GrpSubProductDetails)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(536, 91)
        Me.pnlHeader.TabIndex = 4
        '
        'grConUTICountryMaster
        '
        Me.grConUTICountryMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConUTICountryMaster.Location = New System.Drawing.Point(0, 120)
        Me.grConUTICountryMaster.MainView = Me.grVwUTICountryMaster
        Me.grConUTICountryMaster.MenuManager = Me.brMainMenu
        Me.grConUTICountryMaster.Name = "grConUTICountryMaster"
        Me.grConUTICountryMaster.Size = New System.Drawing.Size(536, 290)
        Me.grConUTICountryMaster.TabIndex = 223
        Me.grConUTICountryMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwUTICountryMaster})
        '
        'grVwUTICountryMaster
        '
        Me.grVwUTICountryMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwUTICountryMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwUTICountryMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.grVwUTICountryMaster.ColumnPanelRowHeight = 20
        Me.grVwUTICountryMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NCOUNTRYCODE, Me.CCOUNTRYNAME})
        Me.grVwUTICountryMaster.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwUTICountryMaster.GridControl = Me.grConUTICountryMaster
        Me.grVwUTICountryMaster.Name = "grVwUTICountryMaster"
        Me.grVwUTICountryMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwUTICountryMaster.OptionsCustomization.AllowColumnResizing = False
        Me.grVwUTICountryMaster.OptionsCustomization.AllowGroup = False
        Me.grVwUTICountryMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwUTICountryMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwUTICountryMaster.OptionsView.RowAutoHeight = True
        Me.grVwUTICountryMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwUTICountryMaster.OptionsView.ShowGroupPanel = False
        '
        'NCOUNTRYCODE
        '
        Me.NCOUNTRYCODE.Caption = "Code"
        Me.NCOUNTRYCODE.FieldName = "NCOUNTRYCODE"
        Me.NCOUNTRYCODE.Name = "NCOUNTRYCODE"
        Me.NCOUNTRYCODE.OptionsFilter.AllowFilter = False
        Me.NCOUNTRYCODE.Visible = True
        Me.NCOUNTRYCODE.VisibleIndex = 0
        Me.NCOUNTRYCODE.Width = 90
        '
        'CCOUNTRYNAME
        '
        Me.CCOUNTRYNAME.Caption = "Country Name"
        Me.CCOUNTRYNAME.FieldName = "CCOUNTRYNAME"
        Me.CCOUNTRYNAME.Name = "CCOUNTRYNAME"
        Me.CCOUNTRYNAME.OptionsFilter.AllowFilter = False
        Me.CCOUNTRYNAME.Visible = True
        Me.CCOUNTRYNAME.VisibleIndex = 1
        Me.CCOUNTRYNAME.Width = 315
        '
        'frmUtiCountryMast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 410)
        Me.Controls.Add(Me.grConUTICountryMaster)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmUtiCountryMast"
        Me.Text = "UTI Country Master"
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSubProductDetails.ResumeLayout(False)
        Me.GrpSubProductDetails.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtCountryCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountryName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUtiCountryMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConUTICountryMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwUTICountryMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpSubProductDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblCountryName As DevExpress.XtraEditors.LabelControl
    Private WithEvents ctxtCountryName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCountrycode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgUtiCountryMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents ntxtCountryCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConUTICountryMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwUTICountryMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NCOUNTRYCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCOUNTRYNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
End Class
