<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmProfileMaster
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProfileMaster))
        Me.GrpSubProductDetails = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtDestProfileName = New DevExpress.XtraEditors.TextEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgProfileMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ntxtReviewPeriod = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.chkcboScoreabove65 = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.chkcboScorebelow65 = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtProfileName = New DevExpress.XtraEditors.TextEdit()
        Me.lblProfileName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtProfileCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblProfileCode = New DevExpress.XtraEditors.LabelControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConProfileMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwProfileMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSubProductDetails.SuspendLayout()
        CType(Me.ctxtDestProfileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgProfileMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtReviewPeriod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkcboScoreabove65.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkcboScorebelow65.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProfileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProfileCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConProfileMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwProfileMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpSubProductDetails
        '
        Me.GrpSubProductDetails.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.Appearance.Options.UseFont = True
        Me.GrpSubProductDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtDestProfileName)
        Me.GrpSubProductDetails.Controls.Add(Me.LabelControl4)
        Me.GrpSubProductDetails.Controls.Add(Me.ntxtReviewPeriod)
        Me.GrpSubProductDetails.Controls.Add(Me.LabelControl3)
        Me.GrpSubProductDetails.Controls.Add(Me.chkcboScoreabove65)
        Me.GrpSubProductDetails.Controls.Add(Me.LabelControl2)
        Me.GrpSubProductDetails.Controls.Add(Me.chkcboScorebelow65)
        Me.GrpSubProductDetails.Controls.Add(Me.LabelControl1)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtProfileName)
        Me.GrpSubProductDetails.Controls.Add(Me.lblProfileName)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtProfileCode)
        Me.GrpSubProductDetails.Controls.Add(Me.lblProfileCode)
        Me.GrpSubProductDetails.Controls.Add(Me.DNFillDisplay)
        Me.GrpSubProductDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpSubProductDetails.Location = New System.Drawing.Point(2, 2)
        Me.GrpSubProductDetails.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpSubProductDetails.Name = "GrpSubProductDetails"
        Me.GrpSubProductDetails.Size = New System.Drawing.Size(667, 166)
        Me.GrpSubProductDetails.TabIndex = 3
        Me.GrpSubProductDetails.Text = "Main Details"
        '
        'ctxtDestProfileName
        '
        Me.ctxtDestProfileName.EnterMoveNextControl = True
        Me.ctxtDestProfileName.Location = New System.Drawing.Point(128, 78)
        Me.ctxtDestProfileName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ctxtDestProfileName.MenuManager = Me.brMainMenu
        Me.ctxtDestProfileName.Name = "ctxtDestProfileName"
        Me.ctxtDestProfileName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDestProfileName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtDestProfileName.Properties.MaxLength = 50
        Me.ctxtDestProfileName.Size = New System.Drawing.Size(476, 22)
        Me.ctxtDestProfileName.StyleController = Me.stccTextController
        Me.ctxtDestProfileName.TabIndex = 243
        Me.ctxtDestProfileName.Tag = "First Name"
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
        Me.Bar1.Text = "UTI-City Master "
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(671, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 474)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(671, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 445)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(671, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 445)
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
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(12, 81)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(111, 16)
        Me.LabelControl4.StyleController = Me.stccLabelController
        Me.LabelControl4.TabIndex = 242
        Me.LabelControl4.Text = "Dest Profile Name"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'ntxtReviewPeriod
        '
        Me.ntxtReviewPeriod.EnterMoveNextControl = True
        Me.ntxtReviewPeriod.Location = New System.Drawing.Point(128, 129)
        Me.ntxtReviewPeriod.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ntxtReviewPeriod.MenuManager = Me.brMainMenu
        Me.ntxtReviewPeriod.Name = "ntxtReviewPeriod"
        Me.ntxtReviewPeriod.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtReviewPeriod.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ntxtReviewPeriod.Properties.MaxLength = 4
        Me.ntxtReviewPeriod.Size = New System.Drawing.Size(257, 22)
        Me.ntxtReviewPeriod.StyleController = Me.stccTextController
        Me.ntxtReviewPeriod.TabIndex = 241
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 132)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(84, 16)
        Me.LabelControl3.StyleController = Me.stccLabelController
        Me.LabelControl3.TabIndex = 240
        Me.LabelControl3.Text = "Review Period"
        '
        'chkcboScoreabove65
        '
        Me.chkcboScoreabove65.Location = New System.Drawing.Point(422, 103)
        Me.chkcboScoreabove65.MenuManager = Me.brMainMenu
        Me.chkcboScoreabove65.Name = "chkcboScoreabove65"
        Me.chkcboScoreabove65.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkcboScoreabove65.Size = New System.Drawing.Size(182, 22)
        Me.chkcboScoreabove65.StyleController = Me.stccTextController
        Me.chkcboScoreabove65.TabIndex = 239
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(317, 106)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(98, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 238
        Me.LabelControl2.Text = "Score (Above 65)"
        '
        'chkcboScorebelow65
        '
        Me.chkcboScorebelow65.EditValue = ""
        Me.chkcboScorebelow65.Location = New System.Drawing.Point(128, 104)
        Me.chkcboScorebelow65.MenuManager = Me.brMainMenu
        Me.chkcboScorebelow65.Name = "chkcboScorebelow65"
        Me.chkcboScorebelow65.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkcboScorebelow65.Size = New System.Drawing.Size(180, 22)
        Me.chkcboScorebelow65.StyleController = Me.stccTextController
        Me.chkcboScorebelow65.TabIndex = 237
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 107)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(97, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 236
        Me.LabelControl1.Text = "Score (below 65)"
        '
        'ctxtProfileName
        '
        Me.ctxtProfileName.EnterMoveNextControl = True
        Me.ctxtProfileName.Location = New System.Drawing.Point(128, 54)
        Me.ctxtProfileName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ctxtProfileName.MenuManager = Me.brMainMenu
        Me.ctxtProfileName.Name = "ctxtProfileName"
        Me.ctxtProfileName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtProfileName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtProfileName.Properties.MaxLength = 50
        Me.ctxtProfileName.Size = New System.Drawing.Size(476, 22)
        Me.ctxtProfileName.StyleController = Me.stccTextController
        Me.ctxtProfileName.TabIndex = 235
        Me.ctxtProfileName.Tag = "First Name"
        '
        'lblProfileName
        '
        Me.lblProfileName.Location = New System.Drawing.Point(12, 57)
        Me.lblProfileName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblProfileName.Name = "lblProfileName"
        Me.lblProfileName.Size = New System.Drawing.Size(78, 16)
        Me.lblProfileName.StyleController = Me.stccLabelController
        Me.lblProfileName.TabIndex = 234
        Me.lblProfileName.Text = "Profile Name"
        '
        'ctxtProfileCode
        '
        Me.ctxtProfileCode.EnterMoveNextControl = True
        Me.ctxtProfileCode.Location = New System.Drawing.Point(128, 28)
        Me.ctxtProfileCode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ctxtProfileCode.MenuManager = Me.brMainMenu
        Me.ctxtProfileCode.Name = "ctxtProfileCode"
        Me.ctxtProfileCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtProfileCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtProfileCode.Properties.MaxLength = 10
        Me.ctxtProfileCode.Size = New System.Drawing.Size(257, 22)
        Me.ctxtProfileCode.StyleController = Me.stccTextController
        Me.ctxtProfileCode.TabIndex = 233
        '
        'lblProfileCode
        '
        Me.lblProfileCode.Location = New System.Drawing.Point(12, 31)
        Me.lblProfileCode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblProfileCode.Name = "lblProfileCode"
        Me.lblProfileCode.Size = New System.Drawing.Size(73, 16)
        Me.lblProfileCode.StyleController = Me.stccLabelController
        Me.lblProfileCode.TabIndex = 232
        Me.lblProfileCode.Text = "Profile Code"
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(482, -1)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(2)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 22)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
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
        Me.pnlHeader.Controls.Add(Me.grConProfileMaster)
        Me.pnlHeader.Controls.Add(Me.GrpSubProductDetails)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(671, 445)
        Me.pnlHeader.TabIndex = 4
        '
        'grConProfileMaster
        '
        Me.grConProfileMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConProfileMaster.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConProfileMaster.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grConProfileMaster.Location = New System.Drawing.Point(2, 168)
        Me.grConProfileMaster.MainView = Me.grVwProfileMaster
        Me.grConProfileMaster.Margin = New System.Windows.Forms.Padding(2)
        Me.grConProfileMaster.MenuManager = Me.brMainMenu
        Me.grConProfileMaster.Name = "grConProfileMaster"
        Me.grConProfileMaster.Size = New System.Drawing.Size(667, 275)
        Me.grConProfileMaster.TabIndex = 4
        Me.grConProfileMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwProfileMaster})
        '
        'grVwProfileMaster
        '
        Me.grVwProfileMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwProfileMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwProfileMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwProfileMaster.ColumnPanelRowHeight = 20
        Me.grVwProfileMaster.GridControl = Me.grConProfileMaster
        Me.grVwProfileMaster.Name = "grVwProfileMaster"
        Me.grVwProfileMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwProfileMaster.OptionsCustomization.AllowColumnResizing = False
        Me.grVwProfileMaster.OptionsCustomization.AllowGroup = False
        Me.grVwProfileMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwProfileMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwProfileMaster.OptionsView.RowAutoHeight = True
        Me.grVwProfileMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwProfileMaster.OptionsView.ShowGroupPanel = False
        '
        'frmProfileMaster
        '
        Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 474)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "frmProfileMaster"
        Me.Text = "Profile Master"
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSubProductDetails.ResumeLayout(False)
        Me.GrpSubProductDetails.PerformLayout()
        CType(Me.ctxtDestProfileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgProfileMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtReviewPeriod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkcboScoreabove65.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkcboScorebelow65.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProfileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProfileCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConProfileMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwProfileMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
