Partial Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
      Me.cTxtLeasedLineID.StyleController = Me.LayoutControl1
      Me.cTxtLeasedLineID.TabIndex = 2
      Me.cTxtLeasedLineID.ToolTip = "Enter VSAT/Leased Line ID"
      Me.cTxtLeasedLineID.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
      '
      'CboMarketSegment
      '
      Me.CboMarketSegment.EditValue = "Capital"
      Me.CboMarketSegment.Location = New System.Drawing.Point(180, 64)
      Me.CboMarketSegment.MenuManager = Me.LDBarManager
      Me.CboMarketSegment.Name = "CboMarketSegment"
      Me.CboMarketSegment.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.CboMarketSegment.Properties.Appearance.ForeColor = System.Drawing.Color.Black
      Me.CboMarketSegment.Properties.Appearance.Options.UseFont = True
      Me.CboMarketSegment.Properties.Appearance.Options.UseForeColor = True
      Me.CboMarketSegment.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
      Me.CboMarketSegment.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.CboMarketSegment.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
      Me.CboMarketSegment.Properties.AppearanceDisabled.Options.UseBackColor = True
      Me.CboMarketSegment.Properties.AppearanceDisabled.Options.UseFont = True
      Me.CboMarketSegment.Properties.AppearanceDisabled.Options.UseForeColor = True
      Me.CboMarketSegment.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
      Me.CboMarketSegment.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.CboMarketSegment.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
      Me.CboMarketSegment.Properties.AppearanceDropDown.Options.UseBackColor = True
      Me.CboMarketSegment.Properties.AppearanceDropDown.Options.UseFont = True
      Me.CboMarketSegment.Properties.AppearanceDropDown.Options.UseForeColor = True
      Me.CboMarketSegment.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
      Me.CboMarketSegment.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.CboMarketSegment.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
      Me.CboMarketSegment.Properties.AppearanceFocused.Options.UseBackColor = True
      Me.CboMarketSegment.Properties.AppearanceFocused.Options.UseFont = True
      Me.CboMarketSegment.Properties.AppearanceFocused.Options.UseForeColor = True
      Me.CboMarketSegment.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
      Me.CboMarketSegment.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.CboMarketSegment.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
      Me.CboMarketSegment.Properties.AppearanceReadOnly.Options.UseBackColor = True
      Me.CboMarketSegment.Properties.AppearanceReadOnly.Options.UseFont = True
      Me.CboMarketSegment.Properties.AppearanceReadOnly.Options.UseForeColor = True
      Me.CboMarketSegment.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
      Me.CboMarketSegment.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
      Me.CboMarketSegment.Properties.Items.AddRange(New Object() {"Capital", "Features and Option"})
      Me.CboMarketSegment.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
      Me.CboMarketSegment.Size = New System.Drawing.Size(295, 24)
      Me.CboMarketSegment.StyleController = Me.LayoutControl1
      Me.CboMarketSegment.TabIndex = 1
      '
      'CmbFirmNumber
      '
      Me.CmbFirmNumber.Location = New System.Drawing.Point(180, 36)
      Me.CmbFirmNumber.MenuManager = Me.LDBarManager
      Me.CmbFirmNumber.Name = "CmbFirmNumber"
      Me.CmbFirmNumber.Properties.Appearance.BackColor = System.Drawing.Color.White
      Me.CmbFirmNumber.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.CmbFirmNumber.Properties.Appearance.ForeColor = System.Drawing.Color.Black
      Me.CmbFirmNumber.Properties.Appearance.Options.UseBackColor = True
      Me.CmbFirmNumber.Properties.Appearance.Options.UseFont = True
      Me.CmbFirmNumber.Properties.Appearance.Options.UseForeColor = True
      Me.CmbFirmNumber.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
      Me.CmbFirmNumber.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.CmbFirmNumber.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
      Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseBackColor = True
      Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseFont = True
      Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseForeColor = True
      Me.CmbFirmNumber.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
      Me.CmbFirmNumber.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.CmbFirmNumber.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
      Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseBackColor = True
      Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseFont = True
      Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseForeColor = True
      Me.CmbFirmNumber.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
      Me.CmbFirmNumber.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.CmbFirmNumber.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
      Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseBackColor = True
      Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseFont = True
      Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseForeColor = True
      Me.CmbFirmNumber.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
      Me.CmbFirmNumber.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.CmbFirmNumber.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
      Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseBackColor = True
      Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseFont = True
      Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseForeColor = True
      Me.CmbFirmNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
      Me.CmbFirmNumber.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
      Me.CmbFirmNumber.Size = New System.Drawing.Size(295, 24)
      Me.CmbFirmNumber.StyleController = Me.LayoutControl1
      Me.CmbFirmNumber.TabIndex = 0
      '
      'LayoutControlGroup1
      '
      Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
      Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
      Me.LayoutControlGroup1.GroupBordersVisible = False
      Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
      Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
      Me.LayoutControlGroup1.Name = "Root"
      Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
      Me.LayoutControlGroup1.Size = New System.Drawing.Size(739, 160)
      Me.LayoutControlGroup1.Text = "Root"
      Me.LayoutControlGroup1.TextVisible = False
      '
      'LayoutControlGroup3
      '
      Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
      Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
      Me.LayoutControlGroup3.CustomizationFormText = "Trading Details"
      Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlGroup4, Me.SimpleLabelItem1, Me.LayoutControlItem22, Me.LayoutControlItem37, Me.LayoutControlItem50, Me.LayoutControlItem1})
      Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
      Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
      Me.LayoutControlGroup3.Size = New System.Drawing.Size(739, 160)
      Me.LayoutControlGroup3.Text = "Trading Details"
      '
      'LayoutControlItem3
      '
      Me.LayoutControlItem3.Control = Me.CboMarketSegment
      Me.LayoutControlItem3.CustomizationFormText = "Market Segment"
      Me.LayoutControlItem3.Location = New System.Drawing.Point(166, 28)
      Me.LayoutControlItem3.Name = "LayoutControlItem3"
      Me.LayoutControlItem3.Size = New System.Drawing.Size(299, 28)
      Me.LayoutControlItem3.Text = "Market Segment"
      Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
      Me.LayoutControlItem3.TextToControlDistance = 0
      Me.LayoutControlItem3.TextVisible = False
      '
      'LayoutControlItem4
      '
      Me.LayoutControlItem4.Control = Me.cTxtLeasedLineID
      Me.LayoutControlItem4.CustomizationFormText = "VSAT/Leased Line ID"
      Me.LayoutControlItem4.Location = New System.Drawing.Point(166, 56)
      Me.LayoutControlItem4.Name = "LayoutControlItem4"
      Me.LayoutControlItem4.Size = New System.Drawing.Size(299, 28)
      Me.LayoutControlItem4.Text = "VSAT/Leased Line ID"
      Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
      Me.LayoutControlItem4.TextToControlDistance = 0
      Me.LayoutControlItem4.TextVisible = False
      '
      'LayoutControlItem5
      '
      Me.LayoutControlItem5.Control = Me.cTxtUserID
      Me.LayoutControlItem5.CustomizationFormText = "User ID"
      Me.LayoutControlItem5.Location = New System.Drawing.Point(166, 84)
      Me.LayoutControlItem5.Name = "LayoutControlItem5"
      Me.LayoutControlItem5.Size = New System.Drawing.Size(299, 30)
      Me.LayoutControlItem5.Text = "User ID"
      Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
      Me.LayoutControlItem5.TextToControlDistance = 0
      Me.LayoutControlItem5.TextVisible = False
      '
      'LayoutControlGroup4
      '
      Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
      Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
      Me.LayoutControlGroup4.Location = New System.Drawing.Point(465, 0)
      Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
      Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
      Me.LayoutControlGroup4.Size = New System.Drawing.Size(250, 114)
      Me.LayoutControlGroup4.Text = "Firm"
      '
      'LayoutControlItem2
      '
      Me.LayoutControlItem2.Control = Me.grConFirm
      Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
      Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
      Me.LayoutControlItem2.Name = "LayoutControlItem2"
      Me.LayoutControlItem2.Size = New System.Drawing.Size(244, 86)
      Me.LayoutControlItem2.Text = "LayoutControlItem2"
      Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
      Me.LayoutControlItem2.TextToControlDistance = 0
      Me.LayoutControlItem2.TextVisible = False
      '
      'SimpleLabelItem1
      '
      Me.SimpleLabelItem1.AllowHotTrack = False
      Me.SimpleLabelItem1.CustomizationFormText = "Firm Name"
      Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
      Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
      Me.SimpleLabelItem1.Size = New System.Drawing.Size(166, 28)
      Me.SimpleLabelItem1.Text = "  Firm Name"
      Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(83, 18)
      '
      'LayoutControlItem22
      '
      Me.LayoutControlItem22.Control = Me.LblMarketSegment
      Me.LayoutControlItem22.CustomizationFormText = "LayoutControlItem22"
      Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 28)
      Me.LayoutControlItem22.Name = "LayoutControlItem22"
      Me.LayoutControlItem22.Size = New System.Drawing.Size(166, 28)
      Me.LayoutControlItem22.Text = "LayoutControlItem22"
      Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
      Me.LayoutControlItem22.TextToControlDistance = 0
      Me.LayoutControlItem22.TextVisible = False
      '
      'LayoutControlItem37
      '
      Me.LayoutControlItem37.Control = Me.LabelControl3
      Me.LayoutControlItem37.CustomizationFormText = "LayoutControlItem37"
      Me.LayoutControlItem37.Location = New System.Drawing.Point(0, 56)
      Me.LayoutControlItem37.Name = "LayoutControlItem37"
      Me.LayoutControlItem37.Size = New System.Drawing.Size(166, 28)
      Me.LayoutControlItem37.Text = "LayoutControlItem37"
      Me.LayoutControlItem37.TextSize = New System.Drawing.Size(0, 0)
      Me.LayoutControlItem37.TextToControlDistance = 0
      Me.LayoutControlItem37.TextVisible = False
      '
      'LayoutControlItem50
      '
      Me.LayoutControlItem50.Control = Me.LabelControl4
      Me.LayoutControlItem50.CustomizationFormText = "LayoutControlItem50"
      Me.LayoutControlItem50.Location = New System.Drawing.Point(0, 84)
      Me.LayoutControlItem50.Name = "LayoutControlItem50"
      Me.LayoutControlItem50.Size = New System.Drawing.Size(166, 30)
      Me.LayoutControlItem50.Text = "LayoutControlItem50"
      Me.LayoutControlItem50.TextSize = New System.Drawing.Size(0, 0)
      Me.LayoutControlItem50.TextToControlDistance = 0
      Me.LayoutControlItem50.TextVisible = False
      '
      'LayoutControlItem1
      '
      Me.LayoutControlItem1.Control = Me.CmbFirmNumber
      Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
      Me.LayoutControlItem1.Location = New System.Drawing.Point(166, 0)
      Me.LayoutControlItem1.Name = "LayoutControlItem1"
      Me.LayoutControlItem1.Size = New System.Drawing.Size(299, 28)
      Me.LayoutControlItem1.Text = "LayoutControlItem1"
      Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
      Me.LayoutControlItem1.TextToControlDistance = 0
      Me.LayoutControlItem1.TextVisible = False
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
      'LayoutControl4
      '
      Me.LayoutControl4.Controls.Add(Me.LabelControl25)
      Me.LayoutControl4.Controls.Add(Me.LabelControl24)
      Me.LayoutControl4.Controls.Add(Me.LabelControl23)
      Me.LayoutControl4.Controls.Add(Me.LabelControl22)
      Me.LayoutControl4.Controls.Add(Me.LabelControl21)
      Me.LayoutControl4.Controls.Add(Me.LabelControl20)
      Me.LayoutControl4.Controls.Add(Me.LabelControl19)
      Me.LayoutControl4.Controls.Add(Me.LabelControl18)
      Me.LayoutControl4.Controls.Add(Me.LabelControl17)
      Me.LayoutControl4.Controls.Add(Me.LabelControl16)
      Me.LayoutControl4.Controls.Add(Me.LabelControl15)
      Me.LayoutControl4.Controls.Add(Me.DtAPSDOF)
      Me.LayoutControl4.Controls.Add(Me.cTxtAPDPermntPincode)
      Me.LayoutControl4.Controls.Add(Me.cTxtPermanentAdd2)
      Me.LayoutControl4.Controls.Add(Me.cTxtAPDPermanentAdd3)
      Me.LayoutControl4.Controls.Add(Me.cTxtAPDPincode)
      Me.LayoutControl4.Controls.Add(Me.cTxtAPSCity)
      Me.LayoutControl4.Controls.Add(Me.cTxtAPDPermanentAdd1)
      Me.LayoutControl4.Controls.Add(Me.cTxtAPSAdderess1)
      Me.LayoutControl4.Controls.Add(Me.cTxtAPSAddress2)
      Me.LayoutControl4.Controls.Add(Me.cTxtAPSResidential)
      Me.LayoutControl4.Controls.Add(Me.cTxtAPSFatherName)
      Me.LayoutControl4.Controls.Add(Me.cTxtAPSName)
      Me.LayoutControl4.Controls.Add(Me.cTxtAPDPermCity)
      Me.LayoutControl4.Location = New System.Drawing.Point(11, 13)
      Me.LayoutControl4.Name = "LayoutControl4"
      Me.LayoutControl4.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(439, 259, 250, 350)
      Me.LayoutControl4.Root = Me.LayoutControlGroup6
      Me.LayoutControl4.Size = New System.Drawing.Size(675, 336)
      Me.LayoutControl4.TabIndex = 0
      Me.LayoutControl4.Text = "LayoutControl4"
      '
      'LabelControl25
      '
      Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelControl25.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
      Me.LabelControl25.Location = New System.Drawing.Point(394, 170)
      Me.LabelControl25.Name = "LabelControl25"
      Me.LabelControl25.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
      Me.LabelControl25.Size = New System.Drawing.Size(108, 20)
      Me.LabelControl25.StyleController = Me.LayoutControl4
      Me.LabelControl25.TabIndex = 29
      Me.LabelControl25.Text = "  Pincode"
      '
      'LabelControl24
      '
      Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelControl24.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
      Me.LabelControl24.Location = New System.Drawing.Point(394, 282)
      Me.LabelControl24.Name = "LabelControl24"
      Me.LabelControl24.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
      Me.LabelControl24.Size = New System.Drawing.Size(113, 20)
      Me.LabelControl24.StyleController = Me.LayoutControl4
      Me.LabelControl24.TabIndex = 28
      Me.LabelControl24.Text = "  Pincode"
      '
      'LabelControl23
      '
      Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelControl23.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
      Me.LabelControl23.Location = New System.Drawing.Point(2, 282)
      Me.LabelControl23.Name = "LabelControl23"
      Me.LabelControl23.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
      Me.LabelControl23.Size = New System.Drawing.Size(140, 20)
      Me.LabelControl23.StyleController = Me.LayoutControl4
      Me.LabelControl23.TabIndex = 27
      Me.LabelControl23.Text = "  City"
      '
      'LabelControl22
      '
      Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelControl22.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
      Me.LabelControl22.Location = New System.Drawing.Point(2, 226)
      Me.LabelControl22.Name = "LabelControl22"
      Me.LabelControl22.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
      Me.LabelControl22.Size = New System.Drawing.Size(140, 20)
      Me.LabelControl22.StyleController = Me.LayoutControl4
      Me.LabelControl22.TabIndex = 26
      Me.LabelControl22.Text = "  Address"
      '
      'LabelControl21
      '
      Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelControl21.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
      Me.LabelControl21.Location = New System.Drawing.Point(2, 198)
      Me.LabelControl21.Name = "LabelControl21"
      Me.LabelControl21.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
      Me.LabelControl21.Size = New System.Drawing.Size(140, 20)
      Me.LabelControl21.StyleController = Me.LayoutControl4
      Me.LabelControl21.TabIndex = 25
      Me.LabelControl21.Text = "  Permanent"
      '
      'LabelControl20
      '
      Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelControl20.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
      Me.LabelControl20.Location = New System.Drawing.Point(2, 170)
      Me.LabelControl20.Name = "LabelControl20"
      Me.LabelControl20.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
      Me.LabelControl20.Size = New System.Drawing.Size(140, 20)
      Me.LabelControl20.StyleController = Me.LayoutControl4
      Me.LabelControl20.TabIndex = 24
      Me.LabelControl20.Text = "  City"
      '
      'LabelControl19
      '
      Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelControl19.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
      Me.LabelControl19.Location = New System.Drawing.Point(2, 114)
      Me.LabelControl19.Name = "LabelControl19"
      Me.LabelControl19.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
      Me.LabelControl19.Size = New System.Drawing.Size(140, 20)
      Me.LabelControl19.StyleController = Me.LayoutControl4
      Me.LabelControl19.TabIndex = 23
      Me.LabelControl19.Text = "  Address"
      '
      'LabelControl18
      '
      Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelControl18.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
      Me.LabelControl18.Location = New System.Drawing.Point(2, 86)
      Me.LabelControl18.Name = "LabelControl18"
      Me.LabelControl18.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
      Me.LabelControl18.Size = New System.Drawing.Size(140, 20)
      Me.LabelControl18.StyleController = Me.LayoutControl4
      Me.LabelControl18.TabIndex = 22
      Me.LabelControl18.Text = "  Residential"
      '
      'LabelControl17
      '
      Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelControl17.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
      Me.LabelControl17.Location = New System.Drawing.Point(2, 58)
      Me.LabelControl17.Name = "LabelControl17"
      Me.LabelControl17.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
      Me.LabelControl17.Size = New System.Drawing.Size(140, 20)
      Me.LabelControl17.StyleController = Me.LayoutControl4
      Me.LabelControl17.TabIndex = 21
      Me.LabelControl17.Text = "  Date Of Birth"
      '
      'LabelControl16
      '
      Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelControl16.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
      Me.LabelControl16.Location = New System.Drawing.Point(2, 30)
      Me.LabelControl16.Name = "LabelControl16"
      Me.LabelControl16.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
      Me.LabelControl16.Size = New System.Drawing.Size(140, 20)
      Me.LabelControl16.StyleController = Me.LayoutControl4
      Me.LabelControl16.TabIndex = 20
      Me.LabelControl16.Text = "  Father Name"
      '
      'LabelControl15
      '
      Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelControl15.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
      Me.LabelControl15.Location = New System.Drawing.Point(2, 2)
      Me.LabelControl15.Name = "LabelControl15"
      Me.LabelControl15.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
      Me.LabelControl15.Size = New System.Drawing.Size(140, 20)
      Me.LabelControl15.StyleController = Me.LayoutControl4
      Me.LabelControl15.TabIndex = 19
      Me.LabelControl15.Text = "  Name"
      Me.LabelControl15.ToolTipController = Me.ToolTipController
      '
      'ToolTipController
      '
      Me.ToolTipController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.ToolTipController.Appearance.Options.UseFont = True
      Me.ToolTipController.AppearanceTitle.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.ToolTipController.AppearanceTitle.Options.UseFont = True
      Me.ToolTipController.InitialDelay = 1
      Me.ToolTipController.Rounded = True
      Me.ToolTipController.RoundRadius = 9
      Me.ToolTipController.ShowBeak = True
      Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
      Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
      '
      'DtAPSDOF
      '
      Me.DtAPSDOF.AllowDrop = True
      Me.DtAPSDOF.EditValue = Nothing
      Me.DtAPSDOF.Enabled = False
      Me.DtAPSDOF.EnterMoveNextControl = True
      Me.DtAPSDOF.ImeMode = System.Windows.Forms.ImeMode.[On]
      Me.DtAPSDOF.Location = New System.Drawing.Point(146, 58)
      Me.DtAPSDOF.MenuManager = Me.LDBarManager
      Me.DtAPSDOF.Name = "DtAPSDOF"
      Me.DtAPSDOF.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.DtAPSDOF.Properties.Appearance.ForeColor = System.Drawing.Color.Black
      Me.DtAPSDOF.Properties.Appearance.Options.UseFont = True
      Me.DtAPSDOF.Properties.Appearance.Options.UseForeColor = True
      Me.DtAPSDOF.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
      Me.DtAPSDOF.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.DtAPSDOF.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
      Me.DtAPSDOF.Properties.AppearanceDisabled.Options.UseBackColor = True
      Me.DtAPSDOF.Properties.AppearanceDisabled.Options.UseFont = True
      Me.DtAPSDOF.Properties.AppearanceDisabled.Options.UseForeColor = True
      Me.DtAPSDOF.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
      Me.DtAPSDOF.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.DtAPSDOF.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
      Me.DtAPSDOF.Properties.AppearanceDropDown.Options.UseBackColor = True
      Me.DtAPSDOF.Properties.AppearanceDropDown.Options.UseFont = True
      Me.DtAPSDOF.Properties.AppearanceDropDown.Options.UseForeColor = True
      Me.DtAPSDOF.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
      Me.DtAPSDOF.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.DtAPSDOF.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
      Me.DtAPSDOF.Properties.AppearanceFocused.Options.UseBackColor = True
      Me.DtAPSDOF.Properties.AppearanceFocused.Options.UseFont = True
      Me.DtAPSDOF.Properties.AppearanceFocused.Options.UseForeColor = True
      Me.DtAPSDOF.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
      Me.DtAPSDOF.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.DtAPSDOF.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
      Me.DtAPSDOF.Properties.AppearanceReadOnly.Options.UseBackColor = True
      Me.DtAPSDOF.Properties.AppearanceReadOnly.Options.UseFont = True
      Me.DtAPSDOF.Properties.AppearanceReadOnly.Options.UseForeColor = True
      Me.DtAPSDOF.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
      Me.DtAPSDOF.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
      Me.DtAPSDOF.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
      Me.DtAPSDOF.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
      Me.DtAPSDOF.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
      Me.DtAPSDOF.Properties.Mask.EditMask = "dd/MM/yyyy"
      Me.DtAPSDOF.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
      Me.DtAPSDOF.Properties.Mask.UseMaskAsDisplayFormat = True
      Me.DtAPSDOF.Size = New System.Drawing.Size(241, 24)
      Me.DtAPSDOF.StyleController = Me.LayoutControl4
      Me.DtAPSDOF.TabIndex = 20
      Me.DtAPSDOF.ToolTip = "Enter Approved Person date of Birth in MM/DD/yyyy Format"
      Me.DtAPSDOF.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
      '
      'cTxtAPDPermntPincode
      '
      Me.cTxtAPDPermntPincode.Location = New System.Drawing.Point(511, 282)
      Me.cTxtAPDPermntPincode.MenuManager = Me.LDBarManager
      Me.cTxtAPDPermntPincode.Name = "cTxtAPDPermntPincode"
      Me.cTxtAPDPermntPincode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cTxtAPDPermntPincode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
      Me.cTxtAPDPermntPincode.Properties.Appearance.Options.UseFont = True
      Me.cTxtAPDPermntPincode.Properties.Appearance.Options.UseForeColor = True
      Me.cTxtAPDPermntPincode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
      Me.cTxtAPDPermntPincode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cTxtAPDPermntPincode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
      Me.cTxtAPDPermntPincode.Properties.AppearanceDisabled.Options.UseBackColor = True
      Me.cTxtAPDPermntPincode.Properties.AppearanceDisabled.Options.UseFont = True
      Me.cTxtAPDPermntPincode.Properties.AppearanceDisabled.Options.UseForeColor = True
      Me.cTxtAPDPermntPincode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
      Me.cTxtAPDPermntPincode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cTxtAPDPermntPincode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
      Me.cTxtAPDPermntPincode.Properties.AppearanceFocused.Options.UseBackColor = True
      Me.cTxtAPDPermntPincode.Properties.AppearanceFocused.Options.UseFont = True
      Me.cTxtAPDPermntPincode.Properties.AppearanceFocused.Options.UseForeColor = True
      Me.cTxtAPDPermntPincode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
      Me.cTxtAPDPermntPincode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cTxtAPDPermntPincode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
      Me.cTxtAPDPermntPincode.Properties.AppearanceReadOnly.Options.UseBackColor = True
    End Sub

  End Class
