<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtiOccuMast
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUtiOccuMast))
        Me.GrpUTIOccupationMaster = New DevExpress.XtraEditors.GroupControl
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ntxtOccupationCode = New DevExpress.XtraEditors.TextEdit
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblcDSAName = New DevExpress.XtraEditors.LabelControl
        Me.ctxtOccupationName = New DevExpress.XtraEditors.TextEdit
        Me.lblOccupationCode = New DevExpress.XtraEditors.LabelControl
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgUTIOccupationMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl
        Me.grConUTIOccuMaster = New DevExpress.XtraGrid.GridControl
        Me.grVwUTIOccuMaster = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.NOCCUPATIONCODE = New DevExpress.XtraGrid.Columns.GridColumn
        Me.COCCUPATIONNAME = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.GrpUTIOccupationMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpUTIOccupationMaster.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtOccupationCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOccupationName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUTIOccupationMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConUTIOccuMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwUTIOccuMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpUTIOccupationMaster
        '
        Me.GrpUTIOccupationMaster.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpUTIOccupationMaster.Appearance.Options.UseFont = True
        Me.GrpUTIOccupationMaster.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpUTIOccupationMaster.AppearanceCaption.Options.UseFont = True
        Me.GrpUTIOccupationMaster.Controls.Add(Me.DNFillDisplay)
        Me.GrpUTIOccupationMaster.Controls.Add(Me.ntxtOccupationCode)
        Me.GrpUTIOccupationMaster.Controls.Add(Me.lblcDSAName)
        Me.GrpUTIOccupationMaster.Controls.Add(Me.ctxtOccupationName)
        Me.GrpUTIOccupationMaster.Controls.Add(Me.lblOccupationCode)
        Me.GrpUTIOccupationMaster.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpUTIOccupationMaster.Location = New System.Drawing.Point(2, 2)
        Me.GrpUTIOccupationMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpUTIOccupationMaster.Name = "GrpUTIOccupationMaster"
        Me.GrpUTIOccupationMaster.Size = New System.Drawing.Size(532, 88)
        Me.GrpUTIOccupationMaster.TabIndex = 5
        Me.GrpUTIOccupationMaster.Text = "UTI Occupation Master"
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(316, -2)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(211, 25)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 230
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
        'ntxtOccupationCode
        '
        Me.ntxtOccupationCode.EnterMoveNextControl = True
        Me.ntxtOccupationCode.Location = New System.Drawing.Point(137, 32)
        Me.ntxtOccupationCode.Name = "ntxtOccupationCode"
        Me.ntxtOccupationCode.Properties.Appearance.Options.UseTextOptions = True
        Me.ntxtOccupationCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtOccupationCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ntxtOccupationCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtOccupationCode.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ntxtOccupationCode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtOccupationCode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ntxtOccupationCode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtOccupationCode.Properties.AutoHeight = False
        Me.ntxtOccupationCode.Properties.Mask.EditMask = "\d{5}"
        Me.ntxtOccupationCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ntxtOccupationCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ntxtOccupationCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ntxtOccupationCode.Properties.MaxLength = 5
        Me.ntxtOccupationCode.Size = New System.Drawing.Size(78, 23)
        Me.ntxtOccupationCode.StyleController = Me.stccTextController
        Me.ntxtOccupationCode.TabIndex = 0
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
        'lblcDSAName
        '
        Me.lblcDSAName.Location = New System.Drawing.Point(10, 58)
        Me.lblcDSAName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblcDSAName.Name = "lblcDSAName"
        Me.lblcDSAName.Size = New System.Drawing.Size(117, 18)
        Me.lblcDSAName.StyleController = Me.stccLabelController
        Me.lblcDSAName.TabIndex = 190
        Me.lblcDSAName.Text = "Occupation Name"
        '
        'ctxtOccupationName
        '
        Me.ctxtOccupationName.EnterMoveNextControl = True
        Me.ctxtOccupationName.Location = New System.Drawing.Point(137, 58)
        Me.ctxtOccupationName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtOccupationName.Name = "ctxtOccupationName"
        Me.ctxtOccupationName.Properties.AutoHeight = False
        Me.ctxtOccupationName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOccupationName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtOccupationName.Properties.MaxLength = 25
        Me.ctxtOccupationName.Size = New System.Drawing.Size(268, 23)
        Me.ctxtOccupationName.StyleController = Me.stccTextController
        Me.ctxtOccupationName.TabIndex = 1
        Me.ctxtOccupationName.Tag = "1"
        '
        'lblOccupationCode
        '
        Me.lblOccupationCode.Location = New System.Drawing.Point(10, 32)
        Me.lblOccupationCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblOccupationCode.Name = "lblOccupationCode"
        Me.lblOccupationCode.Size = New System.Drawing.Size(110, 18)
        Me.lblOccupationCode.StyleController = Me.stccLabelController
        Me.lblOccupationCode.TabIndex = 0
        Me.lblOccupationCode.Text = "Occupation Code"
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'imgUTIOccupationMaster
        '
        Me.imgUTIOccupationMaster.ImageStream = CType(resources.GetObject("imgUTIOccupationMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgUTIOccupationMaster.Images.SetKeyName(0, "NEW.ICO")
        Me.imgUTIOccupationMaster.Images.SetKeyName(1, "DELETE.ICO")
        Me.imgUTIOccupationMaster.Images.SetKeyName(2, "EDIT.ICO")
        Me.imgUTIOccupationMaster.Images.SetKeyName(3, "RESET.ICO")
        Me.imgUTIOccupationMaster.Images.SetKeyName(4, "SAVE.ICO")
        Me.imgUTIOccupationMaster.Images.SetKeyName(5, "SEARCH.ICO")
        Me.imgUTIOccupationMaster.Images.SetKeyName(6, "EXIT.ICO")
        Me.imgUTIOccupationMaster.Images.SetKeyName(7, "PRINT.ICO")
        Me.imgUTIOccupationMaster.Images.SetKeyName(8, "")
        Me.imgUTIOccupationMaster.Images.SetKeyName(9, "")
        Me.imgUTIOccupationMaster.Images.SetKeyName(10, "")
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
        Me.brMainMenu.Images = Me.imgUTIOccupationMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 435)
        Me.barDockControlBottom.Size = New System.Drawing.Size(536, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 406)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(536, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 406)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.GrpUTIOccupationMaster)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(536, 90)
        Me.pnlHeader.TabIndex = 6
        '
        'grConUTIOccuMaster
        '
        Me.grConUTIOccuMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConUTIOccuMaster.EmbeddedNavigator.Buttons.Remove.Enabled = False
        Me.grConUTIOccuMaster.Location = New System.Drawing.Point(0, 119)
        Me.grConUTIOccuMaster.MainView = Me.grVwUTIOccuMaster
        Me.grConUTIOccuMaster.MenuManager = Me.brMainMenu
        Me.grConUTIOccuMaster.Name = "grConUTIOccuMaster"
        Me.grConUTIOccuMaster.Size = New System.Drawing.Size(536, 316)
        Me.grConUTIOccuMaster.TabIndex = 224
        Me.grConUTIOccuMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwUTIOccuMaster})
        '
        'grVwUTIOccuMaster
        '
        Me.grVwUTIOccuMaster.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwUTIOccuMaster.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwUTIOccuMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwUTIOccuMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwUTIOccuMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwUTIOccuMaster.ColumnPanelRowHeight = 20
        Me.grVwUTIOccuMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NOCCUPATIONCODE, Me.COCCUPATIONNAME})
        Me.grVwUTIOccuMaster.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwUTIOccuMaster.GridControl = Me.grConUTIOccuMaster
        Me.grVwUTIOccuMaster.Name = "grVwUTIOccuMaster"
        Me.grVwUTIOccuMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwUTIOccuMaster.OptionsCustomization.AllowColumnResizing = False
        Me.grVwUTIOccuMaster.OptionsCustomization.AllowGroup = False
        Me.grVwUTIOccuMaster.OptionsCustomization.AllowQuickHideColumns = False
        Me.grVwUTIOccuMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwUTIOccuMaster.OptionsLayout.Columns.RemoveOldColumns = False
        Me.grVwUTIOccuMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwUTIOccuMaster.OptionsView.RowAutoHeight = True
        Me.grVwUTIOccuMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwUTIOccuMaster.OptionsView.ShowGroupPanel = False
        '
        'NOCCUPATIONCODE
        '
        Me.NOCCUPATIONCODE.Caption = "Code"
        Me.NOCCUPATIONCODE.FieldName = "NOCCUPATIONCODE"
        Me.NOCCUPATIONCODE.Name = "NOCCUPATIONCODE"
        Me.NOCCUPATIONCODE.OptionsColumn.AllowEdit = False
        Me.NOCCUPATIONCODE.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.NOCCUPATIONCODE.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.NOCCUPATIONCODE.OptionsColumn.AllowMove = False
        Me.NOCCUPATIONCODE.OptionsColumn.AllowShowHide = False
        Me.NOCCUPATIONCODE.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.NOCCUPATIONCODE.OptionsColumn.ShowInCustomizationForm = False
        Me.NOCCUPATIONCODE.OptionsFilter.AllowFilter = False
        Me.NOCCUPATIONCODE.Visible = True
        Me.NOCCUPATIONCODE.VisibleIndex = 0
        Me.NOCCUPATIONCODE.Width = 90
        '
        'COCCUPATIONNAME
        '
        Me.COCCUPATIONNAME.Caption = "Occupation Name"
        Me.COCCUPATIONNAME.FieldName = "COCCUPATIONNAME"
        Me.COCCUPATIONNAME.Name = "COCCUPATIONNAME"
        Me.COCCUPATIONNAME.OptionsFilter.AllowFilter = False
        Me.COCCUPATIONNAME.Visible = True
        Me.COCCUPATIONNAME.VisibleIndex = 1
        Me.COCCUPATIONNAME.Width = 315
        '
        'frmUtiOccuMast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 435)
        Me.Controls.Add(Me.grConUTIOccuMaster)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmUtiOccuMast"
        Me.Text = "UTI Occupation Master"
        CType(Me.GrpUTIOccupationMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpUTIOccupationMaster.ResumeLayout(False)
        Me.GrpUTIOccupationMaster.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtOccupationCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOccupationName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUTIOccupationMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConUTIOccuMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwUTIOccuMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpUTIOccupationMaster As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblcDSAName As DevExpress.XtraEditors.LabelControl
    Private WithEvents ctxtOccupationName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblOccupationCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgUTIOccupationMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents ntxtOccupationCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConUTIOccuMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwUTIOccuMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NOCCUPATIONCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents COCCUPATIONNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
End Class
