<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccCategoryMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccCategoryMaster))
        Me.GrpSubProductDetails = New DevExpress.XtraEditors.GroupControl()
        Me.ccboNonIndDocRequired = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ccboIndDocRequired = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.dtxtEffectivedate = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCategoryDesc = New DevExpress.XtraEditors.TextEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgProfileMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.ctxtNonIndReviewPeriod = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIndReviewPeriod = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtRiskLevel = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCategoryCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblProfileName = New DevExpress.XtraEditors.LabelControl()
        Me.lblProfileCode = New DevExpress.XtraEditors.LabelControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConAccCategoryMast = New DevExpress.XtraGrid.GridControl()
        Me.grVwAccCategoryMast = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCATEGORYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCATEGORYDESC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NRISKLEVEL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DEFFECTIVEFROMDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NINDREVIEWPERIOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NNONINDREVIEWPERIOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CINDDOCREQUIRED = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNONINDDOCREQUIRED = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSubProductDetails.SuspendLayout()
        CType(Me.ccboNonIndDocRequired.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboIndDocRequired.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtEffectivedate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtEffectivedate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCategoryDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgProfileMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNonIndReviewPeriod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIndReviewPeriod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRiskLevel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCategoryCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConAccCategoryMast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAccCategoryMast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpSubProductDetails
        '
        Me.GrpSubProductDetails.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.Appearance.Options.UseFont = True
        Me.GrpSubProductDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GrpSubProductDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpSubProductDetails.Controls.Add(Me.ccboNonIndDocRequired)
        Me.GrpSubProductDetails.Controls.Add(Me.ccboIndDocRequired)
        Me.GrpSubProductDetails.Controls.Add(Me.dtxtEffectivedate)
        Me.GrpSubProductDetails.Controls.Add(Me.LabelControl6)
        Me.GrpSubProductDetails.Controls.Add(Me.LabelControl5)
        Me.GrpSubProductDetails.Controls.Add(Me.LabelControl3)
        Me.GrpSubProductDetails.Controls.Add(Me.LabelControl2)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtCategoryDesc)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtNonIndReviewPeriod)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtIndReviewPeriod)
        Me.GrpSubProductDetails.Controls.Add(Me.LabelControl4)
        Me.GrpSubProductDetails.Controls.Add(Me.LabelControl1)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtRiskLevel)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtCategoryCode)
        Me.GrpSubProductDetails.Controls.Add(Me.lblProfileName)
        Me.GrpSubProductDetails.Controls.Add(Me.lblProfileCode)
        Me.GrpSubProductDetails.Controls.Add(Me.DNFillDisplay)
        Me.GrpSubProductDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpSubProductDetails.Location = New System.Drawing.Point(2, 2)
        Me.GrpSubProductDetails.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpSubProductDetails.Name = "GrpSubProductDetails"
        Me.GrpSubProductDetails.Size = New System.Drawing.Size(723, 131)
        Me.GrpSubProductDetails.TabIndex = 3
        Me.GrpSubProductDetails.Text = "Main Details"
        '
        'ccboNonIndDocRequired
        '
        Me.ccboNonIndDocRequired.Location = New System.Drawing.Point(550, 101)
        Me.ccboNonIndDocRequired.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboNonIndDocRequired.Name = "ccboNonIndDocRequired"
        Me.ccboNonIndDocRequired.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboNonIndDocRequired.Properties.IncrementalSearch = True
        Me.ccboNonIndDocRequired.Size = New System.Drawing.Size(165, 22)
        Me.ccboNonIndDocRequired.StyleController = Me.stccTextController
        Me.ccboNonIndDocRequired.TabIndex = 259
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        'ccboIndDocRequired
        '
        Me.ccboIndDocRequired.Location = New System.Drawing.Point(174, 101)
        Me.ccboIndDocRequired.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboIndDocRequired.Name = "ccboIndDocRequired"
        Me.ccboIndDocRequired.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboIndDocRequired.Properties.IncrementalSearch = True
        Me.ccboIndDocRequired.Size = New System.Drawing.Size(172, 22)
        Me.ccboIndDocRequired.StyleController = Me.stccTextController
        Me.ccboIndDocRequired.TabIndex = 258
        '
        'dtxtEffectivedate
        '
        Me.dtxtEffectivedate.EditValue = New Date(2017, 3, 9, 0, 0, 0, 0)
        Me.dtxtEffectivedate.Location = New System.Drawing.Point(550, 51)
        Me.dtxtEffectivedate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtxtEffectivedate.Name = "dtxtEffectivedate"
        Me.dtxtEffectivedate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtEffectivedate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtEffectivedate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtEffectivedate.Size = New System.Drawing.Size(165, 22)
        Me.dtxtEffectivedate.StyleController = Me.stccTextController
        Me.dtxtEffectivedate.TabIndex = 257
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(351, 105)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(174, 16)
        Me.LabelControl6.StyleController = Me.stccLabelController
        Me.LabelControl6.TabIndex = 255
        Me.LabelControl6.Text = "Non-Ind Document Required"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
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
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(8, 105)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(144, 16)
        Me.LabelControl5.StyleController = Me.stccLabelController
        Me.LabelControl5.TabIndex = 254
        Me.LabelControl5.Text = "Ind Document Required"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(351, 55)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(118, 16)
        Me.LabelControl3.StyleController = Me.stccLabelController
        Me.LabelControl3.TabIndex = 253
        Me.LabelControl3.Text = "Effective From Date"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(9, 54)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(86, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 252
        Me.LabelControl2.Text = "Category Desc"
        '
        'ctxtCategoryDesc
        '
        Me.ctxtCategoryDesc.Location = New System.Drawing.Point(174, 51)
        Me.ctxtCategoryDesc.MenuManager = Me.brMainMenu
        Me.ctxtCategoryDesc.Name = "ctxtCategoryDesc"
        Me.ctxtCategoryDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCategoryDesc.Size = New System.Drawing.Size(172, 22)
        Me.ctxtCategoryDesc.StyleController = Me.stccTextController
        Me.ctxtCategoryDesc.TabIndex = 251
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
        Me.Bar1.Text = "Contoso-City Master "
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(727, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 406)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(727, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 377)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(727, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 377)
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
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'ctxtNonIndReviewPeriod
        '
        Me.ctxtNonIndReviewPeriod.Location = New System.Drawing.Point(550, 76)
        Me.ctxtNonIndReviewPeriod.MenuManager = Me.brMainMenu
        Me.ctxtNonIndReviewPeriod.Name = "ctxtNonIndReviewPeriod"
        Me.ctxtNonIndReviewPeriod.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNonIndReviewPeriod.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtNonIndReviewPeriod.Size = New System.Drawing.Size(165, 22)
        Me.ctxtNonIndReviewPeriod.StyleController = Me.stccTextController
        Me.ctxtNonIndReviewPeriod.TabIndex = 249
        '
        'ctxtIndReviewPeriod
        '
        Me.ctxtIndReviewPeriod.Location = New System.Drawing.Point(174, 76)
        Me.ctxtIndReviewPeriod.MenuManager = Me.brMainMenu
        Me.ctxtIndReviewPeriod.Name = "ctxtIndReviewPeriod"
        Me.ctxtIndReviewPeriod.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIndReviewPeriod.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtIndReviewPeriod.Size = New System.Drawing.Size(172, 22)
        Me.ctxtIndReviewPeriod.StyleController = Me.stccTextController
        Me.ctxtIndReviewPeriod.TabIndex = 247
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(351, 81)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(192, 16)
        Me.LabelControl4.StyleController = Me.stccLabelController
        Me.LabelControl4.TabIndex = 246
        Me.LabelControl4.Text = "Non-Ind Review Period(Months)"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(351, 30)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(62, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 243
        Me.LabelControl1.Text = "Risk Level"
        '
        'ctxtRiskLevel
        '
        Me.ctxtRiskLevel.Location = New System.Drawing.Point(550, 26)
        Me.ctxtRiskLevel.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtRiskLevel.MenuManager = Me.brMainMenu
        Me.ctxtRiskLevel.Name = "ctxtRiskLevel"
        Me.ctxtRiskLevel.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRiskLevel.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtRiskLevel.Properties.MaxLength = 10
        Me.ctxtRiskLevel.Size = New System.Drawing.Size(165, 22)
        Me.ctxtRiskLevel.StyleController = Me.stccTextController
        Me.ctxtRiskLevel.TabIndex = 236
        '
        'ctxtCategoryCode
        '
        Me.ctxtCategoryCode.Location = New System.Drawing.Point(174, 26)
        Me.ctxtCategoryCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCategoryCode.MenuManager = Me.brMainMenu
        Me.ctxtCategoryCode.Name = "ctxtCategoryCode"
        Me.ctxtCategoryCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCategoryCode.Properties.MaxLength = 10
        Me.ctxtCategoryCode.Size = New System.Drawing.Size(172, 22)
        Me.ctxtCategoryCode.StyleController = Me.stccTextController
        Me.ctxtCategoryCode.TabIndex = 235
        '
        'lblProfileName
        '
        Me.lblProfileName.Location = New System.Drawing.Point(8, 80)
        Me.lblProfileName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblProfileName.Name = "lblProfileName"
        Me.lblProfileName.Size = New System.Drawing.Size(162, 16)
        Me.lblProfileName.StyleController = Me.stccLabelController
        Me.lblProfileName.TabIndex = 234
        Me.lblProfileName.Text = "Ind Review Period(Months)"
        '
        'lblProfileCode
        '
        Me.lblProfileCode.Location = New System.Drawing.Point(8, 30)
        Me.lblProfileCode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblProfileCode.Name = "lblProfileCode"
        Me.lblProfileCode.Size = New System.Drawing.Size(86, 16)
        Me.lblProfileCode.StyleController = Me.stccLabelController
        Me.lblProfileCode.TabIndex = 232
        Me.lblProfileCode.Text = "Category Code"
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(514, -1)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(2)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 20)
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
        Me.pnlHeader.Controls.Add(Me.grConAccCategoryMast)
        Me.pnlHeader.Controls.Add(Me.GrpSubProductDetails)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(727, 377)
        Me.pnlHeader.TabIndex = 4
        '
        'grConAccCategoryMast
        '
        Me.grConAccCategoryMast.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConAccCategoryMast.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAccCategoryMast.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grConAccCategoryMast.Location = New System.Drawing.Point(2, 133)
        Me.grConAccCategoryMast.MainView = Me.grVwAccCategoryMast
        Me.grConAccCategoryMast.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAccCategoryMast.MenuManager = Me.brMainMenu
        Me.grConAccCategoryMast.Name = "grConAccCategoryMast"
        Me.grConAccCategoryMast.Size = New System.Drawing.Size(723, 242)
        Me.grConAccCategoryMast.TabIndex = 4
        Me.grConAccCategoryMast.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAccCategoryMast})
        '
        'grVwAccCategoryMast
        '
        Me.grVwAccCategoryMast.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwAccCategoryMast.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwAccCategoryMast.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.grVwAccCategoryMast.ColumnPanelRowHeight = 20
        Me.grVwAccCategoryMast.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCATEGORYCODE, Me.CCATEGORYDESC, Me.NRISKLEVEL, Me.DEFFECTIVEFROMDATE, Me.NINDREVIEWPERIOD, Me.NNONINDREVIEWPERIOD, Me.CINDDOCREQUIRED, Me.CNONINDDOCREQUIRED})
        Me.grVwAccCategoryMast.GridControl = Me.grConAccCategoryMast
        Me.grVwAccCategoryMast.Name = "grVwAccCategoryMast"
        Me.grVwAccCategoryMast.OptionsCustomization.AllowColumnMoving = False
        Me.grVwAccCategoryMast.OptionsCustomization.AllowColumnResizing = False
        Me.grVwAccCategoryMast.OptionsCustomization.AllowGroup = False
        Me.grVwAccCategoryMast.OptionsDetail.AutoZoomDetail = True
        Me.grVwAccCategoryMast.OptionsMenu.EnableColumnMenu = False
        Me.grVwAccCategoryMast.OptionsView.RowAutoHeight = True
        Me.grVwAccCategoryMast.OptionsView.ShowAutoFilterRow = True
        Me.grVwAccCategoryMast.OptionsView.ShowGroupPanel = False
        '
        'CCATEGORYCODE
        '
        Me.CCATEGORYCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCATEGORYCODE.AppearanceCell.Options.UseFont = True
        Me.CCATEGORYCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCATEGORYCODE.AppearanceHeader.Options.UseFont = True
        Me.CCATEGORYCODE.Caption = "Category Code"
        Me.CCATEGORYCODE.FieldName = "CCATEGORYCODE"
        Me.CCATEGORYCODE.Name = "CCATEGORYCODE"
        Me.CCATEGORYCODE.OptionsFilter.AllowFilter = False
        Me.CCATEGORYCODE.Visible = True
        Me.CCATEGORYCODE.VisibleIndex = 0
        '
        'CCATEGORYDESC
        '
        Me.CCATEGORYDESC.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCATEGORYDESC.AppearanceCell.Options.UseFont = True
        Me.CCATEGORYDESC.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCATEGORYDESC.AppearanceHeader.Options.UseFont = True
        Me.CCATEGORYDESC.Caption = "Category Desc"
        Me.CCATEGORYDESC.FieldName = "CCATEGORYDESC"
        Me.CCATEGORYDESC.Name = "CCATEGORYDESC"
        Me.CCATEGORYDESC.OptionsFilter.AllowFilter = False
        Me.CCATEGORYDESC.Visible = True
        Me.CCATEGORYDESC.VisibleIndex = 1
        '
        'NRISKLEVEL
        '
        Me.NRISKLEVEL.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NRISKLEVEL.AppearanceCell.Options.UseFont = True
        Me.NRISKLEVEL.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NRISKLEVEL.AppearanceHeader.Options.UseFont = True
        Me.NRISKLEVEL.Caption = "Risk Level"
        Me.NRISKLEVEL.FieldName = "NRISKLEVEL"
        Me.NRISKLEVEL.Name = "NRISKLEVEL"
        Me.NRISKLEVEL.OptionsFilter.AllowFilter = False
        Me.NRISKLEVEL.Visible = True
        Me.NRISKLEVEL.VisibleIndex = 2
        '
        'DEFFECTIVEFROMDATE
        '
        Me.DEFFECTIVEFROMDATE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DEFFECTIVEFROMDATE.AppearanceCell.Options.UseFont = True
        Me.DEFFECTIVEFROMDATE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DEFFECTIVEFROMDATE.AppearanceHeader.Options.UseFont = True
        Me.DEFFECTIVEFROMDATE.Caption = "Effective From Date"
        Me.DEFFECTIVEFROMDATE.FieldName = "DEFFECTIVEFROMDATE"
        Me.DEFFECTIVEFROMDATE.Name = "DEFFECTIVEFROMDATE"
        Me.DEFFECTIVEFROMDATE.OptionsFilter.AllowFilter = False
        Me.DEFFECTIVEFROMDATE.Visible = True
        Me.DEFFECTIVEFROMDATE.VisibleIndex = 3
        '
        'NINDREVIEWPERIOD
        '
        Me.NINDREVIEWPERIOD.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NINDREVIEWPERIOD.AppearanceCell.Options.UseFont = True
        Me.NINDREVIEWPERIOD.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NINDREVIEWPERIOD.AppearanceHeader.Options.UseFont = True
        Me.NINDREVIEWPERIOD.Caption = "Ind Review Period"
        Me.NINDREVIEWPERIOD.FieldName = "NINDREVIEWPERIOD"
        Me.NINDREVIEWPERIOD.Name = "NINDREVIEWPERIOD"
        Me.NINDREVIEWPERIOD.Visible = True
        Me.NINDREVIEWPERIOD.VisibleIndex = 4
        '
        'NNONINDREVIEWPERIOD
        '
        Me.NNONINDREVIEWPERIOD.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NNONINDREVIEWPERIOD.AppearanceCell.Options.UseFont = True
        Me.NNONINDREVIEWPERIOD.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NNONINDREVIEWPERIOD.AppearanceHeader.Options.UseFont = True
        Me.NNONINDREVIEWPERIOD.Caption = "Non-Ind Review Period"
        Me.NNONINDREVIEWPERIOD.FieldName = "NNONINDREVIEWPERIOD"
        Me.NNONINDREVIEWPERIOD.Name = "NNONINDREVIEWPERIOD"
        Me.NNONINDREVIEWPERIOD.Visible = True
        Me.NNONINDREVIEWPERIOD.VisibleIndex = 5
        '
        'CINDDOCREQUIRED
        '
        Me.CINDDOCREQUIRED.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CINDDOCREQUIRED.AppearanceCell.Options.UseFont = True
        Me.CINDDOCREQUIRED.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CINDDOCREQUIRED.AppearanceHeader.Options.UseFont = True
        Me.CINDDOCREQUIRED.Caption = "Ind Doc Required"
        Me.CINDDOCREQUIRED.FieldName = "CINDDOCREQUIRED"
        Me.CINDDOCREQUIRED.Name = "CINDDOCREQUIRED"
        Me.CINDDOCREQUIRED.Visible = True
        Me.CINDDOCREQUIRED.VisibleIndex = 6
        '
        'CNONINDDOCREQUIRED
        '
        Me.CNONINDDOCREQUIRED.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNONINDDOCREQUIRED.AppearanceCell.Options.UseFont = True
        Me.CNONINDDOCREQUIRED.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNONINDDOCREQUIRED.AppearanceHeader.Options.UseFont = True
        Me.CNONINDDOCREQUIRED.Caption = "Non-Ind Doc Required"
        Me.CNONINDDOCREQUIRED.FieldName = "CNONINDDOCREQUIRED"
        Me.CNONINDDOCREQUIRED.Name = "CNONINDDOCREQUIRED"
        Me.CNONINDDOCREQUIRED.Visible = True
        Me.CNONINDDOCREQUIRED.VisibleIndex = 7
        '
        'frmAccCategoryMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(727, 406)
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
        Me.Name = "frmAccCategoryMaster"
        Me.Text = "Account Category Master"
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSubProductDetails.ResumeLayout(False)
        Me.GrpSubProductDetails.PerformLayout()
        CType(Me.ccboNonIndDocRequired.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboIndDocRequired.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtEffectivedate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtEffectivedate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCategoryDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgProfileMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNonIndReviewPeriod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIndReviewPeriod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRiskLevel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCategoryCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConAccCategoryMast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAccCategoryMast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
