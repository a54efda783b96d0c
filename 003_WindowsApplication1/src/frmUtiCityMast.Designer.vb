<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtiCityMast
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUtiCityMast))
        Me.GrpUtiCityMaster = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ntxtUTICityCode = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblUTICityName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtUTICityName = New DevExpress.XtraEditors.TextEdit()
        Me.lblUTICitycode = New DevExpress.XtraEditors.LabelControl()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgUTICityMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConUTICityMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwUTICityMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NCITYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCITYNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GrpUtiCityMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpUtiCityMaster.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtUTICityCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUTICityName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUTICityMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConUTICityMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwUTICityMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpUtiCityMaster
        '
        Me.GrpUtiCityMaster.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.GrpUtiCityMaster.Appearance.Options.UseFont = True
        Me.GrpUtiCityMaster.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.GrpUtiCityMaster.AppearanceCaption.Options.UseFont = True
        Me.GrpUtiCityMaster.Controls.Add(Me.DNFillDisplay)
        Me.GrpUtiCityMaster.Controls.Add(Me.ntxtUTICityCode)
        Me.GrpUtiCityMaster.Controls.Add(Me.lblUTICityName)
        Me.GrpUtiCityMaster.Controls.Add(Me.ctxtUTICityName)
        Me.GrpUtiCityMaster.Controls.Add(Me.lblUTICitycode)
        Me.GrpUtiCityMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpUtiCityMaster.Location = New System.Drawing.Point(2, 2)
        Me.GrpUtiCityMaster.Name = "GrpUtiCityMaster"
        Me.GrpUtiCityMaster.Size = New System.Drawing.Size(488, 81)
        Me.GrpUtiCityMaster.TabIndex = 0
        Me.GrpUtiCityMaster.Text = "Utility City Master"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(302, 0)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 22)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.Text = "DataNavigator3"
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "{0} of {1}"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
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
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'ntxtUTICityCode
        '
        Me.ntxtUTICityCode.EnterMoveNextControl = True
        Me.ntxtUTICityCode.Location = New System.Drawing.Point(80, 26)
        Me.ntxtUTICityCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtUTICityCode.Name = "ntxtUTICityCode"
        Me.ntxtUTICityCode.Properties.Appearance.Options.UseTextOptions = True
        Me.ntxtUTICityCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtUTICityCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ntxtUTICityCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtUTICityCode.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ntxtUTICityCode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtUTICityCode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ntxtUTICityCode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtUTICityCode.Properties.Mask.EditMask = "[0-9]{1,5}"
        Me.ntxtUTICityCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ntxtUTICityCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ntxtUTICityCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ntxtUTICityCode.Properties.MaxLength = 5
        Me.ntxtUTICityCode.Size = New System.Drawing.Size(67, 22)
        Me.ntxtUTICityCode.StyleController = Me.stccTextController
        Me.ntxtUTICityCode.TabIndex = 0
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
        'lblUTICityName
        '
        Me.lblUTICityName.Location = New System.Drawing.Point(9, 53)
        Me.lblUTICityName.Name = "lblUTICityName"
        Me.lblUTICityName.Size = New System.Drawing.Size(63, 16)
        Me.lblUTICityName.StyleController = Me.stccLabelController
        Me.lblUTICityName.TabIndex = 190
        Me.lblUTICityName.Text = "City Name"
        '
        'ctxtUTICityName
        '
        Me.ctxtUTICityName.EnterMoveNextControl = True
        Me.ctxtUTICityName.Location = New System.Drawing.Point(80, 50)
        Me.ctxtUTICityName.Name = "ctxtUTICityName"
        Me.ctxtUTICityName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUTICityName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtUTICityName.Properties.MaxLength = 20
        Me.ctxtUTICityName.Size = New System.Drawing.Size(297, 22)
        Me.ctxtUTICityName.StyleController = Me.stccTextController
        Me.ctxtUTICityName.TabIndex = 1
        Me.ctxtUTICityName.Tag = "Please Enter the City Name"
        '
        'lblUTICitycode
        '
        Me.lblUTICitycode.Location = New System.Drawing.Point(9, 29)
        Me.lblUTICitycode.Name = "lblUTICitycode"
        Me.lblUTICitycode.Size = New System.Drawing.Size(58, 16)
        Me.lblUTICitycode.StyleController = Me.stccLabelController
        Me.lblUTICitycode.TabIndex = 0
        Me.lblUTICitycode.Text = "City Code"
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'imgUTICityMaster
        '
        Me.imgUTICityMaster.ImageStream = CType(resources.GetObject("imgUTICityMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgUTICityMaster.Images.SetKeyName(0, "PRINT.BMP")
        Me.imgUTICityMaster.Images.SetKeyName(1, "V1005014.bmp")
        Me.imgUTICityMaster.Images.SetKeyName(2, "menu serch final.bmp")
        Me.imgUTICityMaster.Images.SetKeyName(3, "ACCPT.BMP")
        Me.imgUTICityMaster.Images.SetKeyName(4, "CANCEL.BMP")
        Me.imgUTICityMaster.Images.SetKeyName(5, "REFRESH.BMP")
        Me.imgUTICityMaster.Images.SetKeyName(6, "menu ADD Final.bmp")
        Me.imgUTICityMaster.Images.SetKeyName(7, "EXIT.BMP")
        Me.imgUTICityMaster.Images.SetKeyName(8, "Delete.bmp")
        Me.imgUTICityMaster.Images.SetKeyName(9, "Scan2CreditNote.bmp")
        Me.imgUTICityMaster.Images.SetKeyName(10, "Scan Close.bmp")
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
        Me.brMainMenu.Images = Me.imgUTICityMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 1"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(492, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 348)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(492, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 319)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(492, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 319)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.GrpUtiCityMaster)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(492, 85)
        Me.pnlHeader.TabIndex = 4
        '
        'grConUTICityMaster
        '
        Me.grConUTICityMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConUTICityMaster.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConUTICityMaster.Location = New System.Drawing.Point(0, 114)
        Me.grConUTICityMaster.MainView = Me.grVwUTICityMaster
        Me.grConUTICityMaster.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConUTICityMaster.MenuManager = Me.brMainMenu
        Me.grConUTICityMaster.Name = "grConUTICityMaster"
        Me.grConUTICityMaster.Size = New System.Drawing.Size(492, 234)
        Me.grConUTICityMaster.TabIndex = 222
        Me.grConUTICityMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwUTICityMaster})
        '
        'grVwUTICityMaster
        '
        Me.grVwUTICityMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwUTICityMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwUTICityMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwUTICityMaster.ColumnPanelRowHeight = 20
        Me.grVwUTICityMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NCITYCODE, Me.CCITYNAME})
        Me.grVwUTICityMaster.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwUTICityMaster.GridControl = Me.grConUTICityMaster
        Me.grVwUTICityMaster.Name = "grVwUTICityMaster"
        Me.grVwUTICityMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwUTICityMaster.OptionsCustomization.AllowColumnResizing = False
        Me.grVwUTICityMaster.OptionsCustomization.AllowGroup = False
        Me.grVwUTICityMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwUTICityMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwUTICityMaster.OptionsView.RowAutoHeight = True
        Me.grVwUTICityMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwUTICityMaster.OptionsView.ShowGroupPanel = False
        '
        'NCITYCODE
        '
        Me.NCITYCODE.Caption = "Code"
        Me.NCITYCODE.FieldName = "NCITYCODE"
        Me.NCITYCODE.Name = "NCITYCODE"
        Me.NCITYCODE.OptionsFilter.AllowFilter = False
        Me.NCITYCODE.Visible = True
        Me.NCITYCODE.VisibleIndex = 0
        Me.NCITYCODE.Width = 90
        '
        'CCITYNAME
        '
        Me.CCITYNAME.Caption = "City Name"
        Me.CCITYNAME.FieldName = "CCITYNAME"
        Me.CCITYNAME.Name = "CCITYNAME"
        Me.CCITYNAME.OptionsFilter.AllowFilter = False
        Me.CCITYNAME.Visible = True
        Me.CCITYNAME.VisibleIndex = 1
        Me.CCITYNAME.Width = 315
        '
        'frmUtiCityMast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 348)
        Me.Controls.Add(Me.grConUTICityMaster)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmUtiCityMast"
        Me.Text = "Utility City Master"
        CType(Me.GrpUtiCityMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpUtiCityMaster.ResumeLayout(False)
        Me.GrpUtiCityMaster.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtUTICityCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUTICityName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUTICityMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConUTICityMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwUTICityMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GrpUtiCityMaster As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblUTICityName As DevExpress.XtraEditors.LabelControl
    Private WithEvents ctxtUTICityName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblUTICitycode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgUTICityMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents ntxtUTICityCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConUTICityMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwUTICityMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NCITYCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCITYNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
End Class
