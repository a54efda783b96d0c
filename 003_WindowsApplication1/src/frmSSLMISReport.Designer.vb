<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSSLMISReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSSLMISReport))
        Me.GrpSubProductDetails = New DevExpress.XtraEditors.GroupControl()
        Me.leMISreportOption = New DevExpress.XtraEditors.LookUpEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgProfileMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ddpTodate = New DevExpress.XtraEditors.DateEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.nchkEntireDate = New DevExpress.XtraEditors.CheckEdit()
        Me.lbldatefrom = New DevExpress.XtraEditors.LabelControl()
        Me.ddpFromdate = New DevExpress.XtraEditors.DateEdit()
        Me.lblDateTo = New DevExpress.XtraEditors.LabelControl()
        Me.lblProfileCode = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConSSLMISDet = New DevExpress.XtraGrid.GridControl()
        Me.grVwSSLMISDet = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.GrpSubProductDetails,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GrpSubProductDetails.SuspendLayout
        CType(Me.leMISreportOption.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.brMainMenu,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.imgProfileMaster,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GroupBox1.SuspendLayout
        CType(Me.ddpTodate.Properties.CalendarTimeProperties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ddpTodate.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.stccTextController,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.nchkEntireDate.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ddpFromdate.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.stccLabelController,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.DxErrorProvider,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.DxValidationProvider,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.pnlHeader,System.ComponentModel.ISupportInitialize).BeginInit
        Me.pnlHeader.SuspendLayout
        CType(Me.grConSSLMISDet,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.grVwSSLMISDet,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'GrpSubProductDetails
        '
        Me.GrpSubProductDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GrpSubProductDetails.Appearance.Options.UseFont = true
        Me.GrpSubProductDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GrpSubProductDetails.AppearanceCaption.Options.UseFont = true
        Me.GrpSubProductDetails.Controls.Add(Me.leMISreportOption)
        Me.GrpSubProductDetails.Controls.Add(Me.GroupBox1)
        Me.GrpSubProductDetails.Controls.Add(Me.lblProfileCode)
        Me.GrpSubProductDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpSubProductDetails.Location = New System.Drawing.Point(2, 2)
        Me.GrpSubProductDetails.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpSubProductDetails.Name = "GrpSubProductDetails"
        Me.GrpSubProductDetails.Size = New System.Drawing.Size(624, 78)
        Me.GrpSubProductDetails.TabIndex = 3
        Me.GrpSubProductDetails.Text = "SSL MIS Report"
        '
        'leMISreportOption
        '
        Me.leMISreportOption.Location = New System.Drawing.Point(426, 46)
        Me.leMISreportOption.MenuManager = Me.brMainMenu
        Me.leMISreportOption.Name = "leMISreportOption"
        Me.leMISreportOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMISreportOption.Properties.NullText = ""
        Me.leMISreportOption.Size = New System.Drawing.Size(178, 20)
        Me.leMISreportOption.TabIndex = 237
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = false
        Me.brMainMenu.AllowQuickCustomization = false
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
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = true
        Me.Bar1.BarName = "Bar2"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = false
        Me.Bar1.OptionsBar.DisableClose = true
        Me.Bar1.OptionsBar.DisableCustomization = true
        Me.Bar1.OptionsBar.DrawDragBorder = false
        Me.Bar1.OptionsBar.RotateWhenVertical = false
        Me.Bar1.OptionsBar.UseWholeRow = true
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = false
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(628, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = false
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 390)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(628, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = false
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 361)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = false
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(628, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 361)
        '
        'imgProfileMaster
        '
        Me.imgProfileMaster.ImageStream = CType(resources.GetObject("imgProfileMaster.ImageStream"),DevExpress.Utils.ImageCollectionStreamer)
        Me.imgProfileMaster.Images.SetKeyName(0, "View")
        Me.imgProfileMaster.Images.SetKeyName(1, "Save1")
        Me.imgProfileMaster.Images.SetKeyName(2, "Exit")
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ddpTodate)
        Me.GroupBox1.Controls.Add(Me.nchkEntireDate)
        Me.GroupBox1.Controls.Add(Me.lbldatefrom)
        Me.GroupBox1.Controls.Add(Me.ddpFromdate)
        Me.GroupBox1.Controls.Add(Me.lblDateTo)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(269, 50)
        Me.GroupBox1.TabIndex = 236
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "EntryDate:"
        '
        'ddpTodate
        '
        Me.ddpTodate.EditValue = New Date(2018, 10, 1, 16, 23, 42, 0)
        Me.ddpTodate.Location = New System.Drawing.Point(163, 23)
        Me.ddpTodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpTodate.Name = "ddpTodate"
        Me.ddpTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpTodate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpTodate.Size = New System.Drawing.Size(99, 20)
        Me.ddpTodate.StyleController = Me.stccTextController
        Me.ddpTodate.TabIndex = 10
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = true
        Me.stccTextController.Appearance.Options.UseForeColor = true
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = true
        Me.stccTextController.AppearanceDisabled.Options.UseFont = true
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = true
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = true
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = true
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = true
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = true
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = true
        Me.stccTextController.AppearanceFocused.Options.UseFont = true
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = true
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = true
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = true
        '
        'nchkEntireDate
        '
        Me.nchkEntireDate.Location = New System.Drawing.Point(83, -2)
        Me.nchkEntireDate.Name = "nchkEntireDate"
        Me.nchkEntireDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.nchkEntireDate.Properties.Appearance.Options.UseFont = true
        Me.nchkEntireDate.Properties.Caption = ""
        Me.nchkEntireDate.Size = New System.Drawing.Size(19, 19)
        Me.nchkEntireDate.TabIndex = 14
        '
        'lbldatefrom
        '
        Me.lbldatefrom.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lbldatefrom.Appearance.Options.UseFont = true
        Me.lbldatefrom.Location = New System.Drawing.Point(6, 26)
        Me.lbldatefrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbldatefrom.Name = "lbldatefrom"
        Me.lbldatefrom.Size = New System.Drawing.Size(25, 14)
        Me.lbldatefrom.TabIndex = 8
        Me.lbldatefrom.Text = "From"
        '
        'ddpFromdate
        '
        Me.ddpFromdate.EditValue = New Date(2018, 10, 1, 16, 23, 34, 0)
        Me.ddpFromdate.Location = New System.Drawing.Point(39, 23)
        Me.ddpFromdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpFromdate.Name = "ddpFromdate"
        Me.ddpFromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpFromdate.Size = New System.Drawing.Size(99, 20)
        Me.ddpFromdate.StyleController = Me.stccTextController
        Me.ddpFromdate.TabIndex = 7
        '
        'lblDateTo
        '
        Me.lblDateTo.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblDateTo.Appearance.Options.UseFont = true
        Me.lblDateTo.Location = New System.Drawing.Point(144, 26)
        Me.lblDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(13, 14)
        Me.lblDateTo.TabIndex = 11
        Me.lblDateTo.Text = "To"
        '
        'lblProfileCode
        '
        Me.lblProfileCode.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblProfileCode.Appearance.Options.UseFont = true
        Me.lblProfileCode.Location = New System.Drawing.Point(326, 49)
        Me.lblProfileCode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblProfileCode.Name = "lblProfileCode"
        Me.lblProfileCode.Size = New System.Drawing.Size(93, 14)
        Me.lblProfileCode.StyleController = Me.stccLabelController
        Me.lblProfileCode.TabIndex = 232
        Me.lblProfileCode.Text = "MIS Report Option"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stccLabelController.Appearance.Options.UseFont = true
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = true
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = true
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = true
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = true
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = true
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = true
        Me.stccLabelController.AppearanceFocused.Options.UseFont = true
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = true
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
        Me.pnlHeader.Controls.Add(Me.grConSSLMISDet)
        Me.pnlHeader.Controls.Add(Me.GrpSubProductDetails)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(628, 361)
        Me.pnlHeader.TabIndex = 4
        '
        'grConSSLMISDet
        '
        Me.grConSSLMISDet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConSSLMISDet.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConSSLMISDet.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.grConSSLMISDet.Location = New System.Drawing.Point(2, 80)
        Me.grConSSLMISDet.MainView = Me.grVwSSLMISDet
        Me.grConSSLMISDet.Margin = New System.Windows.Forms.Padding(2)
        Me.grConSSLMISDet.MenuManager = Me.brMainMenu
        Me.grConSSLMISDet.Name = "grConSSLMISDet"
        Me.grConSSLMISDet.Size = New System.Drawing.Size(624, 279)
        Me.grConSSLMISDet.TabIndex = 4
        Me.grConSSLMISDet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwSSLMISDet})
        '
        'grVwSSLMISDet
        '
        Me.grVwSSLMISDet.Appearance.HeaderPanel.Options.UseTextOptions = true
        Me.grVwSSLMISDet.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwSSLMISDet.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.grVwSSLMISDet.ColumnPanelRowHeight = 20
        Me.grVwSSLMISDet.GridControl = Me.grConSSLMISDet
        Me.grVwSSLMISDet.Name = "grVwSSLMISDet"
        Me.grVwSSLMISDet.OptionsCustomization.AllowColumnMoving = false
        Me.grVwSSLMISDet.OptionsCustomization.AllowColumnResizing = false
        Me.grVwSSLMISDet.OptionsCustomization.AllowGroup = false
        Me.grVwSSLMISDet.OptionsDetail.AutoZoomDetail = true
        Me.grVwSSLMISDet.OptionsMenu.EnableColumnMenu = false
        Me.grVwSSLMISDet.OptionsView.RowAutoHeight = true
        Me.grVwSSLMISDet.OptionsView.ShowAutoFilterRow = true
        Me.grVwSSLMISDet.OptionsView.ShowGroupPanel = false
        '
        'frmSSLMISReport
        '
        Me.Appearance.Options.UseFont = true
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 14!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(628, 390)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmSSLMISReport"
        Me.Text = "SSL MIS Reports"
        CType(Me.GrpSubProductDetails,System.ComponentModel.ISupportInitialize).EndInit
        Me.GrpSubProductDetails.ResumeLayout(false)
        Me.GrpSubProductDetails.PerformLayout
        CType(Me.leMISreportOption.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.brMainMenu,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.imgProfileMaster,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        CType(Me.ddpTodate.Properties.CalendarTimeProperties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ddpTodate.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.stccTextController,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nchkEntireDate.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ddpFromdate.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.stccLabelController,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.DxErrorProvider,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.DxValidationProvider,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pnlHeader,System.ComponentModel.ISupportInitialize).EndInit
        Me.pnlHeader.ResumeLayout(false)
        CType(Me.grConSSLMISDet,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.grVwSSLMISDet,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents GrpSubProductDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents lblProfileCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConSSLMISDet As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwSSLMISDet As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents imgProfileMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents ddpTodate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lbldatefrom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ddpFromdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblDateTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nchkEntireDate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents leMISreportOption As DevExpress.XtraEditors.LookUpEdit
End Class
