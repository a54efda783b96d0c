Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtiStateMast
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUtiStateMast))
        Me.GrpSubProductDetails = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ntxtStateCode = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblStateName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtStateName = New DevExpress.XtraEditors.TextEdit()
        Me.lblStateCode = New DevExpress.XtraEditors.LabelControl()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgUtiStateMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConUTIStateMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwUTIStateMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NSTATECODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSTATENAME = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSubProductDetails.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtStateCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtStateName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUtiStateMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConUTIStateMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwUTIStateMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpSubProductDetails
        '
        Me.GrpSubProductDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GrpSubProductDetails.Appearance.Options.UseFont = True
        Me.GrpSubProductDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GrpSubProductDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpSubProductDetails.Controls.Add(Me.DNFillDisplay)
        Me.GrpSubProductDetails.Controls.Add(Me.ntxtStateCode)
        Me.GrpSubProductDetails.Controls.Add(Me.lblStateName)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtStateName)
        Me.GrpSubProductDetails.Controls.Add(Me.lblStateCode)
        Me.GrpSubProductDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpSubProductDetails.Location = New System.Drawing.Point(2, 2)
        Me.GrpSubProductDetails.Name = "GrpSubProductDetails"
        Me.GrpSubProductDetails.Size = New System.Drawing.Size(449, 82)
        Me.GrpSubProductDetails.TabIndex = 2
        Me.GrpSubProductDetails.Text = "Details"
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(265, 0)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 22)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "Record {0} of {1}"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'ntxtStateCode
        '
        Me.ntxtStateCode.EnterMoveNextControl = True
        Me.ntxtStateCode.Location = New System.Drawing.Point(96, 28)
        Me.ntxtStateCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtStateCode.Name = "ntxtStateCode"
        Me.ntxtStateCode.Properties.Appearance.Options.UseTextOptions = True
        Me.ntxtStateCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtStateCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ntxtStateCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtStateCode.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ntxtStateCode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtStateCode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ntxtStateCode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtStateCode.Properties.Mask.EditMask = "N0"
        Me.ntxtStateCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ntxtStateCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ntxtStateCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ntxtStateCode.Properties.MaxLength = 5
        Me.ntxtStateCode.Size = New System.Drawing.Size(76, 22)
        Me.ntxtStateCode.StyleController = Me.stccTextController
        Me.ntxtStateCode.TabIndex = 0
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'lblStateName
        '
        Me.lblStateName.Location = New System.Drawing.Point(12, 56)
        Me.lblStateName.Name = "lblStateName"
        Me.lblStateName.Size = New System.Drawing.Size(71, 16)
        Me.lblStateName.StyleController = Me.stccLabelController
        Me.lblStateName.TabIndex = 190
        Me.lblStateName.Text = "State Name"
        '
        'ctxtStateName
        '
        Me.ctxtStateName.EnterMoveNextControl = True
        Me.ctxtStateName.Location = New System.Drawing.Point(96, 53)
        Me.ctxtStateName.Name = "ctxtStateName"
        Me.ctxtStateName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtStateName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtStateName.Properties.MaxLength = 50
        Me.ctxtStateName.Size = New System.Drawing.Size(314, 22)
        Me.ctxtStateName.StyleController = Me.stccTextController
        Me.ctxtStateName.TabIndex = 1
        Me.ctxtStateName.Tag = "UT"
        '
        'lblStateCode
        '
        Me.lblStateCode.Location = New System.Drawing.Point(12, 31)
        Me.lblStateCode.Name = "lblStateCode"
        Me.lblStateCode.Size = New System.Drawing.Size(66, 16)
        Me.lblStateCode.StyleController = Me.stccLabelController
        Me.lblStateCode.TabIndex = 0
        Me.lblStateCode.Text = "State Code"
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'imgUtiStateMaster
        '
        Me.imgUtiStateMaster.ImageStream = CType(resources.GetObject("imgUtiStateMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgUtiStateMaster.Images.SetKeyName(0, "TB_ADD.ICO")
        Me.imgUtiStateMaster.Images.SetKeyName(1, "TB_DELETE.ICO")
        Me.imgUtiStateMaster.Images.SetKeyName(2, "TB_EDIT.ICO")
        Me.imgUtiStateMaster.Images.SetKeyName(3, "TB_QUIT.ICO")
        Me.imgUtiStateMaster.Images.SetKeyName(4, "TB_SAVE.ICO")
        Me.imgUtiStateMaster.Images.SetKeyName(5, "TB_SAVE_NEW.ICO")
        Me.imgUtiStateMaster.Images.SetKeyName(6, "TB_SEARCH.ICO")
        Me.imgUtiStateMaster.Images.SetKeyName(7, "TB_UNDO.ICO")
        Me.imgUtiStateMaster.Images.SetKeyName(8, "TB_ADD_1.ICO")
        Me.imgUtiStateMaster.Images.SetKeyName(9, "TB_DELETE_1.ICO")
        Me.imgUtiStateMaster.Images.SetKeyName(10, "TB_SAVE_1.ICO")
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
        Me.brMainMenu.Images = Me.imgUtiStateMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Custom 2"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(115, 187)
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Main Toolbar"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(453, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 353)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(453, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 324)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(453, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 324)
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
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(453, 86)
        Me.pnlHeader.TabIndex = 4
        '
        'grConUTIStateMaster
        '
        Me.grConUTIStateMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConUTIStateMaster.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConUTIStateMaster.Location = New System.Drawing.Point(0, 115)
        Me.grConUTIStateMaster.MainView = Me.grVwUTIStateMaster
        Me.grConUTIStateMaster.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConUTIStateMaster.MenuManager = Me.brMainMenu
        Me.grConUTIStateMaster.Name = "grConUTIStateMaster"
        Me.grConUTIStateMaster.Size = New System.Drawing.Size(453, 238)
        Me.grConUTIStateMaster.TabIndex = 223
        Me.grConUTIStateMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwUTIStateMaster})
        '
        'grVwUTIStateMaster
        '
        Me.grVwUTIStateMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwUTIStateMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwUTIStateMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwUTIStateMaster.ColumnPanelRowHeight = 20
        Me.grVwUTIStateMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NSTATECODE, Me.CSTATENAME})
        Me.grVwUTIStateMaster.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwUTIStateMaster.GridControl = Me.grConUTIStateMaster
        Me.grVwUTIStateMaster.Name = "grVwUTIStateMaster"
        Me.grVwUTIStateMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwUTIStateMaster.OptionsCustomization.AllowColumnResizing = False
        Me.grVwUTIStateMaster.OptionsCustomization.AllowGroup = False
        Me.grVwUTIStateMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwUTIStateMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwUTIStateMaster.OptionsView.RowAutoHeight = True
        Me.grVwUTIStateMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwUTIStateMaster.OptionsView.ShowGroupPanel = False
        '
        'NSTATECODE
        '
        Me.NSTATECODE.Caption = "Code"
        Me.NSTATECODE.FieldName = "NSTATECODE"
        Me.NSTATECODE.Name = "NSTATECODE"
        Me.NSTATECODE.OptionsFilter.AllowFilter = False
        Me.NSTATECODE.Visible = True
        Me.NSTATECODE.VisibleIndex = 0
        Me.NSTATECODE.Width = 90
        '
        'CSTATENAME
        '
        Me.CSTATENAME.Caption = "State Name"
        Me.CSTATENAME.FieldName = "CSTATENAME"
        Me.CSTATENAME.Name = "CSTATENAME"
        Me.CSTATENAME.OptionsFilter.AllowFilter = False
        Me.CSTATENAME.Visible = True
        Me.CSTATENAME.VisibleIndex = 1
        Me.CSTATENAME.Width = 315
        '
        'frmUtiStateMast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(453, 353)
        Me.Controls.Add(Me.grConUTIStateMaster)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmUtiStateMast"
        Me.Text = "UTI State Master"
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSubProductDetails.ResumeLayout(False)
        Me.GrpSubProductDetails.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtStateCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtStateName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUtiStateMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConUTIStateMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwUTIStateMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GrpSubProductDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblStateName As DevExpress.XtraEditors.LabelControl
    Private WithEvents ctxtStateName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblStateCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgUtiStateMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents ntxtStateCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConUTIStateMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwUTIStateMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NSTATECODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CSTATENAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
End Class
