Partial Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()

        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.Appearance.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.AppearancePage.Header.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.Header.Options.UseImage = True
        Me.XtraTabControl1.AppearancePage.Header.Options.UseTextOptions = True
        Me.XtraTabControl1.AppearancePage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.XtraTabControl1.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.AppearancePage.HeaderActive.ForeColor = System.Drawing.Color.Navy
        Me.XtraTabControl1.AppearancePage.HeaderActive.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.HeaderActive.Options.UseForeColor = True
        Me.XtraTabControl1.AppearancePage.HeaderActive.Options.UseImage = True
        Me.XtraTabControl1.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 2)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.ShowHeaderFocus = DevExpress.Utils.DefaultBoolean.[True]
        Me.XtraTabControl1.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.XtraTabControl1.Size = New System.Drawing.Size(735, 357)
        Me.XtraTabControl1.TabIndex = 4
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3})
        Me.XtraTabControl1.TabPageWidth = 223
        Me.XtraTabControl1.ToolTipController = Me.ToolTipController
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Appearance.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabPage1.Appearance.Header.Options.UseFont = True
        Me.XtraTabPage1.Appearance.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.XtraTabPage1.Appearance.HeaderActive.Options.UseFont = True
        Me.XtraTabPage1.Controls.Add(Me.LayoutControl3)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(729, 326)
        Me.XtraTabPage1.Text = "CTCL Details"
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.LeCity)
        Me.LayoutControl3.Controls.Add(Me.LeCTCLState)
        Me.LayoutControl3.Controls.Add(Me.LabelControl14)
        Me.LayoutControl3.Controls.Add(Me.LabelControl13)
        Me.LayoutControl3.Controls.Add(Me.LabelControl12)
        Me.LayoutControl3.Controls.Add(Me.LabelControl11)
        Me.LayoutControl3.Controls.Add(Me.LabelControl10)
        Me.LayoutControl3.Controls.Add(Me.LabelControl9)
        Me.LayoutControl3.Controls.Add(Me.LabelControl8)
        Me.LayoutControl3.Controls.Add(Me.LabelControl7)
        Me.LayoutControl3.Controls.Add(Me.LabelControl6)
        Me.LayoutControl3.Controls.Add(Me.CboConnectionMode)
        Me.LayoutControl3.Controls.Add(Me.cTxtAddress2)
        Me.LayoutControl3.Controls.Add(Me.cTxtContactPerson)
        Me.LayoutControl3.Controls.Add(Me.cTxtDesignation)
        Me.LayoutControl3.Controls.Add(Me.LabelControl5)
        Me.LayoutControl3.Controls.Add(Me.cTxtEmailID)
        Me.LayoutControl3.Controls.Add(Me.cTxtFaxNo)
        Me.LayoutControl3.Controls.Add(Me.cTxtTelephone)
        Me.LayoutControl3.Controls.Add(Me.cTxtAddress3)
        Me.LayoutControl3.Controls.Add(Me.cTxtPinCode)
        Me.LayoutControl3.Controls.Add(Me.cTxtAddress1)
        Me.LayoutControl3.Location = New System.Drawing.Point(11, 14)
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(472, 285, 250, 350)
        Me.LayoutControl3.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.LayoutControl3.Root = Me.LayoutControlGroup5
        Me.LayoutControl3.Size = New System.Drawing.Size(677, 280)
        Me.LayoutControl3.TabIndex = 0
        Me.LayoutControl3.Text = "LayoutControl3"
        '
        'LeCity
        '
        Me.LeCity.Location = New System.Drawing.Point(166, 86)
        Me.LeCity.MenuManager = Me.LDBarManager
        Me.LeCity.Name = "LeCity"
        Me.LeCity.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.LeCity.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCity.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LeCity.Properties.Appearance.Options.UseBackColor = True
        Me.LeCity.Properties.Appearance.Options.UseFont = True
        Me.LeCity.Properties.Appearance.Options.UseForeColor = True
        Me.LeCity.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.LeCity.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCity.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.LeCity.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.LeCity.Properties.AppearanceDisabled.Options.UseFont = True
        Me.LeCity.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.LeCity.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.LeCity.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCity.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.LeCity.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.LeCity.Properties.AppearanceDropDown.Options.UseFont = True
        Me.LeCity.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.LeCity.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.LeCity.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCity.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.LeCity.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.LeCity.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.LeCity.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.LeCity.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.LeCity.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCity.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.LeCity.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.LeCity.Properties.AppearanceFocused.Options.UseFont = True
        Me.LeCity.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.LeCity.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.LeCity.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCity.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.LeCity.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.LeCity.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.LeCity.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.LeCity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LeCity.Properties.NullText = ""
        Me.LeCity.Properties.PopupSizeable = False
        Me.LeCity.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.LeCity.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.LeCity.Properties.ShowPopupShadow = False
        Me.LeCity.Size = New System.Drawing.Size(239, 24)
        Me.LeCity.StyleController = Me.LayoutControl3
        Me.LeCity.TabIndex = 32
        '
        'LeCTCLState
        '
        Me.LeCTCLState.Location = New System.Drawing.Point(166, 114)
        Me.LeCTCLState.MenuManager = Me.LDBarManager
        Me.LeCTCLState.Name = "LeCTCLState"
        Me.LeCTCLState.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.LeCTCLState.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCTCLState.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LeCTCLState.Properties.Appearance.Options.UseBackColor = True
        Me.LeCTCLState.Properties.Appearance.Options.UseFont = True
        Me.LeCTCLState.Properties.Appearance.Options.UseForeColor = True
        Me.LeCTCLState.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.LeCTCLState.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCTCLState.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.LeCTCLState.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.LeCTCLState.Properties.AppearanceDisabled.Options.UseFont = True
        Me.LeCTCLState.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.LeCTCLState.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.LeCTCLState.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCTCLState.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.LeCTCLState.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.LeCTCLState.Properties.AppearanceDropDown.Options.UseFont = True
        Me.LeCTCLState.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.LeCTCLState.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.LeCTCLState.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCTCLState.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.LeCTCLState.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.LeCTCLState.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.LeCTCLState.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.LeCTCLState.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.LeCTCLState.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCTCLState.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.LeCTCLState.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.LeCTCLState.Properties.AppearanceFocused.Options.UseFont = True
        Me.LeCTCLState.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.LeCTCLState.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.LeCTCLState.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCTCLState.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.LeCTCLState.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.LeCTCLState.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.LeCTCLState.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.LeCTCLState.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LeCTCLState.Properties.NullText = ""
        Me.LeCTCLState.Properties.PopupSizeable = False
        Me.LeCTCLState.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.LeCTCLState.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.LeCTCLState.Properties.ShowPopupShadow = False
        Me.LeCTCLState.Size = New System.Drawing.Size(239, 24)
        Me.LeCTCLState.StyleController = Me.LayoutControl3
        Me.LeCTCLState.TabIndex = 31
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl14.Location = New System.Drawing.Point(2, 254)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl14.Size = New System.Drawing.Size(160, 20)
        Me.LabelControl14.StyleController = Me.LayoutControl3
        Me.LabelControl14.TabIndex = 30
        Me.LabelControl14.Text = "  Connection Mode"
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl13.Location = New System.Drawing.Point(2, 226)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl13.Size = New System.Drawing.Size(160, 20)
        Me.LabelControl13.StyleController = Me.LayoutControl3
        Me.LabelControl13.TabIndex = 29
        Me.LabelControl13.Text = "  Designation"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl12.Location = New System.Drawing.Point(2, 198)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl12.Size = New System.Drawing.Size(160, 20)
        Me.LabelControl12.StyleController = Me.LayoutControl3
        Me.LabelControl12.TabIndex = 28
        Me.LabelControl12.Text = "  Contact Person"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl11.Location = New System.Drawing.Point(2, 170)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl11.Size = New System.Drawing.Size(160, 20)
        Me.LabelControl11.StyleController = Me.LayoutControl3
        Me.LabelControl11.TabIndex = 27
        Me.LabelControl11.Text = "  E-Mail"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl10.Location = New System.Drawing.Point(409, 142)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl10.Size = New System.Drawing.Size(100, 20)
        Me.LabelControl10.StyleController = Me.LayoutControl3
        Me.LabelControl10.TabIndex = 26
        Me.LabelControl10.Text = "  Fax No"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl9.Location = New System.Drawing.Point(2, 142)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl9.Size = New System.Drawing.Size(160, 20)
        Me.LabelControl9.StyleController = Me.LayoutControl3
        Me.LabelControl9.TabIndex = 25
        Me.LabelControl9.Text = "  Telephone"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Location = New System.Drawing.Point(2, 114)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl8.Size = New System.Drawing.Size(160, 20)
        Me.LabelControl8.StyleController = Me.LayoutControl3
        Me.LabelControl8.TabIndex = 24
        Me.LabelControl8.Text = "  State"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl7.Location = New System.Drawing.Point(409, 86)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl7.Size = New System.Drawing.Size(100, 20)
        Me.LabelControl7.StyleController = Me.LayoutControl3
        Me.LabelControl7.TabIndex = 23
        Me.LabelControl7.Text = "  Pincode"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Location = New System.Drawing.Point(2, 86)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl6.Size = New System.Drawing.Size(160, 20)
        Me.LabelControl6.StyleController = Me.LayoutControl3
        Me.LabelControl6.TabIndex = 22
        Me.LabelControl6.Text = "  City"
        '
        'CboConnectionMode
        '
        Me.CboConnectionMode.EditValue = "VSAT"
        Me.CboConnectionMode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.CboConnectionMode.Location = New System.Drawing.Point(166, 254)
        Me.CboConnectionMode.MenuManager = Me.LDBarManager
        Me.CboConnectionMode.Name = "CboConnectionMode"
        Me.CboConnectionMode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboConnectionMode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CboConnectionMode.Properties.Appearance.Options.UseFont = True
        Me.CboConnectionMode.Properties.Appearance.Options.UseForeColor = True
        Me.CboConnectionMode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CboConnectionMode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboConnectionMode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CboConnectionMode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CboConnectionMode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CboConnectionMode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CboConnectionMode.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CboConnectionMode.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboConnectionMode.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CboConnectionMode.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CboConnectionMode.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CboConnectionMode.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CboConnectionMode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CboConnectionMode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboConnectionMode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CboConnectionMode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CboConnectionMode.Properties.AppearanceFocused.Options.UseFont = True
        Me.CboConnectionMode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CboConnectionMode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CboConnectionMode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboConnectionMode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CboConnectionMode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CboConnectionMode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CboConnectionMode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CboConnectionMode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboConnectionMode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CboConnectionMode.Properties.Items.AddRange(New Object() {"VSAT", "DIAL-UP", "LEASED LINE", "INTERNET", "LAN"})
        Me.CboConnectionMode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CboConnectionMode.Size = New System.Drawing.Size(240, 24)
        Me.CboConnectionMode.StyleController = Me.LayoutControl3
        Me.CboConnectionMode.TabIndex = 17
        Me.CboConnectionMode.ToolTip = "Selection Mode of Connectivity"
        Me.CboConnectionMode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtAddress2
        '
        Me.cTxtAddress2.Location = New System.Drawing.Point(166, 30)
        Me.cTxtAddress2.MenuManager = Me.LDBarManager
        Me.cTxtAddress2.Name = "cTxtAddress2"
        Me.cTxtAddress2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress2.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress2.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress2.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress2.Properties.MaxLength = 50
        Me.cTxtAddress2.Size = New System.Drawing.Size(509, 24)
        Me.cTxtAddress2.StyleController = Me.LayoutControl3
        Me.cTxtAddress2.TabIndex = 5
        Me.cTxtAddress2.ToolTip = "Enter Block No.,Street Name"
        Me.cTxtAddress2.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtContactPerson
        '
        Me.cTxtContactPerson.Location = New System.Drawing.Point(166, 198)
        Me.cTxtContactPerson.MenuManager = Me.LDBarManager
        Me.cTxtContactPerson.Name = "cTxtContactPerson"
        Me.cTxtContactPerson.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtContactPerson.Properties.Appearance.Options.UseFont = True
        Me.cTxtContactPerson.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtContactPerson.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContactPerson.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtContactPerson.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtContactPerson.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtContactPerson.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtContactPerson.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtContactPerson.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtContactPerson.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtContactPerson.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtContactPerson.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContactPerson.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtContactPerson.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtContactPerson.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtContactPerson.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtContactPerson.Properties.MaxLength = 50
        Me.cTxtContactPerson.Size = New System.Drawing.Size(509, 24)
        Me.cTxtContactPerson.StyleController = Me.LayoutControl3
        Me.cTxtContactPerson.TabIndex = 15
        Me.cTxtContactPerson.ToolTip = "Enter Name of the person at the location"
        Me.cTxtContactPerson.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtDesignation
        '
        Me.cTxtDesignation.Location = New System.Drawing.Point(166, 226)
        Me.cTxtDesignation.MenuManager = Me.LDBarManager
        Me.cTxtDesignation.Name = "cTxtDesignation"
        Me.cTxtDesignation.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDesignation.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDesignation.Properties.Appearance.Options.UseFont = True
        Me.cTxtDesignation.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDesignation.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDesignation.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDesignation.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDesignation.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDesignation.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDesignation.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDesignation.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDesignation.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDesignation.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDesignation.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDesignation.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDesignation.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDesignation.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDesignation.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDesignation.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDesignation.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDesignation.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDesignation.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDesignation.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtDesignation.Properties.MaxLength = 25
        Me.cTxtDesignation.Size = New System.Drawing.Size(509, 24)
        Me.cTxtDesignation.StyleController = Me.LayoutControl3
        Me.cTxtDesignation.TabIndex = 16
        Me.cTxtDesignation.ToolTip = "Enter Contact Person's Designation"
        Me.cTxtDesignation.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.Location = New System.Drawing.Point(2, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl5.Size = New System.Drawing.Size(160, 20)
        Me.LabelControl5.StyleController = Me.LayoutControl3
        Me.LabelControl5.TabIndex = 21
        Me.LabelControl5.Text = "  Address"
        '
        'cTxtEmailID
        '
        Me.cTxtEmailID.Location = New System.Drawing.Point(166, 170)
        Me.cTxtEmailID.MenuManager = Me.LDBarManager
        Me.cTxtEmailID.Name = "cTxtEmailID"
        Me.cTxtEmailID.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEmailID.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtEmailID.Properties.Appearance.Options.UseFont = True
        Me.cTxtEmailID.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtEmailID.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtEmailID.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEmailID.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtEmailID.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtEmailID.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtEmailID.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtEmailID.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtEmailID.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEmailID.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtEmailID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtEmailID.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtEmailID.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtEmailID.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtEmailID.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEmailID.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtEmailID.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtEmailID.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtEmailID.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtEmailID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.cTxtEmailID.Properties.EditFormat.FormatString = "[a-z0-9.-_]+@[a-z0-9.-]+\.[a-z]{2,4}"
        Me.cTxtEmailID.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cTxtEmailID.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.cTxtEmailID.Properties.Mask.EditMask = "[a-z0-9._-]+@[a-z0-9.-]+\.[a-z]{2,20}"
        Me.cTxtEmailID.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtEmailID.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.cTxtEmailID.Properties.MaxLength = 25
        Me.cTxtEmailID.Properties.Tag = "!#$%^*+~`<>?':;{}[],"
        Me.cTxtEmailID.Size = New System.Drawing.Size(509, 24)
        Me.cTxtEmailID.StyleController = Me.LayoutControl3
    End Sub

End Class
