Partial Class FrmNSDLCompany
    Inherits WindowsApplication1.FrmNSDLBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNSDLCompany))
        Me.LayCtrlCourier = New DevExpress.XtraLayout.LayoutControl()
        Me.dteRegistrationDate = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtRegistrationNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPanNo = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtFax = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEmailId = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSebiNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtState = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtPincode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd1 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtPhone = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCompName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtDpId = New DevExpress.XtraEditors.TextEdit()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.laygrpCourIntroAnalyst = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblCode = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lblName = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedCtrlOtherInfo = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.laygrpAddress = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lbladdress = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lblcity = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.lblstate = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.layitemState = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layitemCity = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblPincode = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.laygrpRegInfo = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayCtrlItemSebiNo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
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
        CType(Me.ctxtDpId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.laygrpRegInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlItemSebiNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayCtrlCourier)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(3)
        Me.MainPanel.Size = New System.Drawing.Size(666, 510)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlCourier, 0)
        '
        'grConAllData.EmbeddedNavigator
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 303)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(3)
        Me.grConAllData.Size = New System.Drawing.Size(662, 205)
        Me.grConAllData.Visible = False
        '
        'LayCtrlCourier
        '
        Me.LayCtrlCourier.Controls.Add(Me.dteRegistrationDate)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtRegistrationNo)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtPanNo)
        Me.LayCtrlCourier.Controls.Add(Me.ntxtFax)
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
        Me.LayCtrlCourier.Controls.Add(Me.ctxtDpId)
        Me.LayCtrlCourier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlCourier.Images = Me.imageCollection1
        Me.LayCtrlCourier.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlCourier.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlCourier.Name = "LayCtrlCourier"
        Me.LayCtrlCourier.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(638, 77, 310, 316))
        Me.LayCtrlCourier.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlCourier.Root = Me.laygrpRoot
        Me.LayCtrlCourier.Size = New System.Drawing.Size(662, 301)
        Me.LayCtrlCourier.StyleController = Me.StyleController
        Me.LayCtrlCourier.TabIndex = 3
        Me.LayCtrlCourier.Text = "LayoutControl1"
        '
        'dteRegistrationDate
        '
        Me.dteRegistrationDate.EditValue = Nothing
        Me.dteRegistrationDate.Location = New System.Drawing.Point(179, 208)
        Me.dteRegistrationDate.Margin = New System.Windows.Forms.Padding(2)
        Me.dteRegistrationDate.Name = "dteRegistrationDate"
        Me.dteRegistrationDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteRegistrationDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteRegistrationDate.Properties.DisplayFormat.FormatString = "dd-MM-yyyy"
        Me.dteRegistrationDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteRegistrationDate.Properties.EditFormat.FormatString = "dd-MM-yyyy"
        Me.dteRegistrationDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteRegistrationDate.Properties.Mask.EditMask = "dd-MM-yyyy"
        Me.dteRegistrationDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteRegistrationDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dteRegistrationDate.Size = New System.Drawing.Size(159, 20)
        Me.dteRegistrationDate.StyleController = Me.LayCtrlCourier
        Me.dteRegistrationDate.TabIndex = 1
        '
        'ctxtRegistrationNo
        '
        Me.ctxtRegistrationNo.Location = New System.Drawing.Point(179, 232)
        Me.ctxtRegistrationNo.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtRegistrationNo.Name = "ctxtRegistrationNo"
        Me.ctxtRegistrationNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRegistrationNo.Properties.MaxLength = 30
        Me.ctxtRegistrationNo.Size = New System.Drawing.Size(159, 20)
        Me.ctxtRegistrationNo.StyleController = Me.LayCtrlCourier
        Me.ctxtRegistrationNo.TabIndex = 1
        '
        'ctxtPanNo
        '
        Me.ctxtPanNo.Location = New System.Drawing.Point(179, 184)
        Me.ctxtPanNo.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtPanNo.Name = "ctxtPanNo"
        Me.ctxtPanNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPanNo.Properties.Mask.EditMask = "[a-zA-Z]{5}[0-9]{4}[a-zA-Z]{1}"
        Me.ctxtPanNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtPanNo.Properties.MaxLength = 10
        Me.ctxtPanNo.Size = New System.Drawing.Size(159, 20)
        Me.ctxtPanNo.StyleController = Me.LayCtrlCourier
        Me.ctxtPanNo.TabIndex = 1
        '
        'ntxtFax
        '
        Me.ntxtFax.Location = New System.Drawing.Point(488, 80)
        Me.ntxtFax.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtFax.Name = "ntxtFax"
        Me.ntxtFax.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtFax.Properties.MaxLength = 20
        Me.ntxtFax.Size = New System.Drawing.Size(166, 20)
        Me.ntxtFax.StyleController = Me.LayCtrlCourier
        Me.ntxtFax.TabIndex = 4
        '
        'ctxtEmailId
        '
        Me.ctxtEmailId.Location = New System.Drawing.Point(179, 104)
        Me.ctxtEmailId.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtEmailId.Name = "ctxtEmailId"
        Me.ctxtEmailId.Properties.EditFormat.FormatString = "f"
        Me.ctxtEmailId.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtEmailId.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.ctxtEmailId.Properties.Mask.EditMask = "[\w_\-\.]+@(\w[\w\-]+\.)+\w+"
        Me.ctxtEmailId.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtEmailId.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtEmailId.Properties.MaxLength = 50
        Me.ctxtEmailId.Size = New System.Drawing.Size(475, 20)
        Me.ctxtEmailId.StyleController = Me.LayCtrlCourier
        Me.ctxtEmailId.TabIndex = 5
        '
        'ctxtSebiNo
        '
        Me.ctxtSebiNo.Location = New System.Drawing.Point(179, 160)
        Me.ctxtSebiNo.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtSebiNo.Name = "ctxtSebiNo"
        Me.ctxtSebiNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSebiNo.Properties.MaxLength = 30
        Me.ctxtSebiNo.Size = New System.Drawing.Size(159, 20)
        Me.ctxtSebiNo.StyleController = Me.LayCtrlCourier
        Me.ctxtSebiNo.TabIndex = 1
        '
        'ctxtState
        '
        Me.ctxtState.Location = New System.Drawing.Point(181, 256)
        Me.ctxtState.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtState.Name = "ctxtState"
        Me.ctxtState.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtState.Properties.MaxLength = 25
        Me.ctxtState.Properties.ReadOnly = True
        Me.ctxtState.Size = New System.Drawing.Size(468, 20)
        Me.ctxtState.StyleController = Me.LayCtrlCourier
        Me.ctxtState.TabIndex = 11
        '
        'ntxtPincode
        '
        Me.ntxtPincode.Location = New System.Drawing.Point(485, 232)
        Me.ntxtPincode.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtPincode.Name = "ntxtPincode"
        Me.ntxtPincode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtPincode.Properties.MaxLength = 6
        Me.ntxtPincode.Size = New System.Drawing.Size(164, 20)
        Me.ntxtPincode.StyleController = Me.LayCtrlCourier
        Me.ntxtPincode.TabIndex = 10
        '
        'ctxtCity
        '
        Me.ctxtCity.Location = New System.Drawing.Point(181, 232)
        Me.ctxtCity.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCity.Name = "ctxtCity"
        Me.ctxtCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCity.Properties.MaxLength = 20
        Me.ctxtCity.Properties.ReadOnly = True
        Me.ctxtCity.Size = New System.Drawing.Size(193, 20)
        Me.ctxtCity.StyleController = Me.LayCtrlCourier
        Me.ctxtCity.TabIndex = 9
        '
        'ctxtAdd3
        '
        Me.ctxtAdd3.Location = New System.Drawing.Point(181, 208)
        Me.ctxtAdd3.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd3.Name = "ctxtAdd3"
        Me.ctxtAdd3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd3.Properties.MaxLength = 30
        Me.ctxtAdd3.Size = New System.Drawing.Size(468, 20)
        Me.ctxtAdd3.StyleController = Me.LayCtrlCourier
        Me.ctxtAdd3.TabIndex = 8
        Me.ctxtAdd3.Tag = ""
        '
        'ctxtAdd2
        '
        Me.ctxtAdd2.Location = New System.Drawing.Point(181, 184)
        Me.ctxtAdd2.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd2.Name = "ctxtAdd2"
        Me.ctxtAdd2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd2.Properties.MaxLength = 30
        Me.ctxtAdd2.Size = New System.Drawing.Size(468, 20)
        Me.ctxtAdd2.StyleController = Me.LayCtrlCourier
        Me.ctxtAdd2.TabIndex = 7
        '
        'ctxtAdd1
        '
        Me.ctxtAdd1.Location = New System.Drawing.Point(181, 160)
        Me.ctxtAdd1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd1.Name = "ctxtAdd1"
        Me.ctxtAdd1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd1.Properties.MaxLength = 30
        Me.ctxtAdd1.Size = New System.Drawing.Size(468, 20)
        Me.ctxtAdd1.StyleController = Me.LayCtrlCourier
        Me.ctxtAdd1.TabIndex = 6
        '
        'ntxtPhone
        '
        Me.ntxtPhone.Location = New System.Drawing.Point(179, 80)
        Me.ntxtPhone.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtPhone.Name = "ntxtPhone"
        Me.ntxtPhone.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtPhone.Properties.MaxLength = 20
        Me.ntxtPhone.Size = New System.Drawing.Size(195, 20)
        Me.ntxtPhone.StyleController = Me.LayCtrlCourier
        Me.ntxtPhone.TabIndex = 3
        '
        'ctxtCompName
        '
        Me.ctxtCompName.EditValue = ""
        Me.ctxtCompName.Location = New System.Drawing.Point(179, 56)
        Me.ctxtCompName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCompName.Name = "ctxtCompName"
        Me.ctxtCompName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCompName.Properties.MaxLength = 50
        Me.ctxtCompName.Size = New System.Drawing.Size(475, 20)
        Me.ctxtCompName.StyleController = Me.LayCtrlCourier
        Me.ctxtCompName.TabIndex = 2
        Me.ctxtCompName.Tag = "NonEditControl"
        '
        'ctxtDpId
        '
        Me.ctxtDpId.Location = New System.Drawing.Point(179, 32)
        Me.ctxtDpId.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtDpId.Name = "ctxtDpId"
        Me.ctxtDpId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDpId.Properties.MaxLength = 8
        Me.ctxtDpId.Size = New System.Drawing.Size(194, 20)
        Me.ctxtDpId.StyleController = Me.LayCtrlCourier
        Me.ctxtDpId.TabIndex = 0
        Me.ctxtDpId.Tag = "NonEditControl"
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "image-click-32-af13fe-512.png")
        Me.imageCollection1.Images.SetKeyName(6, "mientity_143365.png")
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = "laygrpRoot"
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.laygrpCourIntroAnalyst})
        Me.laygrpRoot.Name = "Root"
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.laygrpRoot.Size = New System.Drawing.Size(662, 301)
        Me.laygrpRoot.TextVisible = False
        '
        'laygrpCourIntroAnalyst
        '
        Me.laygrpCourIntroAnalyst.AppearanceGroup.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpCourIntroAnalyst.AppearanceGroup.Options.UseFont = True
        Me.laygrpCourIntroAnalyst.AppearanceItemCaption.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpCourIntroAnalyst.AppearanceItemCaption.Options.UseFont = True
        Me.laygrpCourIntroAnalyst.CaptionImageOptions.Image = CType(resources.GetObject("laygrpCourIntroAnalyst.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.laygrpCourIntroAnalyst.CaptionImageOptions.ImageIndex = 3
        Me.laygrpCourIntroAnalyst.CustomizationFormText = "Company - Registration"
        Me.laygrpCourIntroAnalyst.HeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.laygrpCourIntroAnalyst.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblCode, Me.LayoutControlItem1, Me.EmptySpaceItem3, Me.lblName, Me.SimpleSeparator1, Me.SimpleLabelItem1, Me.LayoutControlItem2, Me.LayoutControlItem6, Me.TabbedCtrlOtherInfo, Me.SimpleLabelItem4, Me.LayoutControlItem12, Me.SimpleLabelItem3, Me.LayoutControlItem9, Me.EmptySpaceItem6})
        Me.laygrpCourIntroAnalyst.Location = New System.Drawing.Point(0, 0)
        Me.laygrpCourIntroAnalyst.Name = "laygrpCourIntroAnalyst"
        Me.laygrpCourIntroAnalyst.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.laygrpCourIntroAnalyst.Size = New System.Drawing.Size(658, 297)
        Me.laygrpCourIntroAnalyst.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.laygrpCourIntroAnalyst.Text = "Company Information"
        '
        'lblCode
        '
        Me.lblCode.AllowHotTrack = False
        Me.lblCode.CustomizationFormText = "lblCode"
        Me.lblCode.Location = New System.Drawing.Point(0, 0)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblCode.Size = New System.Drawing.Size(171, 24)
        Me.lblCode.Text = "DP Id"
        Me.lblCode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblCode.TextSize = New System.Drawing.Size(29, 15)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtDpId
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(171, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(198, 24)
        Me.LayoutControlItem1.Tag = "NonEditControl"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(369, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(281, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'lblName
        '
        Me.lblName.AllowHotTrack = False
        Me.lblName.CustomizationFormText = "lblName"
        Me.lblName.Location = New System.Drawing.Point(0, 24)
        Me.lblName.Name = "lblName"
        Me.lblName.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblName.Size = New System.Drawing.Size(171, 24)
        Me.lblName.Text = "Company Name"
        Me.lblName.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblName.TextSize = New System.Drawing.Size(89, 15)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 96)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(650, 2)
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem1.Name = "lblShortName"
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(171, 24)
        Me.SimpleLabelItem1.Text = "Phone No"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(55, 15)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtCompName
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(171, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(479, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ntxtPhone
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(171, 48)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(199, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'TabbedCtrlOtherInfo
        '
        Me.TabbedCtrlOtherInfo.CustomizationFormText = "TabbedCtrlOtherInfo"
        Me.TabbedCtrlOtherInfo.Location = New System.Drawing.Point(0, 98)
        Me.TabbedCtrlOtherInfo.Name = "TabbedCtrlOtherInfo"
        Me.TabbedCtrlOtherInfo.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedCtrlOtherInfo.SelectedTabPage = Me.laygrpAddress
        Me.TabbedCtrlOtherInfo.Size = New System.Drawing.Size(650, 155)
        Me.TabbedCtrlOtherInfo.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.laygrpAddress, Me.laygrpRegInfo})
        '
        'laygrpAddress
        '
        Me.laygrpAddress.AppearanceTabPage.Header.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.laygrpAddress.AppearanceTabPage.Header.Options.UseFont = True
        Me.laygrpAddress.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpAddress.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.laygrpAddress.CaptionImageOptions.Image = CType(resources.GetObject("laygrpAddress.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.laygrpAddress.CaptionImageOptions.ImageIndex = 1
        Me.laygrpAddress.CustomizationFormText = "Company Address"
        Me.laygrpAddress.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lbladdress, Me.EmptySpaceItem1, Me.lblcity, Me.lblstate, Me.layitemState, Me.layitemCity, Me.lblPincode, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.EmptySpaceItem2, Me.LayoutControlItem7})
        Me.laygrpAddress.Location = New System.Drawing.Point(0, 0)
        Me.laygrpAddress.Name = "laygrpAddress"
        Me.laygrpAddress.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.laygrpAddress.Size = New System.Drawing.Size(640, 120)
        Me.laygrpAddress.Text = "Company Location"
        '
        'lbladdress
        '
        Me.lbladdress.AllowHotTrack = False
        Me.lbladdress.CustomizationFormText = "lbladdress"
        Me.lbladdress.Location = New System.Drawing.Point(0, 0)
        Me.lbladdress.Name = "lbladdress"
        Me.lbladdress.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lbladdress.Size = New System.Drawing.Size(168, 24)
        Me.lbladdress.Text = "Address"
        Me.lbladdress.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lbladdress.TextSize = New System.Drawing.Size(44, 15)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(168, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'lblcity
        '
        Me.lblcity.AllowHotTrack = False
        Me.lblcity.CustomizationFormText = "lbl"
        Me.lblcity.Location = New System.Drawing.Point(0, 72)
        Me.lblcity.Name = "lblcity"
        Me.lblcity.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblcity.Size = New System.Drawing.Size(168, 24)
        Me.lblcity.Text = "City"
        Me.lblcity.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblcity.TextSize = New System.Drawing.Size(22, 15)
        '
        'lblstate
        '
        Me.lblstate.AllowHotTrack = False
        Me.lblstate.CustomizationFormText = "lblstate"
        Me.lblstate.Location = New System.Drawing.Point(0, 96)
        Me.lblstate.Name = "lblstate"
        Me.lblstate.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblstate.Size = New System.Drawing.Size(168, 24)
        Me.lblstate.Text = "State"
        Me.lblstate.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblstate.TextSize = New System.Drawing.Size(28, 15)
        '
        'layitemState
        '
        Me.layitemState.Control = Me.ctxtState
        Me.layitemState.CustomizationFormText = "LayoutControlItem8"
        Me.layitemState.Location = New System.Drawing.Point(168, 96)
        Me.layitemState.Name = "layitemState"
        Me.layitemState.Size = New System.Drawing.Size(472, 24)
        Me.layitemState.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemState.TextVisible = False
        '
        'layitemCity
        '
        Me.layitemCity.Control = Me.ctxtCity
        Me.layitemCity.CustomizationFormText = "LayoutControlItem6"
        Me.layitemCity.Location = New System.Drawing.Point(168, 72)
        Me.layitemCity.Name = "layitemCity"
        Me.layitemCity.Size = New System.Drawing.Size(197, 24)
        Me.layitemCity.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCity.TextVisible = False
        '
        'lblPincode
        '
        Me.lblPincode.AllowHotTrack = False
        Me.lblPincode.CustomizationFormText = "lblPincode"
        Me.lblPincode.Location = New System.Drawing.Point(365, 72)
        Me.lblPincode.Name = "lblPincode"
        Me.lblPincode.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblPincode.Size = New System.Drawing.Size(107, 24)
        Me.lblPincode.Text = "Pin Code"
        Me.lblPincode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblPincode.TextSize = New System.Drawing.Size(45, 15)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtAdd2
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(168, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(472, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtAdd1
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(168, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(472, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtAdd3
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(168, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(472, 24)
        Me.LayoutControlItem5.Tag = ""
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(168, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ntxtPincode
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(472, 72)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(168, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'laygrpRegInfo
        '
        Me.laygrpRegInfo.AppearanceTabPage.Header.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.laygrpRegInfo.AppearanceTabPage.Header.Options.UseFont = True
        Me.laygrpRegInfo.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpRegInfo.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.laygrpRegInfo.CaptionImageOptions.Image = CType(resources.GetObject("laygrpRegInfo.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.laygrpRegInfo.CaptionImageOptions.ImageIndex = 6
        Me.laygrpRegInfo.CustomizationFormText = "Registration Information"
        Me.laygrpRegInfo.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayCtrlItemSebiNo, Me.SimpleLabelItem5, Me.SimpleLabelItem6, Me.LayoutControlItem10, Me.SimpleLabelItem2, Me.LayoutControlItem8, Me.SimpleLabelItem7, Me.LayoutControlItem11, Me.EmptySpaceItem4, Me.EmptySpaceItem5})
        Me.laygrpRegInfo.Location = New System.Drawing.Point(0, 0)
        Me.laygrpRegInfo.Name = "laygrpRegInfo"
        Me.laygrpRegInfo.Size = New System.Drawing.Size(640, 120)
        Me.laygrpRegInfo.Text = "Registration Information"
        '
        'LayCtrlItemSebiNo
        '
        Me.LayCtrlItemSebiNo.Control = Me.ctxtSebiNo
        Me.LayCtrlItemSebiNo.CustomizationFormText = "LayoutControlItem8"
        Me.LayCtrlItemSebiNo.Location = New System.Drawing.Point(166, 0)
        Me.LayCtrlItemSebiNo.Name = "LayCtrlItemSebiNo"
        Me.LayCtrlItemSebiNo.Size = New System.Drawing.Size(163, 24)
        Me.LayCtrlItemSebiNo.TextSize = New System.Drawing.Size(0, 0)
        Me.LayCtrlItemSebiNo.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(166, 24)
        Me.SimpleLabelItem5.Text = "Company Code"
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(75, 15)
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem6.Name = "lblRegNo"
        Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(166, 24)
        Me.SimpleLabelItem6.Text = "Registration No"
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(85, 15)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtRegistrationNo
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(166, 72)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(166, 24)
        Me.SimpleLabelItem2.Text = "Company PAN No"
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(95, 15)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtPanNo
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(166, 24)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = "SimpleLabelItem3"
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem7.Name = "lblPanNo"
        Me.SimpleLabelItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(166, 24)
        Me.SimpleLabelItem7.Text = "Registration Date"
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(95, 15)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.dteRegistrationDate
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(166, 48)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(329, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(311, 120)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 96)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(329, 24)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(171, 24)
        Me.SimpleLabelItem4.Text = "Email Id"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(45, 15)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ctxtEmailId
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(171, 72)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(479, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(370, 48)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(110, 24)
        Me.SimpleLabelItem3.Text = "FAX No"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(39, 15)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ntxtFax
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(480, 48)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(170, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 253)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(650, 12)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'FrmNSDLCompany
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(666, 565)
        Me.Margin = New System.Windows.Forms.Padding(3)
        Me.MaximumSize = New System.Drawing.Size(676, 597)
        Me.Name = "FrmNSDLCompany"
        Me.Text = "NSDL Company Registration Flow"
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
        CType(Me.ctxtDpId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.laygrpRegInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlItemSebiNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
