<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtisubbrokerMast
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUtisubbrokerMast))
        Me.GrpUTISubBrokerMaster = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ntxtSubBrokerCode = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblSubBrokerName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtSubBrokerName = New DevExpress.XtraEditors.TextEdit()
        Me.lblSubBrokerCode = New DevExpress.XtraEditors.LabelControl()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgUTISubBrokerMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConUTISubBroker = New DevExpress.XtraGrid.GridControl()
        Me.grVwUTISubBroker = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NSUBBROKERCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSUBBROKERNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GrpUTISubBrokerMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpUTISubBrokerMaster.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtSubBrokerCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSubBrokerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUTISubBrokerMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConUTISubBroker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwUTISubBroker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpUTISubBrokerMaster
        '
        Me.GrpUTISubBrokerMaster.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpUTISubBrokerMaster.Appearance.Options.UseFont = True
        Me.GrpUTISubBrokerMaster.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpUTISubBrokerMaster.AppearanceCaption.Options.UseFont = True
        Me.GrpUTISubBrokerMaster.Controls.Add(Me.DNFillDisplay)
        Me.GrpUTISubBrokerMaster.Controls.Add(Me.ntxtSubBrokerCode)
        Me.GrpUTISubBrokerMaster.Controls.Add(Me.lblSubBrokerName)
        Me.GrpUTISubBrokerMaster.Controls.Add(Me.ctxtSubBrokerName)
        Me.GrpUTISubBrokerMaster.Controls.Add(Me.lblSubBrokerCode)
        Me.GrpUTISubBrokerMaster.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpUTISubBrokerMaster.Location = New System.Drawing.Point(2, 2)
        Me.GrpUTISubBrokerMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpUTISubBrokerMaster.Name = "GrpUTISubBrokerMaster"
        Me.GrpUTISubBrokerMaster.Size = New System.Drawing.Size(532, 87)
        Me.GrpUTISubBrokerMaster.TabIndex = 230
        Me.GrpUTISubBrokerMaster.Text = "UTI Sub Broker Master"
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(317, -3)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(211, 25)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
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
        'ntxtSubBrokerCode
        '
        Me.ntxtSubBrokerCode.EnterMoveNextControl = True
        Me.ntxtSubBrokerCode.Location = New System.Drawing.Point(137, 32)
        Me.ntxtSubBrokerCode.Name = "ntxtSubBrokerCode"
        Me.ntxtSubBrokerCode.Properties.Appearance.Options.UseTextOptions = True
        Me.ntxtSubBrokerCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtSubBrokerCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ntxtSubBrokerCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtSubBrokerCode.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ntxtSubBrokerCode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtSubBrokerCode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ntxtSubBrokerCode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtSubBrokerCode.Properties.AutoHeight = False
        Me.ntxtSubBrokerCode.Properties.Mask.EditMask = "#####"
        Me.ntxtSubBrokerCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ntxtSubBrokerCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ntxtSubBrokerCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ntxtSubBrokerCode.Properties.MaxLength = 5
        Me.ntxtSubBrokerCode.Size = New System.Drawing.Size(86, 23)
        Me.ntxtSubBrokerCode.StyleController = Me.stccTextController
        Me.ntxtSubBrokerCode.TabIndex = 0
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
        'lblSubBrokerName
        '
        Me.lblSubBrokerName.Location = New System.Drawing.Point(10, 58)
        Me.lblSubBrokerName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblSubBrokerName.Name = "lblSubBrokerName"
        Me.lblSubBrokerName.Size = New System.Drawing.Size(117, 18)
        Me.lblSubBrokerName.StyleController = Me.stccLabelController
        Me.lblSubBrokerName.TabIndex = 190
        Me.lblSubBrokerName.Text = "Sub Broker Name"
        '
        'ctxtSubBrokerName
        '
        Me.ctxtSubBrokerName.EnterMoveNextControl = True
        Me.ctxtSubBrokerName.Location = New System.Drawing.Point(137, 58)
        Me.ctxtSubBrokerName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtSubBrokerName.Name = "ctxtSubBrokerName"
        Me.ctxtSubBrokerName.Properties.AutoHeight = False
        Me.ctxtSubBrokerName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSubBrokerName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtSubBrokerName.Properties.MaxLength = 15
        Me.ctxtSubBrokerName.Size = New System.Drawing.Size(272, 23)
        Me.ctxtSubBrokerName.StyleController = Me.stccTextController
        Me.ctxtSubBrokerName.TabIndex = 1
        Me.ctxtSubBrokerName.Tag = "First Name"
        '
        'lblSubBrokerCode
        '
        Me.lblSubBrokerCode.Location = New System.Drawing.Point(10, 32)
        Me.lblSubBrokerCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblSubBrokerCode.Name = "lblSubBrokerCode"
        Me.lblSubBrokerCode.Size = New System.Drawing.Size(110, 18)
        Me.lblSubBrokerCode.StyleController = Me.stccLabelController
        Me.lblSubBrokerCode.TabIndex = 0
        Me.lblSubBrokerCode.Text = "Sub Broker Code"
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'imgUTISubBrokerMaster
        '
        Me.imgUTISubBrokerMaster.ImageStream = CType(resources.GetObject("imgUTISubBrokerMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgUTISubBrokerMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgUTISubBrokerMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgUTISubBrokerMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgUTISubBrokerMaster.Images.SetKeyName(3, "LD_SAVE.png")
        Me.imgUTISubBrokerMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgUTISubBrokerMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgUTISubBrokerMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgUTISubBrokerMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.imgUTISubBrokerMaster.Images.SetKeyName(8, "PRINTER.png")
        Me.imgUTISubBrokerMaster.Images.SetKeyName(9, "REFRESH.png")
        Me.imgUTISubBrokerMaster.Images.SetKeyName(10, "OK.png")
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
        Me.brMainMenu.Images = Me.imgUTISubBrokerMaster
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
        Me.Bar1.FloatLocation = New System.Drawing.Point(129, 201)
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
        Me.barDockControlTop.Size = New System.Drawing.Size(536, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 411)
        Me.barDockControlBottom.Size = New System.Drawing.Size(536, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 382)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(536, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 382)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.GrpUTISubBrokerMaster)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(536, 89)
        Me.pnlHeader.TabIndex = 231
        '
        'grConUTISubBroker
        '
        Me.grConUTISubBroker.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConUTISubBroker.Location = New System.Drawing.Point(0, 118)
        Me.grConUTISubBroker.MainView = Me.grVwUTISubBroker
        Me.grConUTISubBroker.MenuManager = Me.brMainMenu
        Me.grConUTISubBroker.Name = "grConUTISubBroker"
        Me.grConUTISubBroker.Size = New System.Drawing.Size(536, 293)
        Me.grConUTISubBroker.TabIndex = 232
        Me.grConUTISubBroker.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwUTISubBroker})
        '
        'grVwUTISubBroker
        '
        Me.grVwUTISubBroker.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwUTISubBroker.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwUTISubBroker.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwUTISubBroker.ColumnPanelRowHeight = 20
        Me.grVwUTISubBroker.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NSUBBROKERCODE, Me.CSUBBROKERNAME})
        Me.grVwUTISubBroker.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwUTISubBroker.GridControl = Me.grConUTISubBroker
        Me.grVwUTISubBroker.Name = "grVwUTISubBroker"
        Me.grVwUTISubBroker.OptionsCustomization.AllowColumnMoving = False
        Me.grVwUTISubBroker.OptionsCustomization.AllowColumnResizing = False
        Me.grVwUTISubBroker.OptionsCustomization.AllowGroup = False
        Me.grVwUTISubBroker.OptionsDetail.AutoZoomDetail = True
        Me.grVwUTISubBroker.OptionsMenu.EnableColumnMenu = False
        Me.grVwUTISubBroker.OptionsView.RowAutoHeight = True
        Me.grVwUTISubBroker.OptionsView.ShowAutoFilterRow = True
        Me.grVwUTISubBroker.OptionsView.ShowGroupPanel = False
        '
        'NSUBBROKERCODE
        '
        Me.NSUBBROKERCODE.Caption = "Code"
        Me.NSUBBROKERCODE.FieldName = "NSUBBROKERCODE"
        Me.NSUBBROKERCODE.Name = "NSUBBROKERCODE"
        Me.NSUBBROKERCODE.OptionsFilter.AllowFilter = False
        Me.NSUBBROKERCODE.Visible = True
        Me.NSUBBROKERCODE.VisibleIndex = 0
        Me.NSUBBROKERCODE.Width = 90
        '
        'CSUBBROKERNAME
        '
        Me.CSUBBROKERNAME.Caption = "Sub-Broker Name"
        Me.CSUBBROKERNAME.FieldName = "CSUBBROKERNAME"
        Me.CSUBBROKERNAME.Name = "CSUBBROKERNAME"
        Me.CSUBBROKERNAME.OptionsFilter.AllowFilter = False
        Me.CSUBBROKERNAME.Visible = True
        Me.CSUBBROKERNAME.VisibleIndex = 1
        Me.CSUBBROKERNAME.Width = 315
        '
        'frmUtisubbrokerMast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 411)
        Me.Controls.Add(Me.grConUTISubBroker)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmUtisubbrokerMast"
        Me.Text = "UTI Sub-Broker Master"
        CType(Me.GrpUTISubBrokerMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpUTISubBrokerMaster.ResumeLayout(False)
        Me.GrpUTISubBrokerMaster.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtSubBrokerCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSubBrokerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUTISubBrokerMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConUTISubBroker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwUTISubBroker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
