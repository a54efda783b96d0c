<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtiTaxStMast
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUtiTaxStMast))
        Me.GrpUTITaxStatusMaster = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ntxtStatusCode = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblPersonalStatusCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPersonalCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblTaxStatusName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtStatusName = New DevExpress.XtraEditors.TextEdit()
        Me.lblTaxStatusCode = New DevExpress.XtraEditors.LabelControl()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgUTITaxStatusMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grConUTITaxMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwUTITaxMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NTAXSTATUSCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CTAXSTATUSNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CPERSONALSTATUSCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GrpUTITaxStatusMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpUTITaxStatusMaster.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtStatusCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPersonalCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtStatusName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUTITaxStatusMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grConUTITaxMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwUTITaxMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpUTITaxStatusMaster
        '
        Me.GrpUTITaxStatusMaster.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpUTITaxStatusMaster.Appearance.Options.UseFont = True
        Me.GrpUTITaxStatusMaster.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpUTITaxStatusMaster.AppearanceCaption.Options.UseFont = True
        Me.GrpUTITaxStatusMaster.Controls.Add(Me.DNFillDisplay)
        Me.GrpUTITaxStatusMaster.Controls.Add(Me.ntxtStatusCode)
        Me.GrpUTITaxStatusMaster.Controls.Add(Me.lblPersonalStatusCode)
        Me.GrpUTITaxStatusMaster.Controls.Add(Me.ctxtPersonalCode)
        Me.GrpUTITaxStatusMaster.Controls.Add(Me.lblTaxStatusName)
        Me.GrpUTITaxStatusMaster.Controls.Add(Me.ctxtStatusName)
        Me.GrpUTITaxStatusMaster.Controls.Add(Me.lblTaxStatusCode)
        Me.GrpUTITaxStatusMaster.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpUTITaxStatusMaster.Location = New System.Drawing.Point(2, 2)
        Me.GrpUTITaxStatusMaster.Name = "GrpUTITaxStatusMaster"
        Me.GrpUTITaxStatusMaster.Size = New System.Drawing.Size(455, 91)
        Me.GrpUTITaxStatusMaster.TabIndex = 0
        Me.GrpUTITaxStatusMaster.Text = "Group"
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(243, 0)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 22)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "  {0}/{1}"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'ntxtStatusCode
        '
        Me.ntxtStatusCode.EnterMoveNextControl = True
        Me.ntxtStatusCode.Location = New System.Drawing.Point(137, 26)
        Me.ntxtStatusCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtStatusCode.Name = "ntxtStatusCode"
        Me.ntxtStatusCode.Properties.Appearance.Options.UseTextOptions = True
        Me.ntxtStatusCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtStatusCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ntxtStatusCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtStatusCode.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ntxtStatusCode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtStatusCode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ntxtStatusCode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtStatusCode.Properties.AutoHeight = False
        Me.ntxtStatusCode.Properties.Mask.EditMask = "d"
        Me.ntxtStatusCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ntxtStatusCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ntxtStatusCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ntxtStatusCode.Properties.MaxLength = 5
        Me.ntxtStatusCode.Size = New System.Drawing.Size(67, 19)
        Me.ntxtStatusCode.StyleController = Me.stccTextController
        Me.ntxtStatusCode.TabIndex = 1
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'lblPersonalStatusCode
        '
        Me.lblPersonalStatusCode.Location = New System.Drawing.Point(9, 67)
        Me.lblPersonalStatusCode.Name = "lblPersonalStatusCode"
        Me.lblPersonalStatusCode.Size = New System.Drawing.Size(107, 14)
        Me.lblPersonalStatusCode.StyleController = Me.stccLabelController
        Me.lblPersonalStatusCode.TabIndex = 192
        Me.lblPersonalStatusCode.Text = "Personal Status Code "
        '
        'ctxtPersonalCode
        '
        Me.ctxtPersonalCode.EnterMoveNextControl = True
        Me.ctxtPersonalCode.Location = New System.Drawing.Point(137, 67)
        Me.ctxtPersonalCode.Name = "ctxtPersonalCode"
        Me.ctxtPersonalCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ctxtPersonalCode.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPersonalCode.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtPersonalCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtPersonalCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPersonalCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtPersonalCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPersonalCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtPersonalCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPersonalCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtPersonalCode.Properties.AutoHeight = False
        Me.ctxtPersonalCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPersonalCode.Properties.MaxLength = 3
        Me.ctxtPersonalCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtPersonalCode.Size = New System.Drawing.Size(47, 19)
        Me.ctxtPersonalCode.StyleController = Me.stccTextController
        Me.ctxtPersonalCode.TabIndex = 3
        '
        'lblTaxStatusName
        '
        Me.lblTaxStatusName.Location = New System.Drawing.Point(9, 46)
        Me.lblTaxStatusName.Name = "lblTaxStatusName"
        Me.lblTaxStatusName.Size = New System.Drawing.Size(86, 14)
        Me.lblTaxStatusName.StyleController = Me.stccLabelController
        Me.lblTaxStatusName.TabIndex = 190
        Me.lblTaxStatusName.Text = "Tax Status Name "
        '
        'ctxtStatusName
        '
        Me.ctxtStatusName.EnterMoveNextControl = True
        Me.ctxtStatusName.Location = New System.Drawing.Point(137, 46)
        Me.ctxtStatusName.Name = "ctxtStatusName"
        Me.ctxtStatusName.Properties.AutoHeight = False
        Me.ctxtStatusName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtStatusName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtStatusName.Properties.MaxLength = 25
        Me.ctxtStatusName.Size = New System.Drawing.Size(283, 19)
        Me.ctxtStatusName.StyleController = Me.stccTextController
        Me.ctxtStatusName.TabIndex = 2
        Me.ctxtStatusName.Tag = "TEXTBOX"
        '
        'lblTaxStatusCode
        '
        Me.lblTaxStatusCode.Location = New System.Drawing.Point(9, 26)
        Me.lblTaxStatusCode.Name = "lblTaxStatusCode"
        Me.lblTaxStatusCode.Size = New System.Drawing.Size(83, 14)
        Me.lblTaxStatusCode.StyleController = Me.stccLabelController
        Me.lblTaxStatusCode.TabIndex = 0
        Me.lblTaxStatusCode.Text = "Tax Status Code"
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'imgUTITaxStatusMaster
        '
        Me.imgUTITaxStatusMaster.ImageStream = CType(resources.GetObject("imgUTITaxStatusMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgUTITaxStatusMaster.Images.SetKeyName(0, "file.ico")
        Me.imgUTITaxStatusMaster.Images.SetKeyName(1, "cancel.ico")
        Me.imgUTITaxStatusMaster.Images.SetKeyName(2, "edit_ok.ico")
        Me.imgUTITaxStatusMaster.Images.SetKeyName(3, "new.ico")
        Me.imgUTITaxStatusMaster.Images.SetKeyName(4, "modify.ico")
        Me.imgUTITaxStatusMaster.Images.SetKeyName(5, "delete.ico")
        Me.imgUTITaxStatusMaster.Images.SetKeyName(6, "quit.ico")
        Me.imgUTITaxStatusMaster.Images.SetKeyName(7, "help.ico")
        Me.imgUTITaxStatusMaster.Images.SetKeyName(8, "previous-30x28xnolines.ico")
        Me.imgUTITaxStatusMaster.Images.SetKeyName(9, "next.ico")
        Me.imgUTITaxStatusMaster.Images.SetKeyName(10, "first-30x28xnolines.ico")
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
        Me.brMainMenu.Images = Me.imgUTITaxStatusMaster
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
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(459, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 366)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(459, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 337)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(459, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 337)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GrpUTITaxStatusMaster)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 29)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(459, 93)
        Me.PanelControl1.TabIndex = 4
        '
        'grConUTITaxMaster
        '
        Me.grConUTITaxMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConUTITaxMaster.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConUTITaxMaster.Location = New System.Drawing.Point(0, 122)
        Me.grConUTITaxMaster.MainView = Me.grVwUTITaxMaster
        Me.grConUTITaxMaster.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConUTITaxMaster.MenuManager = Me.brMainMenu
        Me.grConUTITaxMaster.Name = "grConUTITaxMaster"
        Me.grConUTITaxMaster.Size = New System.Drawing.Size(459, 244)
        Me.grConUTITaxMaster.TabIndex = 233
        Me.grConUTITaxMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwUTITaxMaster})
        '
        'grVwUTITaxMaster
        '
        Me.grVwUTITaxMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwUTITaxMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwUTITaxMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwUTITaxMaster.ColumnPanelRowHeight = 20
        Me.grVwUTITaxMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NTAXSTATUSCODE, Me.CTAXSTATUSNAME, Me.CPERSONALSTATUSCODE})
        Me.grVwUTITaxMaster.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwUTITaxMaster.GridControl = Me.grConUTITaxMaster
        Me.grVwUTITaxMaster.Name = "grVwUTITaxMaster"
        Me.grVwUTITaxMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwUTITaxMaster.OptionsCustomization.AllowColumnResizing = False
        Me.grVwUTITaxMaster.OptionsCustomization.AllowGroup = False
        Me.grVwUTITaxMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwUTITaxMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwUTITaxMaster.OptionsView.RowAutoHeight = True
        Me.grVwUTITaxMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwUTITaxMaster.OptionsView.ShowGroupPanel = False
        '
        'NTAXSTATUSCODE
        '
        Me.NTAXSTATUSCODE.Caption = "Code"
        Me.NTAXSTATUSCODE.FieldName = "NTAXSTATUSCODE"
        Me.NTAXSTATUSCODE.Name = "NTAXSTATUSCODE"
        Me.NTAXSTATUSCODE.OptionsFilter.AllowFilter = False
        Me.NTAXSTATUSCODE.Visible = True
        Me.NTAXSTATUSCODE.VisibleIndex = 0
        Me.NTAXSTATUSCODE.Width = 83
        '
        'CTAXSTATUSNAME
        '
        Me.CTAXSTATUSNAME.Caption = "Tax Status Name "
        Me.CTAXSTATUSNAME.FieldName = "CTAXSTATUSNAME"
        Me.CTAXSTATUSNAME.Name = "CTAXSTATUSNAME"
        Me.CTAXSTATUSNAME.OptionsFilter.AllowFilter = False
        Me.CTAXSTATUSNAME.Visible = True
        Me.CTAXSTATUSNAME.VisibleIndex = 1
        Me.CTAXSTATUSNAME.Width = 280
        '
        'CPERSONALSTATUSCODE
        '
        Me.CPERSONALSTATUSCODE.Caption = "Personal Status Code "
        Me.CPERSONALSTATUSCODE.FieldName = "CPERSONALSTATUSCODE"
        Me.CPERSONALSTATUSCODE.Name = "CPERSONALSTATUSCODE"
        Me.CPERSONALSTATUSCODE.OptionsFilter.AllowFilter = False
        Me.CPERSONALSTATUSCODE.Visible = True
        Me.CPERSONALSTATUSCODE.VisibleIndex = 2
        Me.CPERSONALSTATUSCODE.Width = 116
        '
        'frmUtiTaxStMast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 366)
        Me.Controls.Add(Me.grConUTITaxMaster)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmUtiTaxStMast"
        Me.Text = "Group"
        CType(Me.GrpUTITaxStatusMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpUTITaxStatusMaster.ResumeLayout(False)
        Me.GrpUTITaxStatusMaster.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtStatusCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPersonalCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtStatusName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUTITaxStatusMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grConUTITaxMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwUTITaxMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GrpUTITaxStatusMaster As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblTaxStatusName As DevExpress.XtraEditors.LabelControl
    Private WithEvents ctxtStatusName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblTaxStatusCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblPersonalStatusCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtPersonalCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents imgUTITaxStatusMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents ntxtStatusCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConUTITaxMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwUTITaxMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CTAXSTATUSNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CPERSONALSTATUSCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NTAXSTATUSCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
End Class
