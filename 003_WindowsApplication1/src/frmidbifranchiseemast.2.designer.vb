Partial Class frmidbifranchiseemast
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmidbifranchiseemast))
        Me.GrpFranchiseeAddressDetails = New DevExpress.XtraEditors.GroupControl()
        Me.leStateMast = New DevExpress.XtraEditors.LookUpEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.leCityMast = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblPincode = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblCountryName = New DevExpress.XtraEditors.LabelControl()
        Me.lblStateName = New DevExpress.XtraEditors.LabelControl()
        Me.lblCityname = New DevExpress.XtraEditors.LabelControl()
        Me.lblAddressDetails = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.GrpFranchiseeInformation = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtBranchName = New DevExpress.XtraEditors.TextEdit()
        Me.lblBranchCode = New DevExpress.XtraEditors.LabelControl()
        Me.leBranchCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtRegionName = New DevExpress.XtraEditors.TextEdit()
        Me.lblRegionCode = New DevExpress.XtraEditors.LabelControl()
        Me.leRegionCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblFranchiseeName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtFranchiseeName = New DevExpress.XtraEditors.TextEdit()
        Me.lblFranchiseeCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtFranchiseeCode = New DevExpress.XtraEditors.TextEdit()
        Me.GrpFranchiseeContactDetails = New DevExpress.XtraEditors.GroupControl()
        Me.chkSendSMS = New DevExpress.XtraEditors.CheckEdit()
        Me.lblEmailId = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtEmailID = New DevExpress.XtraEditors.TextEdit()
        Me.lblMobileNumber = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMobileNumber = New DevExpress.XtraEditors.TextEdit()
        Me.lblFaxNumber = New DevExpress.XtraEditors.LabelControl()
        Me.lblContactPerson = New DevExpress.XtraEditors.LabelControl()
        Me.lblPhonenumber = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtContactPerson = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFaxnumber = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPhonenumber = New DevExpress.XtraEditors.TextEdit()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgNORBENOFranchiseeMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        CType(Me.GrpFranchiseeAddressDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpFranchiseeAddressDetails.SuspendLayout()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpFranchiseeInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpFranchiseeInformation.SuspendLayout()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBranchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRegionName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFranchiseeName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFranchiseeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpFranchiseeContactDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpFranchiseeContactDetails.SuspendLayout()
        CType(Me.chkSendSMS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFaxnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPhonenumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNORBENOFranchiseeMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpFranchiseeAddressDetails
        '
        Me.GrpFranchiseeAddressDetails.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpFranchiseeAddressDetails.Appearance.Options.UseFont = True
        Me.GrpFranchiseeAddressDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpFranchiseeAddressDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpFranchiseeAddressDetails.Controls.Add(Me.leStateMast)
        Me.GrpFranchiseeAddressDetails.Controls.Add(Me.leCityMast)
        Me.GrpFranchiseeAddressDetails.Controls.Add(Me.lblPincode)
        Me.GrpFranchiseeAddressDetails.Controls.Add(Me.lblCountryName)
        Me.GrpFranchiseeAddressDetails.Controls.Add(Me.lblStateName)
        Me.GrpFranchiseeAddressDetails.Controls.Add(Me.lblCityname)
        Me.GrpFranchiseeAddressDetails.Controls.Add(Me.lblAddressDetails)
        Me.GrpFranchiseeAddressDetails.Controls.Add(Me.ctxtPinCode)
        Me.GrpFranchiseeAddressDetails.Controls.Add(Me.ctxtCountry)
        Me.GrpFranchiseeAddressDetails.Controls.Add(Me.ctxtAddress3)
        Me.GrpFranchiseeAddressDetails.Controls.Add(Me.ctxtAddress2)
        Me.GrpFranchiseeAddressDetails.Controls.Add(Me.ctxtAddress1)
        Me.GrpFranchiseeAddressDetails.Location = New System.Drawing.Point(4, 166)
        Me.GrpFranchiseeAddressDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpFranchiseeAddressDetails.Name = "GrpFranchiseeAddressDetails"
        Me.GrpFranchiseeAddressDetails.Size = New System.Drawing.Size(525, 186)
        Me.GrpFranchiseeAddressDetails.TabIndex = 10
        Me.GrpFranchiseeAddressDetails.Text = "Address Details"
        '
        'leStateMast
        '
        Me.leStateMast.EnterMoveNextControl = True
        Me.leStateMast.Location = New System.Drawing.Point(118, 131)
        Me.leStateMast.Name = "leStateMast"
        Me.leStateMast.Properties.AutoHeight = False
        Me.leStateMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStateMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATECODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATE", "State Name", 300, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leStateMast.Properties.DisplayMember = "CSTATE"
        Me.leStateMast.Properties.NullText = " "
        Me.leStateMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStateMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leStateMast.Size = New System.Drawing.Size(188, 23)
        Me.leStateMast.StyleController = Me.stccTextController
        Me.leStateMast.TabIndex = 10
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'leCityMast
        '
        Me.leCityMast.EnterMoveNextControl = True
        Me.leCityMast.Location = New System.Drawing.Point(118, 106)
        Me.leCityMast.Name = "leCityMast"
        Me.leCityMast.Properties.AutoHeight = False
        Me.leCityMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCityMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCITYCODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCITY", "City Name", 300, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leCityMast.Properties.DisplayMember = "CCITY"
        Me.leCityMast.Properties.NullText = " "
        Me.leCityMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCityMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leCityMast.Size = New System.Drawing.Size(188, 23)
        Me.leCityMast.StyleController = Me.stccTextController
        Me.leCityMast.TabIndex = 8
        '
        'lblPincode
        '
        Me.lblPincode.Location = New System.Drawing.Point(317, 106)
        Me.lblPincode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPincode.Name = "lblPincode"
        Me.lblPincode.Size = New System.Drawing.Size(58, 18)
        Me.lblPincode.StyleController = Me.stccLabelController
        Me.lblPincode.TabIndex = 2
        Me.lblPincode.Text = "Pin Code"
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
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(12, 156)
        Me.lblCountryName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(53, 18)
        Me.lblCountryName.StyleController = Me.stccLabelController
        Me.lblCountryName.TabIndex = 4
        Me.lblCountryName.Text = "Country"
        '
        'lblStateName
        '
        Me.lblStateName.Location = New System.Drawing.Point(12, 131)
        Me.lblStateName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblStateName.Name = "lblStateName"
        Me.lblStateName.Size = New System.Drawing.Size(35, 18)
        Me.lblStateName.StyleController = Me.stccLabelController
        Me.lblStateName.TabIndex = 3
        Me.lblStateName.Text = "State"
        '
        'lblCityname
        '
        Me.lblCityname.Location = New System.Drawing.Point(12, 106)
        Me.lblCityname.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCityname.Name = "lblCityname"
        Me.lblCityname.Size = New System.Drawing.Size(27, 18)
        Me.lblCityname.StyleController = Me.stccLabelController
        Me.lblCityname.TabIndex = 1
        Me.lblCityname.Text = "City"
        '
        'lblAddressDetails
        '
        Me.lblAddressDetails.Location = New System.Drawing.Point(12, 31)
        Me.lblAddressDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAddressDetails.Name = "lblAddressDetails"
        Me.lblAddressDetails.Size = New System.Drawing.Size(51, 18)
        Me.lblAddressDetails.StyleController = Me.stccLabelController
        Me.lblAddressDetails.TabIndex = 0
        Me.lblAddressDetails.Text = "Address"
        '
        'ctxtPinCode
        '
        Me.ctxtPinCode.EnterMoveNextControl = True
        Me.ctxtPinCode.Location = New System.Drawing.Point(379, 106)
        Me.ctxtPinCode.Name = "ctxtPinCode"
        Me.ctxtPinCode.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AutoHeight = False
        Me.ctxtPinCode.Properties.Mask.EditMask = "######"
        Me.ctxtPinCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtPinCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtPinCode.Properties.MaxLength = 6
        Me.ctxtPinCode.Size = New System.Drawing.Size(140, 23)
        Me.ctxtPinCode.StyleController = Me.stccTextController
        Me.ctxtPinCode.TabIndex = 9
        '
        'ctxtCountry
        '
        Me.ctxtCountry.EnterMoveNextControl = True
        Me.ctxtCountry.Location = New System.Drawing.Point(118, 156)
        Me.ctxtCountry.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtCountry.Name = "ctxtCountry"
        Me.ctxtCountry.Properties.AutoHeight = False
        Me.ctxtCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountry.Properties.MaxLength = 25
        Me.ctxtCountry.Size = New System.Drawing.Size(188, 23)
        Me.ctxtCountry.StyleController = Me.stccTextController
        Me.ctxtCountry.TabIndex = 11
        '
        'ctxtAddress3
        '
        Me.ctxtAddress3.EnterMoveNextControl = True
        Me.ctxtAddress3.Location = New System.Drawing.Point(118, 81)
        Me.ctxtAddress3.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAddress3.Name = "ctxtAddress3"
        Me.ctxtAddress3.Properties.AutoHeight = False
        Me.ctxtAddress3.Properties.MaxLength = 40
        Me.ctxtAddress3.Size = New System.Drawing.Size(401, 23)
        Me.ctxtAddress3.StyleController = Me.stccTextController
        Me.ctxtAddress3.TabIndex = 7
        '
        'ctxtAddress2
        '
        Me.ctxtAddress2.EnterMoveNextControl = True
        Me.ctxtAddress2.Location = New System.Drawing.Point(118, 56)
        Me.ctxtAddress2.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAddress2.Name = "ctxtAddress2"
        Me.ctxtAddress2.Properties.AutoHeight = False
        Me.ctxtAddress2.Properties.MaxLength = 40
        Me.ctxtAddress2.Size = New System.Drawing.Size(401, 23)
        Me.ctxtAddress2.StyleController = Me.stccTextController
        Me.ctxtAddress2.TabIndex = 6
        '
        'ctxtAddress1
        '
        Me.ctxtAddress1.EnterMoveNextControl = True
        Me.ctxtAddress1.Location = New System.Drawing.Point(118, 31)
        Me.ctxtAddress1.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAddress1.Name = "ctxtAddress1"
        Me.ctxtAddress1.Properties.AutoHeight = False
        Me.ctxtAddress1.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAddress1.Properties.MaxLength = 40
        Me.ctxtAddress1.Size = New System.Drawing.Size(401, 23)
        Me.ctxtAddress1.StyleController = Me.stccTextController
        Me.ctxtAddress1.TabIndex = 5
        '
        'GrpFranchiseeInformation
        '
        Me.GrpFranchiseeInformation.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpFranchiseeInformation.Appearance.Options.UseFont = True
        Me.GrpFranchiseeInformation.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpFranchiseeInformation.AppearanceCaption.Options.UseFont = True
        Me.GrpFranchiseeInformation.Controls.Add(Me.DNFillDisplay)
        Me.GrpFranchiseeInformation.Controls.Add(Me.ctxtBranchName)
        Me.GrpFranchiseeInformation.Controls.Add(Me.lblBranchCode)
        Me.GrpFranchiseeInformation.Controls.Add(Me.leBranchCode)
        Me.GrpFranchiseeInformation.Controls.Add(Me.ctxtRegionName)
        Me.GrpFranchiseeInformation.Controls.Add(Me.lblRegionCode)
        Me.GrpFranchiseeInformation.Controls.Add(Me.leRegionCode)
        Me.GrpFranchiseeInformation.Controls.Add(Me.lblFranchiseeName)
        Me.GrpFranchiseeInformation.Controls.Add(Me.ctxtFranchiseeName)
        Me.GrpFranchiseeInformation.Controls.Add(Me.lblFranchiseeCode)
        Me.GrpFranchiseeInformation.Controls.Add(Me.ctxtFranchiseeCode)
        Me.GrpFranchiseeInformation.Location = New System.Drawing.Point(4, 30)
        Me.GrpFranchiseeInformation.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpFranchiseeInformation.Name = "GrpFranchiseeInformation"
        Me.GrpFranchiseeInformation.Size = New System.Drawing.Size(525, 133)
        Me.GrpFranchiseeInformation.TabIndex = 9
        Me.GrpFranchiseeInformation.Text = "Franchisee Information"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(312, -1)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(211, 25)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 230
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'ctxtBranchName
        '
        Me.ctxtBranchName.EnterMoveNextControl = True
        Me.ctxtBranchName.Location = New System.Drawing.Point(239, 104)
        Me.ctxtBranchName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtBranchName.Name = "ctxtBranchName"
        Me.ctxtBranchName.Properties.AutoHeight = False
        Me.ctxtBranchName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtBranchName.Properties.MaxLength = 30
        Me.ctxtBranchName.Size = New System.Drawing.Size(280, 23)
        Me.ctxtBranchName.StyleController = Me.stccTextController
        Me.ctxtBranchName.TabIndex = 5
        '
        'lblBranchCode
        '
        Me.lblBranchCode.Location = New System.Drawing.Point(12, 104)
        Me.lblBranchCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblBranchCode.Name = "lblBranchCode"
        Me.lblBranchCode.Size = New System.Drawing.Size(84, 18)
        Me.lblBranchCode.StyleController = Me.stccLabelController
        Me.lblBranchCode.TabIndex = 192
        Me.lblBranchCode.Text = "Branch Code"
        '
        'leBranchCode
        '
        Me.leBranchCode.EnterMoveNextControl = True
        Me.leBranchCode.Location = New System.Drawing.Point(118, 104)
        Me.leBranchCode.Name = "leBranchCode"
        Me.leBranchCode.Properties.AutoHeight = False
        Me.leBranchCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBranchCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSBRCODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSBRNAME", "Region Name", 300, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leBranchCode.Properties.DisplayMember = "CSBRCODE"
        Me.leBranchCode.Properties.NullText = " "
        Me.leBranchCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leBranchCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leBranchCode.Size = New System.Drawing.Size(116, 23)
        Me.leBranchCode.StyleController = Me.stccTextController
        Me.leBranchCode.TabIndex = 4
        '
        'ctxtRegionName
        '
        Me.ctxtRegionName.EnterMoveNextControl = True
        Me.ctxtRegionName.Location = New System.Drawing.Point(239, 79)
        Me.ctxtRegionName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtRegionName.Name = "ctxtRegionName"
        Me.ctxtRegionName.Properties.AutoHeight = False
        Me.ctxtRegionName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRegionName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtRegionName.Properties.MaxLength = 30
        Me.ctxtRegionName.Size = New System.Drawing.Size(280, 23)
        Me.ctxtRegionName.StyleController = Me.stccTextController
        Me.ctxtRegionName.TabIndex = 3
        '
        'lblRegionCode
        '
        Me.lblRegionCode.Location = New System.Drawing.Point(12, 79)
        Me.lblRegionCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblRegionCode.Name = "lblRegionCode"
        Me.lblRegionCode.Size = New System.Drawing.Size(81, 18)
        Me.lblRegionCode.StyleController = Me.stccLabelController
        Me.lblRegionCode.TabIndex = 191
        Me.lblRegionCode.Text = "Region Code"
        '
        'leRegionCode
        '
        Me.leRegionCode.EnterMoveNextControl = True
        Me.leRegionCode.Location = New System.Drawing.Point(118, 79)
        Me.leRegionCode.Name = "leRegionCode"
        Me.leRegionCode.Properties.AutoHeight = False
        Me.leRegionCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leRegionCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CREGIONCODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CREGIONNAME", "Region Name", 300, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leRegionCode.Properties.DisplayMember = "CREGIONCODE"
        Me.leRegionCode.Properties.NullText = " "
        Me.leRegionCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leRegionCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leRegionCode.Size = New System.Drawing.Size(116, 23)
        Me.leRegionCode.StyleController = Me.stccTextController
        Me.leRegionCode.TabIndex = 2
        '
        'lblFranchiseeName
        '
        Me.lblFranchiseeName.Location = New System.Drawing.Point(12, 54)
        Me.lblFranchiseeName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFranchiseeName.Name = "lblFranchiseeName"
        Me.lblFranchiseeName.Size = New System.Drawing.Size(39, 18)
        Me.lblFranchiseeName.StyleController = Me.stccLabelController
        Me.lblFranchiseeName.TabIndex = 190
        Me.lblFranchiseeName.Text = "Name"
        '
        'ctxtFranchiseeName
        '
        Me.ctxtFranchiseeName.EnterMoveNextControl = True
        Me.ctxtFranchiseeName.Location = New System.Drawing.Point(118, 54)
        Me.ctxtFranchiseeName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtFranchiseeName.Name = "ctxtFranchiseeName"
        Me.ctxtFranchiseeName.Properties.AutoHeight = False
        Me.ctxtFranchiseeName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFranchiseeName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtFranchiseeName.Properties.MaxLength = 50
        Me.ctxtFranchiseeName.Size = New System.Drawing.Size(401, 23)
        Me.ctxtFranchiseeName.StyleController = Me.stccTextController
        Me.ctxtFranchiseeName.TabIndex = 1
        Me.ctxtFranchiseeName.Tag = "First Name"
        '
        'lblFranchiseeCode
        '
        Me.lblFranchiseeCode.Location = New System.Drawing.Point(12, 29)
        Me.lblFranchiseeCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFranchiseeCode.Name = "lblFranchiseeCode"
        Me.lblFranchiseeCode.Size = New System.Drawing.Size(32, 18)
        Me.lblFranchiseeCode.StyleController = Me.stccLabelController
        Me.lblFranchiseeCode.TabIndex = 0
        Me.lblFranchiseeCode.Text = "Code"
        '
        'ctxtFranchiseeCode
        '
        Me.ctxtFranchiseeCode.EnterMoveNextControl = True
        Me.ctxtFranchiseeCode.Location = New System.Drawing.Point(118, 29)
        Me.ctxtFranchiseeCode.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtFranchiseeCode.Name = "ctxtFranchiseeCode"
        Me.ctxtFranchiseeCode.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtFranchiseeCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtFranchiseeCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtFranchiseeCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtFranchiseeCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtFranchiseeCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtFranchiseeCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtFranchiseeCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtFranchiseeCode.Properties.AutoHeight = False
        Me.ctxtFranchiseeCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFranchiseeCode.Properties.MaxLength = 10
        Me.ctxtFranchiseeCode.Size = New System.Drawing.Size(112, 23)
        Me.ctxtFranchiseeCode.StyleController = Me.stccTextController
        Me.ctxtFranchiseeCode.TabIndex = 0
        '
        'GrpFranchiseeContactDetails
        '
        Me.GrpFranchiseeContactDetails.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpFranchiseeContactDetails.Appearance.Options.UseFont = True
        Me.GrpFranchiseeContactDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpFranchiseeContactDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpFranchiseeContactDetails.Controls.Add(Me.chkSendSMS)
        Me.GrpFranchiseeContactDetails.Controls.Add(Me.lblEmailId)
        Me.GrpFranchiseeContactDetails.Controls.Add(Me.ctxtEmailID)
        Me.GrpFranchiseeContactDetails.Controls.Add(Me.lblMobileNumber)
        Me.GrpFranchiseeContactDetails.Controls.Add(Me.ctxtMobileNumber)
        Me.GrpFranchiseeContactDetails.Controls.Add(Me.lblFaxNumber)
        Me.GrpFranchiseeContactDetails.Controls.Add(Me.lblContactPerson)
        Me.GrpFranchiseeContactDetails.Controls.Add(Me.lblPhonenumber)
        Me.GrpFranchiseeContactDetails.Controls.Add(Me.ctxtContactPerson)
        Me.GrpFranchiseeContactDetails.Controls.Add(Me.ctxtFaxnumber)
        Me.GrpFranchiseeContactDetails.Controls.Add(Me.ctxtPhonenumber)
        Me.GrpFranchiseeContactDetails.Location = New System.Drawing.Point(4, 355)
        Me.GrpFranchiseeContactDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpFranchiseeContactDetails.Name = "GrpFranchiseeContactDetails"
        Me.GrpFranchiseeContactDetails.Size = New System.Drawing.Size(525, 133)
        Me.GrpFranchiseeContactDetails.TabIndex = 11
        Me.GrpFranchiseeContactDetails.Text = "Contact Details"
        '
        'chkSendSMS
        '
        Me.chkSendSMS.Location = New System.Drawing.Point(429, 55)
        Me.chkSendSMS.Name = "chkSendSMS"
        Me.chkSendSMS.Properties.Caption = "SMS (Y/N) "
        Me.chkSendSMS.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSendSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSendSMS.Size = New System.Drawing.Size(90, 23)
        Me.chkSendSMS.StyleController = Me.stccTextController
        Me.chkSendSMS.TabIndex = 3
        '
        'lblEmailId
        '
        Me.lblEmailId.Location = New System.Drawing.Point(12, 79)
        Me.lblEmailId.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEmailId.Name = "lblEmailId"
        Me.lblEmailId.Size = New System.Drawing.Size(57, 18)
        Me.lblEmailId.StyleController = Me.stccLabelController
        Me.lblEmailId.TabIndex = 207
        Me.lblEmailId.Text = "Email ID"
        '
        'ctxtEmailID
        '
        Me.ctxtEmailID.EnterMoveNextControl = True
        Me.ctxtEmailID.Location = New System.Drawing.Point(118, 78)
        Me.ctxtEmailID.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtEmailID.Name = "ctxtEmailID"
        Me.ctxtEmailID.Properties.AutoHeight = False
        Me.ctxtEmailID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtEmailID.Properties.MaxLength = 80
        Me.ctxtEmailID.Size = New System.Drawing.Size(401, 23)
        Me.ctxtEmailID.StyleController = Me.stccTextController
        Me.ctxtEmailID.TabIndex = 4
        '
        'lblMobileNumber
        '
        Me.lblMobileNumber.Location = New System.Drawing.Point(12, 54)
        Me.lblMobileNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblMobileNumber.Name = "lblMobileNumber"
        Me.lblMobileNumber.Size = New System.Drawing.Size(43, 18)
        Me.lblMobileNumber.StyleController = Me.stccLabelController
        Me.lblMobileNumber.TabIndex = 205
        Me.lblMobileNumber.Text = "Mobile"
        '
        'ctxtMobileNumber
        '
        Me.ctxtMobileNumber.EnterMoveNextControl = True
        Me.ctxtMobileNumber.Location = New System.Drawing.Point(118, 53)
        Me.ctxtMobileNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtMobileNumber.Name = "ctxtMobileNumber"
        Me.ctxtMobileNumber.Properties.AutoHeight = False
        Me.ctxtMobileNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMobileNumber.Properties.MaxLength = 20
        Me.ctxtMobileNumber.Size = New System.Drawing.Size(188, 23)
        Me.ctxtMobileNumber.StyleController = Me.stccTextController
        Me.ctxtMobileNumber.TabIndex = 2
        '
        'lblFaxNumber
        '
        Me.lblFaxNumber.Location = New System.Drawing.Point(329, 30)
        Me.lblFaxNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFaxNumber.Name = "lblFaxNumber"
        Me.lblFaxNumber.Size = New System.Drawing.Size(23, 18)
        Me.lblFaxNumber.StyleController = Me.stccLabelController
        Me.lblFaxNumber.TabIndex = 200
        Me.lblFaxNumber.Text = "Fax"
        '
        'lblContactPerson
        '
        Me.lblContactPerson.Location = New System.Drawing.Point(12, 104)
        Me.lblContactPerson.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactPerson.Name = "lblContactPerson"
        Me.lblContactPerson.Size = New System.Drawing.Size(100, 18)
        Me.lblContactPerson.StyleController = Me.stccLabelController
        Me.lblContactPerson.TabIndex = 203
        Me.lblContactPerson.Text = "Contact Person"
        '
        'lblPhonenumber
        '
        Me.lblPhonenumber.Location = New System.Drawing.Point(12, 28)
        Me.lblPhonenumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPhonenumber.Name = "lblPhonenumber"
        Me.lblPhonenumber.Size = New System.Drawing.Size(45, 18)
        Me.lblPhonenumber.StyleController = Me.stccLabelController
        Me.lblPhonenumber.TabIndex = 201
        Me.lblPhonenumber.Text = "Phone "
        '
        'ctxtContactPerson
        '
        Me.ctxtContactPerson.EnterMoveNextControl = True
        Me.ctxtContactPerson.Location = New System.Drawing.Point(118, 103)
        Me.ctxtContactPerson.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtContactPerson.Name = "ctxtContactPerson"
        Me.ctxtContactPerson.Properties.AutoHeight = False
        Me.ctxtContactPerson.Properties.MaxLength = 30
        Me.ctxtContactPerson.Size = New System.Drawing.Size(401, 23)
        Me.ctxtContactPerson.StyleController = Me.stccTextController
        Me.ctxtContactPerson.TabIndex = 5
        '
        'ctxtFaxnumber
        '
        Me.ctxtFaxnumber.EditValue = ""
        Me.ctxtFaxnumber.EnterMoveNextControl = True
        Me.ctxtFaxnumber.Location = New System.Drawing.Point(357, 30)
        Me.ctxtFaxnumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtFaxnumber.Name = "ctxtFaxnumber"
        Me.ctxtFaxnumber.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtFaxnumber.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtFaxnumber.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtFaxnumber.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtFaxnumber.Properties.AutoHeight = False
        Me.ctxtFaxnumber.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtFaxnumber.Properties.Mask.PlaceHolder = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ctxtFaxnumber.Properties.MaxLength = 20
        Me.ctxtFaxnumber.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ctxtFaxnumber.Size = New System.Drawing.Size(162, 23)
        Me.ctxtFaxnumber.StyleController = Me.stccTextController
        Me.ctxtFaxnumber.TabIndex = 1
        '
        'ctxtPhonenumber
        '
        Me.ctxtPhonenumber.EnterMoveNextControl = True
        Me.ctxtPhonenumber.Location = New System.Drawing.Point(118, 28)
        Me.ctxtPhonenumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtPhonenumber.Name = "ctxtPhonenumber"
        Me.ctxtPhonenumber.Properties.AutoHeight = False
        Me.ctxtPhonenumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPhonenumber.Properties.MaxLength = 20
        Me.ctxtPhonenumber.Size = New System.Drawing.Size(188, 23)
        Me.ctxtPhonenumber.StyleController = Me.stccTextController
        Me.ctxtPhonenumber.TabIndex = 0
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'imgNORBENOFranchiseeMaster
        '
        Me.imgNORBENOFranchiseeMaster.ImageStream = CType(resources.GetObject("imgNORBENOFranchiseeMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgNORBENOFranchiseeMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgNORBENOFranchiseeMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgNORBENOFranchiseeMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgNORBENOFranchiseeMaster.Images.SetKeyName(3, "LD_SAVE.png")
        Me.imgNORBENOFranchiseeMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgNORBENOFranchiseeMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgNORBENOFranchiseeMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgNORBENOFranchiseeMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.imgNORBENOFranchiseeMaster.Images.SetKeyName(8, "PRINTER.png")
        Me.imgNORBENOFranchiseeMaster.Images.SetKeyName(9, "REFRESH.png")
        Me.imgNORBENOFranchiseeMaster.Images.SetKeyName(10, "OK.png")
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
        Me.brMainMenu.Images = Me.imgNORBENOFranchiseeMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.Appearance.Options.UseFont = True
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
        Me.Bar1.Text = "Northwind-City Master "
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(536, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 489)
        Me.barDockControlBottom.Size = New System.Drawing.Size(536, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 460)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(536, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 460)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = CType(11, DevExpress.Utils.ToolTipLocation)
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'frmidbifranchiseemast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 489)
        Me.Controls.Add(Me.GrpFranchiseeContactDetails)
        Me.Controls.Add(Me.GrpFranchiseeAddressDetails)
        Me.Controls.Add(Me.GrpFranchiseeInformation)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmidbifranchiseemast"
        Me.Text = "NORBENO Franchisee Master"
        CType(Me.GrpFranchiseeAddressDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpFranchiseeAddressDetails.ResumeLayout(False)
        Me.GrpFranchiseeAddressDetails.PerformLayout()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpFranchiseeInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpFranchiseeInformation.ResumeLayout(False)
        Me.GrpFranchiseeInformation.PerformLayout()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBranchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRegionName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFranchiseeName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFranchiseeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpFranchiseeContactDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpFranchiseeContactDetails.ResumeLayout(False)
        Me.GrpFranchiseeContactDetails.PerformLayout()
        CType(Me.chkSendSMS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFaxnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPhonenumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgNORBENOFranchiseeMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
