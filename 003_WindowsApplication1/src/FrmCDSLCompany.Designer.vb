Partial Class FrmCDSLCompany
	Inherits FrmCDSLBase

#Region " Windows Form Designer generated code "

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCDSLCompany))
		Me.LayCtrlCourier = New DevExpress.XtraLayout.LayoutControl
		Me.dteRegistrationDate = New DevExpress.XtraEditors.DateEdit
		Me.ctxtRegistrationNo = New DevExpress.XtraEditors.TextEdit
		Me.ctxtPanNo = New DevExpress.XtraEditors.TextEdit
		Me.ntxtFax = New DevExpress.XtraEditors.TextEdit
		Me.ctxtWebSite = New DevExpress.XtraEditors.TextEdit
		Me.ctxtEmailId = New DevExpress.XtraEditors.TextEdit
		Me.ctxtSebiNo = New DevExpress.XtraEditors.TextEdit
		Me.ctxtState = New DevExpress.XtraEditors.TextEdit
		Me.ntxtPincode = New DevExpress.XtraEditors.TextEdit
		Me.ctxtCity = New DevExpress.XtraEditors.TextEdit
		Me.ctxtAdd3 = New DevExpress.XtraEditors.TextEdit
		Me.ctxtAdd2 = New DevExpress.XtraEditors.TextEdit
		Me.ctxtAdd1 = New DevExpress.XtraEditors.TextEdit
		Me.ntxtPhone = New DevExpress.XtraEditors.TextEdit
		Me.ctxtCompName = New DevExpress.XtraEditors.TextEdit
		Me.ntxtDpId = New DevExpress.XtraEditors.TextEdit
		Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
		Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup
		Me.laygrpCourIntroAnalyst = New DevExpress.XtraLayout.LayoutControlGroup
		Me.lblCode = New DevExpress.XtraLayout.SimpleLabelItem
		Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
		Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
		Me.lblName = New DevExpress.XtraLayout.SimpleLabelItem
		Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator
		Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem
		Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
		Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
		Me.TabbedCtrlOtherInfo = New DevExpress.XtraLayout.TabbedControlGroup
		Me.laygrpRegInfo = New DevExpress.XtraLayout.LayoutControlGroup
		Me.LayCtrlItemSebiNo = New DevExpress.XtraLayout.LayoutControlItem
		Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem
		Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem
		Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
		Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem
		Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem
		Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
		Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem
		Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
		Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
		Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
		Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
		Me.laygrpAddress = New DevExpress.XtraLayout.LayoutControlGroup
		Me.lbladdress = New DevExpress.XtraLayout.SimpleLabelItem
		Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
		Me.lblcity = New DevExpress.XtraLayout.SimpleLabelItem
		Me.lblstate = New DevExpress.XtraLayout.SimpleLabelItem
		Me.layitemState = New DevExpress.XtraLayout.LayoutControlItem
		Me.layitemCity = New DevExpress.XtraLayout.LayoutControlItem
		Me.lblPincode = New DevExpress.XtraLayout.SimpleLabelItem
		Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
		Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
		Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
		Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
		Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
		Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
		Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
		Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem
		Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
		Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem
		Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
		CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MainPanel.SuspendLayout()
		CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayCtrlCourier, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.LayCtrlCourier.SuspendLayout()
		CType(Me.dteRegistrationDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dteRegistrationDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxtRegistrationNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxtPanNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ntxtFax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxtWebSite.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxtSebiNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxtState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ntxtPincode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ntxtPhone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxtCompName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ntxtDpId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.laygrpCourIntroAnalyst, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblCode, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TabbedCtrlOtherInfo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.laygrpRegInfo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayCtrlItemSebiNo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.laygrpAddress, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbladdress, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblcity, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblstate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.layitemState, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblPincode, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'StyleController
		'
		Me.StyleController.Appearance.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StyleController.Appearance.Options.UseFont = True
		Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
		Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!)
		Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
		Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
		Me.StyleController.AppearanceDisabled.Options.UseFont = True
		Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
		Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!)
		Me.StyleController.AppearanceDropDown.Options.UseFont = True
		Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!)
		Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
		Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
		Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!)
		Me.StyleController.AppearanceFocused.Options.UseBackColor = True
		Me.StyleController.AppearanceFocused.Options.UseFont = True
		Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!)
		Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
		Me.StyleController.AppearanceReadOnly.Options.UseFont = True
		Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
		'
		'MainPanel
		'
		Me.MainPanel.Controls.Add(Me.LayCtrlCourier)
		Me.MainPanel.Size = New System.Drawing.Size(706, 577)
		Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
		Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlCourier, 0)
		'
		'grConAllData
		'
		Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
		Me.grConAllData.Location = New System.Drawing.Point(2, 336)
		Me.grConAllData.Size = New System.Drawing.Size(702, 239)
		'
		'LayCtrlCourier
		'
		Me.LayCtrlCourier.Controls.Add(Me.dteRegistrationDate)
		Me.LayCtrlCourier.Controls.Add(Me.ctxtRegistrationNo)
		Me.LayCtrlCourier.Controls.Add(Me.ctxtPanNo)
		Me.LayCtrlCourier.Controls.Add(Me.ntxtFax)
		Me.LayCtrlCourier.Controls.Add(Me.ctxtWebSite)
		Me.LayCtrlCourier.Controls.Add(Me.ctxtEmailId)
		Me.LayCtrlCourier.Controls.Add(Me.ctxtSebiNo)
		Me.LayCtrlCourier.Controls.Add(Me.ctxtState)
		Me.LayCtrlCourier.Controls.Add(Me.ntxtPincode)
		Me.LayCtrlCourier.Controls.Add(Me.ctxtCity)
		Me.LayCtrlCourier.Controls.Add(Me.ctxtAdd3)
		Me.LayCtrlCourier.Controls.Add(Me.ctxtAdd2)
		Me.LayCtrlCourier.Controls.Add(Me.ctxtAdd1)
		Me.LayCtrlCourier.Controls.Add(Me.ntxtPhone)
		Me.LayCtrlCourier.Controls.Add(Me.ctxtCompName)
		Me.LayCtrlCourier.Controls.Add(Me.ntxtDpId)
		Me.LayCtrlCourier.Dock = System.Windows.Forms.DockStyle.Fill
		Me.LayCtrlCourier.Images = Me.imageCollection1
		Me.LayCtrlCourier.Location = New System.Drawing.Point(2, 2)
		Me.LayCtrlCourier.Margin = New System.Windows.Forms.Padding(2)
		Me.LayCtrlCourier.Name = EncodedText.Decode(4687795)
		Me.LayCtrlCourier.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(638, 77, 310, 316))
		Me.LayCtrlCourier.OptionsFocus.AllowFocusTabbedGroups = False
		Me.LayCtrlCourier.Root = Me.laygrpRoot
		Me.LayCtrlCourier.Size = New System.Drawing.Size(702, 334)
		Me.LayCtrlCourier.StyleController = Me.StyleController
		Me.LayCtrlCourier.TabIndex = 3
		Me.LayCtrlCourier.Text = EncodedText.Decode(1238601)
		'
		'dteRegistrationDate
		'
		Me.dteRegistrationDate.EditValue = Nothing
		Me.dteRegistrationDate.Location = New System.Drawing.Point(182, 200)
		Me.dteRegistrationDate.Margin = New System.Windows.Forms.Padding(2)
		Me.dteRegistrationDate.Name = EncodedText.Decode(4824535)
		Me.dteRegistrationDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.dteRegistrationDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
		Me.dteRegistrationDate.Properties.DisplayFormat.FormatString = EncodedText.Decode(1238486)
		Me.dteRegistrationDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
		Me.dteRegistrationDate.Properties.EditFormat.FormatString = EncodedText.Decode(1238486)
		Me.dteRegistrationDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
		Me.dteRegistrationDate.Properties.Mask.EditMask = EncodedText.Decode(1238486)
		Me.dteRegistrationDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
		Me.dteRegistrationDate.Properties.Mask.UseMaskAsDisplayFormat = True
		Me.dteRegistrationDate.Size = New System.Drawing.Size(196, 20)
		Me.dteRegistrationDate.StyleController = Me.LayCtrlCourier
		Me.dteRegistrationDate.TabIndex = 8
		'
		'ctxtRegistrationNo
		'
		Me.ctxtRegistrationNo.Location = New System.Drawing.Point(182, 224)
		Me.ctxtRegistrationNo.Margin = New System.Windows.Forms.Padding(2)
		Me.ctxtRegistrationNo.Name = EncodedText.Decode(4824574)
		Me.ctxtRegistrationNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ctxtRegistrationNo.Properties.MaxLength = 30
		Me.ctxtRegistrationNo.Size = New System.Drawing.Size(196, 20)
		Me.ctxtRegistrationNo.StyleController = Me.LayCtrlCourier
		Me.ctxtRegistrationNo.TabIndex = 9
		'
		'ctxtPanNo
		'
		Me.ctxtPanNo.Location = New System.Drawing.Point(182, 176)
		Me.ctxtPanNo.Margin = New System.Windows.Forms.Padding(2)
		Me.ctxtPanNo.Name = EncodedText.Decode(2805457)
		Me.ctxtPanNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ctxtPanNo.Properties.Mask.EditMask = EncodedText.Decode(1248916)
		Me.ctxtPanNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
		Me.ctxtPanNo.Properties.MaxLength = 12
		Me.ctxtPanNo.Size = New System.Drawing.Size(196, 20)
		Me.ctxtPanNo.StyleController = Me.LayCtrlCourier
		Me.ctxtPanNo.TabIndex = 7
		'
		'ntxtFax
		'
		Me.ntxtFax.Location = New System.Drawing.Point(506, 76)
		Me.ntxtFax.Margin = New System.Windows.Forms.Padding(2)
		Me.ntxtFax.Name = EncodedText.Decode(4687861)
		Me.ntxtFax.Properties.Appearance.Font = New System.Drawing.Font(EncodedText.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ntxtFax.Properties.Appearance.Options.UseFont = True
		Me.ntxtFax.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ntxtFax.Properties.MaxLength = 20
		Me.ntxtFax.Properties.Tag = EncodedText.Decode(4824611)
		Me.ntxtFax.Size = New System.Drawing.Size(188, 18)
		Me.ntxtFax.StyleController = Me.LayCtrlCourier
		Me.ntxtFax.TabIndex = 4
		'
		'ctxtWebSite
		'
		Me.ctxtWebSite.Location = New System.Drawing.Point(182, 248)
		Me.ctxtWebSite.Margin = New System.Windows.Forms.Padding(2)
		Me.ctxtWebSite.Name = EncodedText.Decode(4824720)
		Me.ctxtWebSite.Properties.MaxLength = 50
		Me.ctxtWebSite.Size = New System.Drawing.Size(507, 20)
		Me.ctxtWebSite.StyleController = Me.LayCtrlCourier
		Me.ctxtWebSite.TabIndex = 10
		'
		'ctxtEmailId
		'
		Me.ctxtEmailId.Location = New System.Drawing.Point(183, 98)
		Me.ctxtEmailId.Margin = New System.Windows.Forms.Padding(2)
		Me.ctxtEmailId.Name = EncodedText.Decode(1789097)
		Me.ctxtEmailId.Properties.Appearance.Font = New System.Drawing.Font(EncodedText.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctxtEmailId.Properties.Appearance.Options.UseFont = True
		Me.ctxtEmailId.Properties.EditFormat.FormatString = EncodedText.Decode(1249085)
		Me.ctxtEmailId.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
		Me.ctxtEmailId.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
		Me.ctxtEmailId.Properties.Mask.EditMask = EncodedText.Decode(1242153)
		Me.ctxtEmailId.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
		Me.ctxtEmailId.Properties.Mask.UseMaskAsDisplayFormat = True
		Me.ctxtEmailId.Properties.MaxLength = 50
		Me.ctxtEmailId.Size = New System.Drawing.Size(511, 18)
		Me.ctxtEmailId.StyleController = Me.LayCtrlCourier
		Me.ctxtEmailId.TabIndex = 5
		'
		'ctxtSebiNo
		'
		Me.ctxtSebiNo.Location = New System.Drawing.Point(182, 152)
		Me.ctxtSebiNo.Margin = New System.Windows.Forms.Padding(2)
		Me.ctxtSebiNo.Name = EncodedText.Decode(4824743)
		Me.ctxtSebiNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ctxtSebiNo.Properties.MaxLength = 30
		Me.ctxtSebiNo.Size = New System.Drawing.Size(196, 20)
		Me.ctxtSebiNo.StyleController = Me.LayCtrlCourier
		Me.ctxtSebiNo.TabIndex = 6
		'
		'ctxtState
		'
		Me.ctxtState.Location = New System.Drawing.Point(185, 240)
		Me.ctxtState.Margin = New System.Windows.Forms.Padding(2)
		Me.ctxtState.Name = EncodedText.Decode(1239040)
		Me.ctxtState.Properties.Appearance.Font = New System.Drawing.Font(EncodedText.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctxtState.Properties.Appearance.Options.UseFont = True
		Me.ctxtState.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ctxtState.Properties.MaxLength = 25
		Me.ctxtState.Properties.ReadOnly = True
		Me.ctxtState.Properties.Tag = EncodedText.Decode(4824764)
		Me.ctxtState.Size = New System.Drawing.Size(206, 20)
		Me.ctxtState.StyleController = Me.LayCtrlCourier
		Me.ctxtState.TabIndex = 1
		'
		'ntxtPincode
		'
		Me.ntxtPincode.Location = New System.Drawing.Point(504, 218)
		Me.ntxtPincode.Margin = New System.Windows.Forms.Padding(2)
		Me.ntxtPincode.Name = EncodedText.Decode(4687932)
		Me.ntxtPincode.Properties.Appearance.Font = New System.Drawing.Font(EncodedText.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ntxtPincode.Properties.Appearance.Options.UseFont = True
		Me.ntxtPincode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ntxtPincode.Properties.MaxLength = 6
		Me.ntxtPincode.Properties.Tag = EncodedText.Decode(4824839)
		Me.ntxtPincode.Size = New System.Drawing.Size(185, 18)
		Me.ntxtPincode.StyleController = Me.LayCtrlCourier
		Me.ntxtPincode.TabIndex = 1
		'
		'ctxtCity
		'
		Me.ctxtCity.Location = New System.Drawing.Point(185, 218)
		Me.ctxtCity.Margin = New System.Windows.Forms.Padding(2)
		Me.ctxtCity.Name = EncodedText.Decode(1239105)
		Me.ctxtCity.Properties.Appearance.Font = New System.Drawing.Font(EncodedText.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctxtCity.Properties.Appearance.Options.UseFont = True
		Me.ctxtCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ctxtCity.Properties.MaxLength = 20
		Me.ctxtCity.Properties.Tag = EncodedText.Decode(4824764)
		Me.ctxtCity.Size = New System.Drawing.Size(206, 18)
		Me.ctxtCity.StyleController = Me.LayCtrlCourier
		Me.ctxtCity.TabIndex = 1
		'
		'ctxtAdd3
		'
		Me.ctxtAdd3.Location = New System.Drawing.Point(185, 196)
		Me.ctxtAdd3.Margin = New System.Windows.Forms.Padding(2)
		Me.ctxtAdd3.Name = EncodedText.Decode(759420)
		Me.ctxtAdd3.Properties.Appearance.Font = New System.Drawing.Font(EncodedText.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctxtAdd3.Properties.Appearance.Options.UseFont = True
		Me.ctxtAdd3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ctxtAdd3.Properties.MaxLength = 30
		Me.ctxtAdd3.Size = New System.Drawing.Size(504, 18)
		Me.ctxtAdd3.StyleController = Me.LayCtrlCourier
		Me.ctxtAdd3.TabIndex = 1
		Me.ctxtAdd3.Tag = ""
		'
		'ctxtAdd2
		'
		Me.ctxtAdd2.Location = New System.Drawing.Point(185, 174)
		Me.ctxtAdd2.Margin = New System.Windows.Forms.Padding(2)
		Me.ctxtAdd2.Name = EncodedText.Decode(759354)
		Me.ctxtAdd2.Properties.Appearance.Font = New System.Drawing.Font(EncodedText.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctxtAdd2.Properties.Appearance.Options.UseFont = True
		Me.ctxtAdd2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ctxtAdd2.Properties.MaxLength = 30
		Me.ctxtAdd2.Size = New System.Drawing.Size(504, 18)
		Me.ctxtAdd2.StyleController = Me.LayCtrlCourier
		Me.ctxtAdd2.TabIndex = 1
		'
		'ctxtAdd1
		'
		Me.ctxtAdd1.Location = New System.Drawing.Point(185, 152)
		Me.ctxtAdd1.Margin = New System.Windows.Forms.Padding(2)
		Me.ctxtAdd1.Name = EncodedText.Decode(759288)
		Me.ctxtAdd1.Properties.Appearance.Font = New System.Drawing.Font(EncodedText.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctxtAdd1.Properties.Appearance.Options.UseFont = True
		Me.ctxtAdd1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ctxtAdd1.Properties.MaxLength = 30
		Me.ctxtAdd1.Size = New System.Drawing.Size(504, 18)
		Me.ctxtAdd1.StyleController = Me.LayCtrlCourier
		Me.ctxtAdd1.TabIndex = 1
		'
		'ntxtPhone
		'
		Me.ntxtPhone.Location = New System.Drawing.Point(183, 76)
		Me.ntxtPhone.Margin = New System.Windows.Forms.Padding(2)
		Me.ntxtPhone.Name = EncodedText.Decode(4824908)
		Me.ntxtPhone.Properties.Appearance.Font = New System.Drawing.Font(EncodedText.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ntxtPhone.Properties.Appearance.Options.UseFont = True
		Me.ntxtPhone.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ntxtPhone.Properties.MaxLength = 20
		Me.ntxtPhone.Properties.Tag = EncodedText.Decode(4824927)
		Me.ntxtPhone.Size = New System.Drawing.Size(207, 18)
		Me.ntxtPhone.StyleController = Me.LayCtrlCourier
		Me.ntxtPhone.TabIndex = 3
		'
		'ctxtCompName
		'
		Me.ctxtCompName.EditValue = ""
		Me.ctxtCompName.Location = New System.Drawing.Point(183, 54)
		Me.ctxtCompName.Margin = New System.Windows.Forms.Padding(2)
		Me.ctxtCompName.Name = EncodedText.Decode(4825048)
		Me.ctxtCompName.Properties.Appearance.Font = New System.Drawing.Font(EncodedText.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctxtCompName.Properties.Appearance.Options.UseFont = True
		Me.ctxtCompName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ctxtCompName.Properties.MaxLength = 50
		Me.ctxtCompName.Properties.Tag = EncodedText.Decode(4685049)
		Me.ctxtCompName.Size = New System.Drawing.Size(511, 18)
		Me.ctxtCompName.StyleController = Me.LayCtrlCourier
		Me.ctxtCompName.TabIndex = 2
		Me.ctxtCompName.Tag = EncodedText.Decode(2432816)
		'
		'ntxtDpId
		'
		Me.ntxtDpId.Location = New System.Drawing.Point(183, 32)
		Me.ntxtDpId.Margin = New System.Windows.Forms.Padding(2)
		Me.ntxtDpId.Name = EncodedText.Decode(4825073)
		Me.ntxtDpId.Properties.Appearance.Font = New System.Drawing.Font(EncodedText.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ntxtDpId.Properties.Appearance.Options.UseFont = True
		Me.ntxtDpId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ntxtDpId.Properties.MaxLength = 6
		Me.ntxtDpId.Properties.Tag = EncodedText.Decode(1538518)
		Me.ntxtDpId.Size = New System.Drawing.Size(207, 18)
		Me.ntxtDpId.StyleController = Me.LayCtrlCourier
		Me.ntxtDpId.TabIndex = 0
		Me.ntxtDpId.Tag = EncodedText.Decode(2432816)
		'
		'imageCollection1
		'
		Me.imageCollection1.ImageStream = CType(resources.GetObject(EncodedText.Decode(1239122)), DevExpress.Utils.ImageCollectionStreamer)
		Me.imageCollection1.Images.SetKeyName(5, EncodedText.Decode(4825090))
		Me.imageCollection1.Images.SetKeyName(6, EncodedText.Decode(4825101))
		'
		'laygrpRoot
		'
		CType(Me.laygrpRoot, DevExpress.XtraLayout.LayoutItemContainer).AppearanceGroup.Font = New System.Drawing.Font(EncodedText.Decode(131162), 7.8!, System.Drawing.FontStyle.Bold)
		CType(Me.laygrpRoot, DevExpress.XtraLayout.LayoutItemContainer).AppearanceGroup.Options.UseFont = True
		Me.laygrpRoot.AppearanceItemCaption.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.laygrpRoot.AppearanceItemCaption.Options.UseFont = True
		Me.laygrpRoot.CustomizationFormText = EncodedText.Decode(1304990)
		Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
		Me.laygrpRoot.GroupBordersVisible = False
		Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.laygrpCourIntroAnalyst})
		Me.laygrpRoot.Name = EncodedText.Decode(1239214)
		Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
		Me.laygrpRoot.Size = New System.Drawing.Size(702, 334)
		Me.laygrpRoot.TextVisible = False
		'
		'laygrpCourIntroAnalyst
		'
		CType(Me.laygrpCourIntroAnalyst, DevExpress.XtraLayout.LayoutItemContainer).AppearanceGroup.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		CType(Me.laygrpCourIntroAnalyst, DevExpress.XtraLayout.LayoutItemContainer).AppearanceGroup.Options.UseFont = True
		Me.laygrpCourIntroAnalyst.AppearanceItemCaption.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.laygrpCourIntroAnalyst.AppearanceItemCaption.Options.UseFont = True
		Me.laygrpCourIntroAnalyst.CaptionImageOptions.Image = CType(resources.GetObject(EncodedText.Decode(4687976)), System.Drawing.Image)
		Me.laygrpCourIntroAnalyst.CaptionImageOptions.ImageIndex = 3
		Me.laygrpCourIntroAnalyst.CustomizationFormText = EncodedText.Decode(1239313)
		Me.laygrpCourIntroAnalyst.HeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
		Me.laygrpCourIntroAnalyst.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblCode, Me.LayoutControlItem1, Me.EmptySpaceItem3, Me.lblName, Me.SimpleSeparator1, Me.SimpleLabelItem1, Me.LayoutControlItem2, Me.LayoutControlItem6, Me.TabbedCtrlOtherInfo, Me.SimpleLabelItem4, Me.LayoutControlItem12, Me.SimpleLabelItem3, Me.LayoutControlItem9})
		Me.laygrpCourIntroAnalyst.Location = New System.Drawing.Point(0, 0)
		Me.laygrpCourIntroAnalyst.Name = EncodedText.Decode(4688073)
		Me.laygrpCourIntroAnalyst.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AutoSize
		Me.laygrpCourIntroAnalyst.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
		Me.laygrpCourIntroAnalyst.Size = New System.Drawing.Size(698, 330)
		Me.laygrpCourIntroAnalyst.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
		Me.laygrpCourIntroAnalyst.Text = EncodedText.Decode(4825112)
		'
		'lblCode
		'
		Me.lblCode.AllowHotTrack = False
		Me.lblCode.CustomizationFormText = EncodedText.Decode(4688141)
		Me.lblCode.Location = New System.Drawing.Point(0, 0)
		Me.lblCode.Name = EncodedText.Decode(4688184)
		Me.lblCode.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.lblCode.Size = New System.Drawing.Size(175, 22)
		Me.lblCode.Text = EncodedText.Decode(1882121)
		Me.lblCode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
		Me.lblCode.TextSize = New System.Drawing.Size(33, 14)
		'
		'LayoutControlItem1
		'
		Me.LayoutControlItem1.Control = Me.ntxtDpId
		Me.LayoutControlItem1.CustomizationFormText = EncodedText.Decode(1239445)
		Me.LayoutControlItem1.Location = New System.Drawing.Point(175, 0)
		Me.LayoutControlItem1.Name = EncodedText.Decode(1239445)
		Me.LayoutControlItem1.Size = New System.Drawing.Size(211, 22)
		Me.LayoutControlItem1.Tag = EncodedText.Decode(2432816)
		Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem1.TextVisible = False
		'
		'EmptySpaceItem3
		'
		Me.EmptySpaceItem3.AllowHotTrack = False
		Me.EmptySpaceItem3.CustomizationFormText = EncodedText.Decode(1240805)
		Me.EmptySpaceItem3.Location = New System.Drawing.Point(386, 0)
		Me.EmptySpaceItem3.Name = EncodedText.Decode(1240805)
		Me.EmptySpaceItem3.Size = New System.Drawing.Size(304, 22)
		Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
		'
		'lblName
		'
		Me.lblName.AllowHotTrack = False
		Me.lblName.CustomizationFormText = EncodedText.Decode(4688224)
		Me.lblName.Location = New System.Drawing.Point(0, 22)
		Me.lblName.Name = EncodedText.Decode(4688267)
		Me.lblName.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.lblName.Size = New System.Drawing.Size(175, 22)
		Me.lblName.Text = EncodedText.Decode(4684975)
		Me.lblName.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
		Me.lblName.TextSize = New System.Drawing.Size(94, 14)
		'
		'SimpleSeparator1
		'
		Me.SimpleSeparator1.AllowHotTrack = False
		Me.SimpleSeparator1.CustomizationFormText = EncodedText.Decode(1252443)
		Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 88)
		Me.SimpleSeparator1.Name = EncodedText.Decode(1252443)
		Me.SimpleSeparator1.Size = New System.Drawing.Size(690, 2)
		Me.SimpleSeparator1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
		'
		'SimpleLabelItem1
		'
		Me.SimpleLabelItem1.AllowHotTrack = False
		Me.SimpleLabelItem1.CustomizationFormText = EncodedText.Decode(4688307)
		Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 44)
		Me.SimpleLabelItem1.Name = EncodedText.Decode(1239540)
		Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.SimpleLabelItem1.Size = New System.Drawing.Size(175, 22)
		Me.SimpleLabelItem1.Text = EncodedText.Decode(4694634)
		Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
		Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(59, 14)
		'
		'LayoutControlItem2
		'
		Me.LayoutControlItem2.Control = Me.ctxtCompName
		Me.LayoutControlItem2.CustomizationFormText = EncodedText.Decode(1239408)
		Me.LayoutControlItem2.Location = New System.Drawing.Point(175, 22)
		Me.LayoutControlItem2.Name = EncodedText.Decode(1239408)
		Me.LayoutControlItem2.Size = New System.Drawing.Size(515, 22)
		Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem2.TextVisible = False
		'
		'LayoutControlItem6
		'
		Me.LayoutControlItem6.Control = Me.ntxtPhone
		Me.LayoutControlItem6.CustomizationFormText = EncodedText.Decode(1239681)
		Me.LayoutControlItem6.Location = New System.Drawing.Point(175, 44)
		Me.LayoutControlItem6.Name = EncodedText.Decode(1239681)
		Me.LayoutControlItem6.Size = New System.Drawing.Size(211, 22)
		Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem6.TextVisible = False
		'
		'TabbedCtrlOtherInfo
		'
		Me.TabbedCtrlOtherInfo.AppearanceItemCaption.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabbedCtrlOtherInfo.AppearanceItemCaption.Options.UseFont = True
		Me.TabbedCtrlOtherInfo.CustomizationFormText = EncodedText.Decode(1240096)
		Me.TabbedCtrlOtherInfo.Location = New System.Drawing.Point(0, 90)
		Me.TabbedCtrlOtherInfo.Name = EncodedText.Decode(1240096)
		Me.TabbedCtrlOtherInfo.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
		Me.TabbedCtrlOtherInfo.SelectedTabPage = Me.laygrpRegInfo
		Me.TabbedCtrlOtherInfo.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
		Me.TabbedCtrlOtherInfo.Size = New System.Drawing.Size(690, 208)
		Me.TabbedCtrlOtherInfo.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.laygrpAddress, Me.laygrpRegInfo})
		'
		'laygrpRegInfo
		'
		CType(Me.laygrpRegInfo, DevExpress.XtraLayout.LayoutItemContainer).AppearanceGroup.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		CType(Me.laygrpRegInfo, DevExpress.XtraLayout.LayoutItemContainer).AppearanceGroup.Options.UseFont = True
		Me.laygrpRegInfo.AppearanceItemCaption.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!)
		Me.laygrpRegInfo.AppearanceItemCaption.Options.UseFont = True
		CType(Me.laygrpRegInfo, DevExpress.XtraLayout.LayoutItemContainer).AppearanceTabPage.Header.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!)
		CType(Me.laygrpRegInfo, DevExpress.XtraLayout.LayoutItemContainer).AppearanceTabPage.Header.Options.UseFont = True
		Me.laygrpRegInfo.CaptionImageOptions.Image = CType(resources.GetObject(EncodedText.Decode(4825143)), System.Drawing.Image)
		Me.laygrpRegInfo.CaptionImageOptions.ImageIndex = 6
		Me.laygrpRegInfo.CustomizationFormText = EncodedText.Decode(4688890)
		Me.laygrpRegInfo.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayCtrlItemSebiNo, Me.SimpleLabelItem5, Me.SimpleLabelItem6, Me.LayoutControlItem10, Me.SimpleLabelItem8, Me.SimpleLabelItem2, Me.LayoutControlItem8, Me.SimpleLabelItem7, Me.LayoutControlItem11, Me.LayoutControlItem14, Me.EmptySpaceItem4, Me.EmptySpaceItem7})
		Me.laygrpRegInfo.Location = New System.Drawing.Point(0, 0)
		Me.laygrpRegInfo.Name = EncodedText.Decode(4825222)
		Me.laygrpRegInfo.Size = New System.Drawing.Size(680, 173)
		Me.laygrpRegInfo.Text = EncodedText.Decode(4825249)
		'
		'LayCtrlItemSebiNo
		'
		Me.LayCtrlItemSebiNo.Control = Me.ctxtSebiNo
		Me.LayCtrlItemSebiNo.CustomizationFormText = EncodedText.Decode(1240929)
		Me.LayCtrlItemSebiNo.Location = New System.Drawing.Point(169, 0)
		Me.LayCtrlItemSebiNo.Name = EncodedText.Decode(4825298)
		Me.LayCtrlItemSebiNo.Size = New System.Drawing.Size(200, 24)
		Me.LayCtrlItemSebiNo.TextSize = New System.Drawing.Size(0, 0)
		Me.LayCtrlItemSebiNo.TextVisible = False
		'
		'SimpleLabelItem5
		'
		Me.SimpleLabelItem5.AllowHotTrack = False
		Me.SimpleLabelItem5.CustomizationFormText = EncodedText.Decode(4689054)
		Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 0)
		Me.SimpleLabelItem5.Name = EncodedText.Decode(1239969)
		Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.SimpleLabelItem5.Size = New System.Drawing.Size(169, 24)
		Me.SimpleLabelItem5.Text = EncodedText.Decode(4825333)
		Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
		Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(81, 14)
		'
		'SimpleLabelItem6
		'
		Me.SimpleLabelItem6.AllowHotTrack = False
		Me.SimpleLabelItem6.CustomizationFormText = EncodedText.Decode(4689065)
		Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 72)
		Me.SimpleLabelItem6.Name = EncodedText.Decode(1240019)
		Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.SimpleLabelItem6.Size = New System.Drawing.Size(169, 24)
		Me.SimpleLabelItem6.Text = EncodedText.Decode(4825356)
		Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
		Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(95, 14)
		'
		'LayoutControlItem10
		'
		Me.LayoutControlItem10.Control = Me.ctxtRegistrationNo
		Me.LayoutControlItem10.CustomizationFormText = EncodedText.Decode(1240319)
		Me.LayoutControlItem10.Location = New System.Drawing.Point(169, 72)
		Me.LayoutControlItem10.Name = EncodedText.Decode(1240319)
		Me.LayoutControlItem10.Size = New System.Drawing.Size(200, 24)
		Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem10.TextVisible = False
		'
		'SimpleLabelItem8
		'
		Me.SimpleLabelItem8.AllowHotTrack = False
		Me.SimpleLabelItem8.CustomizationFormText = EncodedText.Decode(4825387)
		Me.SimpleLabelItem8.Location = New System.Drawing.Point(0, 96)
		Me.SimpleLabelItem8.Name = EncodedText.Decode(1240453)
		Me.SimpleLabelItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.SimpleLabelItem8.Size = New System.Drawing.Size(169, 18)
		Me.SimpleLabelItem8.Text = EncodedText.Decode(4825406)
		Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(107, 14)
		'
		'SimpleLabelItem2
		'
		Me.SimpleLabelItem2.AllowHotTrack = False
		Me.SimpleLabelItem2.CustomizationFormText = EncodedText.Decode(4825423)
		Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 24)
		Me.SimpleLabelItem2.Name = EncodedText.Decode(1239594)
		Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.SimpleLabelItem2.Size = New System.Drawing.Size(169, 24)
		Me.SimpleLabelItem2.Text = EncodedText.Decode(1882075)
		Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(107, 14)
		'
		'LayoutControlItem8
		'
		Me.LayoutControlItem8.Control = Me.ctxtPanNo
		Me.LayoutControlItem8.CustomizationFormText = EncodedText.Decode(1240282)
		Me.LayoutControlItem8.Location = New System.Drawing.Point(169, 24)
		Me.LayoutControlItem8.Name = EncodedText.Decode(1240282)
		Me.LayoutControlItem8.Size = New System.Drawing.Size(200, 24)
		Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem8.TextVisible = False
		'
		'SimpleLabelItem7
		'
		Me.SimpleLabelItem7.AllowHotTrack = False
		Me.SimpleLabelItem7.CustomizationFormText = EncodedText.Decode(4825438)
		Me.SimpleLabelItem7.Location = New System.Drawing.Point(0, 48)
		Me.SimpleLabelItem7.Name = EncodedText.Decode(1240063)
		Me.SimpleLabelItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.SimpleLabelItem7.Size = New System.Drawing.Size(169, 24)
		Me.SimpleLabelItem7.Text = EncodedText.Decode(1577019)
		Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(107, 14)
		'
		'LayoutControlItem11
		'
		Me.LayoutControlItem11.Control = Me.dteRegistrationDate
		Me.LayoutControlItem11.CustomizationFormText = EncodedText.Decode(1240395)
		Me.LayoutControlItem11.Location = New System.Drawing.Point(169, 48)
		Me.LayoutControlItem11.Name = EncodedText.Decode(1240395)
		Me.LayoutControlItem11.Size = New System.Drawing.Size(200, 24)
		Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem11.TextVisible = False
		'
		'LayoutControlItem14
		'
		Me.LayoutControlItem14.Control = Me.ctxtWebSite
		Me.LayoutControlItem14.CustomizationFormText = EncodedText.Decode(1242613)
		Me.LayoutControlItem14.Location = New System.Drawing.Point(169, 96)
		Me.LayoutControlItem14.Name = EncodedText.Decode(1242613)
		Me.LayoutControlItem14.Size = New System.Drawing.Size(511, 77)
		Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem14.TextVisible = False
		'
		'EmptySpaceItem4
		'
		Me.EmptySpaceItem4.AllowHotTrack = False
		Me.EmptySpaceItem4.CustomizationFormText = EncodedText.Decode(1240836)
		Me.EmptySpaceItem4.Location = New System.Drawing.Point(369, 0)
		Me.EmptySpaceItem4.Name = EncodedText.Decode(1240836)
		Me.EmptySpaceItem4.Size = New System.Drawing.Size(311, 96)
		Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
		'
		'EmptySpaceItem7
		'
		Me.EmptySpaceItem7.AllowHotTrack = False
		Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 114)
		Me.EmptySpaceItem7.Name = EncodedText.Decode(1240968)
		Me.EmptySpaceItem7.Size = New System.Drawing.Size(169, 59)
		Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
		'
		'laygrpAddress
		'
		Me.laygrpAddress.AppearanceItemCaption.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.laygrpAddress.AppearanceItemCaption.Options.UseFont = True
		CType(Me.laygrpAddress, DevExpress.XtraLayout.LayoutItemContainer).AppearanceTabPage.Header.Font = New System.Drawing.Font(EncodedText.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		CType(Me.laygrpAddress, DevExpress.XtraLayout.LayoutItemContainer).AppearanceTabPage.Header.Options.UseFont = True
		Me.laygrpAddress.CaptionImageOptions.Image = CType(resources.GetObject(EncodedText.Decode(4688409)), System.Drawing.Image)
		Me.laygrpAddress.CaptionImageOptions.ImageIndex = 1
		Me.laygrpAddress.CustomizationFormText = EncodedText.Decode(2811142)
		Me.laygrpAddress.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lbladdress, Me.EmptySpaceItem1, Me.lblcity, Me.lblstate, Me.layitemState, Me.layitemCity, Me.lblPincode, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.EmptySpaceItem2, Me.LayoutControlItem7, Me.EmptySpaceItem6, Me.EmptySpaceItem5})
		Me.laygrpAddress.Location = New System.Drawing.Point(0, 0)
		Me.laygrpAddress.Name = EncodedText.Decode(2811115)
		Me.laygrpAddress.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignWithChildren
		Me.laygrpAddress.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
		Me.laygrpAddress.Size = New System.Drawing.Size(680, 173)
		Me.laygrpAddress.Text = EncodedText.Decode(4688488)
		'
		'lbladdress
		'
		Me.lbladdress.AllowHotTrack = False
		Me.lbladdress.CustomizationFormText = EncodedText.Decode(4688529)
		Me.lbladdress.Location = New System.Drawing.Point(0, 0)
		Me.lbladdress.Name = EncodedText.Decode(2740726)
		Me.lbladdress.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.lbladdress.Size = New System.Drawing.Size(172, 22)
		Me.lbladdress.Text = EncodedText.Decode(1260289)
		Me.lbladdress.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
		Me.lbladdress.TextSize = New System.Drawing.Size(48, 14)
		'
		'EmptySpaceItem1
		'
		Me.EmptySpaceItem1.AllowHotTrack = False
		Me.EmptySpaceItem1.CustomizationFormText = EncodedText.Decode(1240656)
		Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 22)
		Me.EmptySpaceItem1.Name = EncodedText.Decode(1240656)
		Me.EmptySpaceItem1.Size = New System.Drawing.Size(172, 22)
		Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
		'
		'lblcity
		'
		Me.lblcity.AllowHotTrack = False
		Me.lblcity.CustomizationFormText = EncodedText.Decode(1324015)
		Me.lblcity.Location = New System.Drawing.Point(0, 66)
		Me.lblcity.Name = EncodedText.Decode(4688572)
		Me.lblcity.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.lblcity.Size = New System.Drawing.Size(172, 22)
		Me.lblcity.Text = EncodedText.Decode(1376237)
		Me.lblcity.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
		Me.lblcity.TextSize = New System.Drawing.Size(24, 14)
		'
		'lblstate
		'
		Me.lblstate.AllowHotTrack = False
		Me.lblstate.CustomizationFormText = EncodedText.Decode(4688598)
		Me.lblstate.Location = New System.Drawing.Point(0, 88)
		Me.lblstate.Name = EncodedText.Decode(4688641)
		Me.lblstate.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.lblstate.Size = New System.Drawing.Size(172, 18)
		Me.lblstate.Text = EncodedText.Decode(1241822)
		Me.lblstate.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
		Me.lblstate.TextSize = New System.Drawing.Size(32, 14)
		'
		'layitemState
		'
		Me.layitemState.Control = Me.ctxtState
		Me.layitemState.CustomizationFormText = EncodedText.Decode(1240282)
		Me.layitemState.Location = New System.Drawing.Point(172, 88)
		Me.layitemState.Name = EncodedText.Decode(1239784)
		Me.layitemState.Size = New System.Drawing.Size(210, 85)
		Me.layitemState.TextSize = New System.Drawing.Size(0, 0)
		Me.layitemState.TextVisible = False
		'
		'layitemCity
		'
		Me.layitemCity.Control = Me.ctxtCity
		Me.layitemCity.CustomizationFormText = EncodedText.Decode(1239681)
		Me.layitemCity.Location = New System.Drawing.Point(172, 66)
		Me.layitemCity.Name = EncodedText.Decode(1239846)
		Me.layitemCity.Size = New System.Drawing.Size(210, 22)
		Me.layitemCity.TextSize = New System.Drawing.Size(0, 0)
		Me.layitemCity.TextVisible = False
		'
		'lblPincode
		'
		Me.lblPincode.AllowHotTrack = False
		Me.lblPincode.CustomizationFormText = EncodedText.Decode(4688710)
		Me.lblPincode.Location = New System.Drawing.Point(382, 66)
		Me.lblPincode.Name = EncodedText.Decode(4688753)
		Me.lblPincode.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.lblPincode.Size = New System.Drawing.Size(109, 22)
		Me.lblPincode.Text = EncodedText.Decode(1445068)
		Me.lblPincode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
		Me.lblPincode.TextSize = New System.Drawing.Size(47, 14)
		'
		'LayoutControlItem4
		'
		Me.LayoutControlItem4.Control = Me.ctxtAdd2
		Me.LayoutControlItem4.CustomizationFormText = EncodedText.Decode(1239809)
		Me.LayoutControlItem4.Location = New System.Drawing.Point(172, 22)
		Me.LayoutControlItem4.Name = EncodedText.Decode(1239809)
		Me.LayoutControlItem4.Size = New System.Drawing.Size(508, 22)
		Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem4.TextVisible = False
		'
		'LayoutControlItem3
		'
		Me.LayoutControlItem3.Control = Me.ctxtAdd1
		Me.LayoutControlItem3.CustomizationFormText = EncodedText.Decode(1239482)
		Me.LayoutControlItem3.Location = New System.Drawing.Point(172, 0)
		Me.LayoutControlItem3.Name = EncodedText.Decode(1239482)
		Me.LayoutControlItem3.Size = New System.Drawing.Size(508, 22)
		Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem3.TextVisible = False
		'
		'LayoutControlItem5
		'
		Me.LayoutControlItem5.Control = Me.ctxtAdd3
		Me.LayoutControlItem5.CustomizationFormText = EncodedText.Decode(1239869)
		Me.LayoutControlItem5.Location = New System.Drawing.Point(172, 44)
		Me.LayoutControlItem5.Name = EncodedText.Decode(1239869)
		Me.LayoutControlItem5.Size = New System.Drawing.Size(508, 22)
		Me.LayoutControlItem5.Tag = ""
		Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem5.TextVisible = False
		'
		'EmptySpaceItem2
		'
		Me.EmptySpaceItem2.AllowHotTrack = False
		Me.EmptySpaceItem2.CustomizationFormText = EncodedText.Decode(1240774)
		Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 44)
		Me.EmptySpaceItem2.Name = EncodedText.Decode(1240774)
		Me.EmptySpaceItem2.Size = New System.Drawing.Size(172, 22)
		Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
		'
		'LayoutControlItem7
		'
		Me.LayoutControlItem7.Control = Me.ntxtPincode
		Me.LayoutControlItem7.CustomizationFormText = EncodedText.Decode(1239747)
		Me.LayoutControlItem7.Location = New System.Drawing.Point(491, 66)
		Me.LayoutControlItem7.Name = EncodedText.Decode(1239747)
		Me.LayoutControlItem7.Size = New System.Drawing.Size(189, 22)
		Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem7.TextVisible = False
		'
		'EmptySpaceItem6
		'
		Me.EmptySpaceItem6.AllowHotTrack = False
		Me.EmptySpaceItem6.CustomizationFormText = EncodedText.Decode(1240898)
		Me.EmptySpaceItem6.Location = New System.Drawing.Point(382, 88)
		Me.EmptySpaceItem6.Name = EncodedText.Decode(1240898)
		Me.EmptySpaceItem6.Size = New System.Drawing.Size(298, 85)
		Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
		'
		'EmptySpaceItem5
		'
		Me.EmptySpaceItem5.AllowHotTrack = False
		Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 106)
		Me.EmptySpaceItem5.Name = EncodedText.Decode(1240867)
		Me.EmptySpaceItem5.Size = New System.Drawing.Size(172, 67)
		Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
		'
		'SimpleLabelItem4
		'
		Me.SimpleLabelItem4.AllowHotTrack = False
		Me.SimpleLabelItem4.CustomizationFormText = EncodedText.Decode(1242986)
		Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 66)
		Me.SimpleLabelItem4.Name = EncodedText.Decode(1239923)
		Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.SimpleLabelItem4.Size = New System.Drawing.Size(175, 22)
		Me.SimpleLabelItem4.Text = EncodedText.Decode(1241994)
		Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
		Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(50, 14)
		'
		'LayoutControlItem12
		'
		Me.LayoutControlItem12.Control = Me.ctxtEmailId
		Me.LayoutControlItem12.CustomizationFormText = EncodedText.Decode(1240735)
		Me.LayoutControlItem12.Location = New System.Drawing.Point(175, 66)
		Me.LayoutControlItem12.Name = EncodedText.Decode(1240735)
		Me.LayoutControlItem12.Size = New System.Drawing.Size(515, 22)
		Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem12.TextVisible = False
		'
		'SimpleLabelItem3
		'
		Me.SimpleLabelItem3.AllowHotTrack = False
		Me.SimpleLabelItem3.CustomizationFormText = EncodedText.Decode(4688383)
		Me.SimpleLabelItem3.Location = New System.Drawing.Point(386, 44)
		Me.SimpleLabelItem3.Name = EncodedText.Decode(1239648)
		Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
		Me.SimpleLabelItem3.Size = New System.Drawing.Size(112, 22)
		Me.SimpleLabelItem3.Text = EncodedText.Decode(1242896)
		Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
		Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(46, 14)
		'
		'LayoutControlItem9
		'
		Me.LayoutControlItem9.Control = Me.ntxtFax
		Me.LayoutControlItem9.CustomizationFormText = EncodedText.Decode(1240358)
		Me.LayoutControlItem9.Location = New System.Drawing.Point(498, 44)
		Me.LayoutControlItem9.Name = EncodedText.Decode(1240358)
		Me.LayoutControlItem9.Size = New System.Drawing.Size(192, 22)
		Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
		Me.LayoutControlItem9.TextVisible = False
		'
		'FrmCDSLCompany
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.ClientSize = New System.Drawing.Size(706, 632)
		Me.Font = New System.Drawing.Font(EncodedText.Decode(149327), 8.25!)
		Me.Name = EncodedText.Decode(4825449)
		Me.Text = EncodedText.Decode(4825478)
		CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MainPanel.ResumeLayout(False)
		CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayCtrlCourier, System.ComponentModel.ISupportInitialize).EndInit()
		Me.LayCtrlCourier.ResumeLayout(False)
		CType(Me.dteRegistrationDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dteRegistrationDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxtRegistrationNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxtPanNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ntxtFax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxtWebSite.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxtSebiNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxtState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ntxtPincode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ntxtPhone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxtCompName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ntxtDpId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.laygrpCourIntroAnalyst, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblCode, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TabbedCtrlOtherInfo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.laygrpRegInfo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayCtrlItemSebiNo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.laygrpAddress, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lbladdress, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblcity, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblstate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.layitemState, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblPincode, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

#End Region

End Class
