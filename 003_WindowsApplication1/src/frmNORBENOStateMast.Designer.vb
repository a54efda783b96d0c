<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORBENOStateMast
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNORBENOStateMast))
        Me.GrpSubProductDetails = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblStateName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtStateName = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblStateCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtStateCode = New DevExpress.XtraEditors.TextEdit()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgNORBENOStateMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConNORBENOStateMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwNORBENOStateMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CSTATECODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSTATENAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSubProductDetails.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtStateName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtStateCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNORBENOStateMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConNORBENOStateMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwNORBENOStateMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpSubProductDetails
        '
        Me.GrpSubProductDetails.Appearance.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.GrpSubProductDetails.Appearance.Options.UseFont = True
        Me.GrpSubProductDetails.AppearanceCaption.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.GrpSubProductDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpSubProductDetails.Controls.Add(Me.DNFillDisplay)
        Me.GrpSubProductDetails.Controls.Add(Me.lblStateName)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtStateName)
        Me.GrpSubProductDetails.Controls.Add(Me.lblStateCode)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtStateCode)
        Me.GrpSubProductDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpSubProductDetails.Location = New System.Drawing.Point(2, 2)
        Me.GrpSubProductDetails.Name = "GrpSubProductDetails"
        Me.GrpSubProductDetails.Size = New System.Drawing.Size(469, 77)
        Me.GrpSubProductDetails.TabIndex = 3
        Me.GrpSubProductDetails.Text = "NORBENO State Master"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(290, 0)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 22)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "Record {0} of {1}"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'lblStateName
        '
        Me.lblStateName.Location = New System.Drawing.Point(12, 53)
        Me.lblStateName.Name = "lblStateName"
        Me.lblStateName.Size = New System.Drawing.Size(71, 16)
        Me.lblStateName.StyleController = Me.stccLabelController
        Me.lblStateName.TabIndex = 190
        Me.lblStateName.Text = "State Name"
        '
        'ctxtStateName
        '
        Me.ctxtStateName.EnterMoveNextControl = True
        Me.ctxtStateName.Location = New System.Drawing.Point(99, 50)
        Me.ctxtStateName.Name = "ctxtStateName"
        Me.ctxtStateName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtStateName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtStateName.Properties.MaxLength = 50
        Me.ctxtStateName.Size = New System.Drawing.Size(271, 22)
        Me.ctxtStateName.StyleController = Me.stccTextController
        Me.ctxtStateName.TabIndex = 1
        Me.ctxtStateName.Tag = "cStateName"
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'lblStateCode
        '
        Me.lblStateCode.Location = New System.Drawing.Point(12, 28)
        Me.lblStateCode.Name = "lblStateCode"
        Me.lblStateCode.Size = New System.Drawing.Size(66, 16)
        Me.lblStateCode.StyleController = Me.stccLabelController
        Me.lblStateCode.TabIndex = 0
        Me.lblStateCode.Text = "State Code"
        '
        'ctxtStateCode
        '
        Me.ctxtStateCode.EnterMoveNextControl = True
        Me.ctxtStateCode.Location = New System.Drawing.Point(99, 25)
        Me.ctxtStateCode.Name = "ctxtStateCode"
        Me.ctxtStateCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtStateCode.Properties.MaxLength = 5
        Me.ctxtStateCode.Size = New System.Drawing.Size(96, 22)
        Me.ctxtStateCode.StyleController = Me.stccTextController
        Me.ctxtStateCode.TabIndex = 0
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.[Auto]
        '
        'imgNORBENOStateMaster
        '
        Me.imgNORBENOStateMaster.ImageStream = CType(resources.GetObject("imgNORBENOStateMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgNORBENOStateMaster.Images.SetKeyName(0, "add_new.png")
        Me.imgNORBENOStateMaster.Images.SetKeyName(1, "edit2.png")
        Me.imgNORBENOStateMaster.Images.SetKeyName(2, "save_all.png")
        Me.imgNORBENOStateMaster.Images.SetKeyName(3, "cancel.png")
        Me.imgNORBENOStateMaster.Images.SetKeyName(4, "delete.png")
        Me.imgNORBENOStateMaster.Images.SetKeyName(5, "FindHS.png")
        Me.imgNORBENOStateMaster.Images.SetKeyName(6, "print2.png")
        Me.imgNORBENOStateMaster.Images.SetKeyName(7, "Application_Exit.png")
        Me.imgNORBENOStateMaster.Images.SetKeyName(8, "grid.png")
        Me.imgNORBENOStateMaster.Images.SetKeyName(9, "refresh.png")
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
        Me.brMainMenu.Images = Me.imgNORBENOStateMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.barDockControlTop.Size = New System.Drawing.Size(473, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 338)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(473, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 309)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(473, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 309)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.grConNORBENOStateMaster)
        Me.pnlHeader.Controls.Add(Me.GrpSubProductDetails)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(473, 309)
        Me.pnlHeader.TabIndex = 4
        '
        'grConNORBENOStateMaster
        '
        Me.grConNORBENOStateMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConNORBENOStateMaster.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNORBENOStateMaster.Location = New System.Drawing.Point(2, 79)
        Me.grConNORBENOStateMaster.MainView = Me.grVwNORBENOStateMaster
        Me.grConNORBENOStateMaster.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNORBENOStateMaster.MenuManager = Me.brMainMenu
        Me.grConNORBENOStateMaster.Name = "grConNORBENOStateMaster"
        Me.grConNORBENOStateMaster.Size = New System.Drawing.Size(469, 228)
        Me.grConNORBENOStateMaster.TabIndex = 221
        Me.grConNORBENOStateMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwNORBENOStateMaster, Me.GridView2})
        '
        'grVwNORBENOStateMaster
        '
        Me.grVwNORBENOStateMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwNORBENOStateMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwNORBENOStateMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwNORBENOStateMaster.ColumnPanelRowHeight = 20
        Me.grVwNORBENOStateMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CSTATECODE, Me.CSTATENAME})
        Me.grVwNORBENOStateMaster.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwNORBENOStateMaster.GridControl = Me.grConNORBENOStateMaster
        Me.grVwNORBENOStateMaster.Name = "grVwNORBENOStateMaster"
        Me.grVwNORBENOStateMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwNORBENOStateMaster.OptionsCustomization.AllowColumnResizing = False
        Me.grVwNORBENOStateMaster.OptionsCustomization.AllowGroup = False
        Me.grVwNORBENOStateMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwNORBENOStateMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwNORBENOStateMaster.OptionsView.RowAutoHeight = True
        Me.grVwNORBENOStateMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwNORBENOStateMaster.OptionsView.ShowGroupPanel = False
        '
        'CSTATECODE
        '
        Me.CSTATECODE.Caption = "State Code"
        Me.CSTATECODE.FieldName = "CSTATECODE"
        Me.CSTATECODE.Name = "CSTATECODE"
        Me.CSTATECODE.OptionsFilter.AllowFilter = False
        Me.CSTATECODE.Visible = True
        Me.CSTATECODE.VisibleIndex = 0
        Me.CSTATECODE.Width = 100
        '
        'CSTATENAME
        '
        Me.CSTATENAME.Caption = "State Name"
        Me.CSTATENAME.FieldName = "CSTATENAME"
        Me.CSTATENAME.Name = "CSTATENAME"
        Me.CSTATENAME.OptionsFilter.AllowFilter = False
        Me.CSTATENAME.Visible = True
        Me.CSTATENAME.VisibleIndex = 1
        Me.CSTATENAME.Width = 321
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConNORBENOStateMaster
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'frmNORBENOStateMast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 338)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmNORBENOStateMast"
        Me.Text = "NORBENO State Mast"
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSubProductDetails.ResumeLayout(False)
        Me.GrpSubProductDetails.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtStateName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtStateCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgNORBENOStateMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConNORBENOStateMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwNORBENOStateMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GrpSubProductDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblStateName As DevExpress.XtraEditors.LabelControl
    Private WithEvents ctxtStateName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblStateCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtStateCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgNORBENOStateMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConNORBENOStateMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwNORBENOStateMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CSTATECODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CSTATENAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
End Class
