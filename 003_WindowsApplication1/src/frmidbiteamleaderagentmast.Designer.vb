Partial Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmidbiteamleaderagentmast))
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GrpAddressDetails = New DevExpress.XtraEditors.GroupControl()
        Me.leCityMast = New DevExpress.XtraEditors.LookUpEdit()
        Me.leStateMast = New DevExpress.XtraEditors.LookUpEdit()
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
        Me.lblPincode = New DevExpress.XtraEditors.LabelControl()
        Me.lblCountry = New DevExpress.XtraEditors.LabelControl()
        Me.lblState = New DevExpress.XtraEditors.LabelControl()
        Me.lblCityname = New DevExpress.XtraEditors.LabelControl()
        Me.lblAddressDetails = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.GrpTeamLeaderAgentInfo = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtNORBENORegionName = New DevExpress.XtraEditors.TextEdit()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.leRegionCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblRegionCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPanNumber = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNORBENOAgentname = New DevExpress.XtraEditors.TextEdit()
        Me.leAgentCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblAgentCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNORBENOBranchName = New DevExpress.XtraEditors.TextEdit()
        Me.leBranchCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtNORBENOCityName = New DevExpress.XtraEditors.TextEdit()
        Me.leCityCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblBranchCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblCityCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtTeamleaderagentname = New DevExpress.XtraEditors.TextEdit()
        Me.lblDSACode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtTeamleaderagentcode = New DevExpress.XtraEditors.TextEdit()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.Imgidbiteamleaderagentmast = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.GrpBankDetails = New DevExpress.XtraEditors.GroupControl()
        Me.chkEmployee = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtMICRCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblMICRCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblBranchName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBranchName = New DevExpress.XtraEditors.TextEdit()
        Me.lblAccountNumber = New DevExpress.XtraEditors.LabelControl()
        Me.lblBankName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAccountNumber = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBankName = New DevExpress.XtraEditors.TextEdit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpAddressDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpAddressDetails.SuspendLayout()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSendSMS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFaxnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPhonenumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpTeamLeaderAgentInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpTeamLeaderAgentInfo.SuspendLayout()
        CType(Me.ctxtNORBENORegionName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPanNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNORBENOAgentname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAgentCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNORBENOBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBranchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNORBENOCityName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCityCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtTeamleaderagentname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtTeamleaderagentcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imgidbiteamleaderagentmast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBankDetails.SuspendLayout()
        CType(Me.chkEmployee.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMICRCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccountNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'GrpAddressDetails
        '
        Me.GrpAddressDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAddressDetails.Appearance.Options.UseFont = True
        Me.GrpAddressDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAddressDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpAddressDetails.Controls.Add(Me.leCityMast)
        Me.GrpAddressDetails.Controls.Add(Me.leStateMast)
        Me.GrpAddressDetails.Controls.Add(Me.chkSendSMS)
        Me.GrpAddressDetails.Controls.Add(Me.lblEmailId)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtEmailID)
        Me.GrpAddressDetails.Controls.Add(Me.lblMobileNumber)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtMobileNumber)
        Me.GrpAddressDetails.Controls.Add(Me.lblFaxNumber)
        Me.GrpAddressDetails.Controls.Add(Me.lblContactPerson)
        Me.GrpAddressDetails.Controls.Add(Me.lblPhonenumber)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtContactPerson)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtFaxnumber)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtPhonenumber)
        Me.GrpAddressDetails.Controls.Add(Me.lblPincode)
        Me.GrpAddressDetails.Controls.Add(Me.lblCountry)
        Me.GrpAddressDetails.Controls.Add(Me.lblState)
        Me.GrpAddressDetails.Controls.Add(Me.lblCityname)
        Me.GrpAddressDetails.Controls.Add(Me.lblAddressDetails)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtPinCode)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtCountry)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtAddress3)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtAddress2)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtAddress1)
        Me.GrpAddressDetails.Location = New System.Drawing.Point(4, 214)
        Me.GrpAddressDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpAddressDetails.Name = "GrpAddressDetails"
        Me.GrpAddressDetails.Size = New System.Drawing.Size(550, 263)
        Me.GrpAddressDetails.TabIndex = 1
        Me.GrpAddressDetails.Text = "Address Details"
        '
        'leCityMast
        '
        Me.leCityMast.EnterMoveNextControl = True
        Me.leCityMast.Location = New System.Drawing.Point(118, 106)
        Me.leCityMast.Name = "leCityMast"
        Me.leCityMast.Properties.AutoHeight = False
        Me.leCityMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCityMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CityCode", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CityName", "Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leCityMast.Properties.DisplayMember = "CityName"
        Me.leCityMast.Properties.NullText = ""
        Me.leCityMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCityMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leCityMast.Size = New System.Drawing.Size(166, 23)
        Me.leCityMast.StyleController = Me.stccTextController
        Me.leCityMast.TabIndex = 13
        '
        'leStateMast
        '
        Me.leStateMast.EnterMoveNextControl = True
        Me.leStateMast.Location = New System.Drawing.Point(118, 131)
        Me.leStateMast.Name = "leStateMast"
        Me.leStateMast.Properties.AutoHeight = False
        Me.leStateMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStateMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StateCode", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StateName", "Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leStateMast.Properties.DisplayMember = "StateName"
        Me.leStateMast.Properties.NullText = ""
        Me.leStateMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStateMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leStateMast.Size = New System.Drawing.Size(166, 23)
        Me.leStateMast.StyleController = Me.stccTextController
        Me.leStateMast.TabIndex = 15
        '
        'chkSendSMS
        '
        Me.chkSendSMS.Location = New System.Drawing.Point(452, 183)
        Me.chkSendSMS.Name = "chkSendSMS"
        Me.chkSendSMS.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkSendSMS.Properties.Appearance.Options.UseBackColor = True
        Me.chkSendSMS.Properties.Caption = "Yes"
        Me.chkSendSMS.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSendSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSendSMS.Size = New System.Drawing.Size(90, 23)
        Me.chkSendSMS.StyleController = Me.stccTextController
        Me.chkSendSMS.TabIndex = 20
        '
        'lblEmailId
        '
        Me.lblEmailId.Location = New System.Drawing.Point(12, 208)
        Me.lblEmailId.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEmailId.Name = "lblEmailId"
        Me.lblEmailId.Size = New System.Drawing.Size(57, 18)
        Me.lblEmailId.StyleController = Me.stccLabelController
        Me.lblEmailId.TabIndex = 8
        Me.lblEmailId.Text = "Email Id"
        '
        'ctxtEmailID
        '
        Me.ctxtEmailID.EnterMoveNextControl = True
        Me.ctxtEmailID.Location = New System.Drawing.Point(118, 207)
        Me.ctxtEmailID.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtEmailID.Name = "ctxtEmailID"
        Me.ctxtEmailID.Properties.AutoHeight = False
        Me.ctxtEmailID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtEmailID.Properties.MaxLength = 80
        Me.ctxtEmailID.Size = New System.Drawing.Size(424, 23)
        Me.ctxtEmailID.StyleController = Me.stccTextController
        Me.ctxtEmailID.TabIndex = 21
        '
        'lblMobileNumber
        '
        Me.lblMobileNumber.Location = New System.Drawing.Point(12, 183)
        Me.lblMobileNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblMobileNumber.Name = "lblMobileNumber"
        Me.lblMobileNumber.Size = New System.Drawing.Size(43, 18)
        Me.lblMobileNumber.StyleController = Me.stccLabelController
        Me.lblMobileNumber.TabIndex = 7
        Me.lblMobileNumber.Text = "Mobile"
        '
        'ctxtMobileNumber
        '
        Me.ctxtMobileNumber.EnterMoveNextControl = True
        Me.ctxtMobileNumber.Location = New System.Drawing.Point(118, 182)
        Me.ctxtMobileNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtMobileNumber.Name = "ctxtMobileNumber"
        Me.ctxtMobileNumber.Properties.AutoHeight = False
        Me.ctxtMobileNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMobileNumber.Properties.MaxLength = 20
        Me.ctxtMobileNumber.Size = New System.Drawing.Size(166, 23)
        Me.ctxtMobileNumber.StyleController = Me.stccTextController
        Me.ctxtMobileNumber.TabIndex = 19
        '
        'lblFaxNumber
        '
        Me.lblFaxNumber.Location = New System.Drawing.Point(309, 159)
        Me.lblFaxNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFaxNumber.Name = "lblFaxNumber"
        Me.lblFaxNumber.Size = New System.Drawing.Size(23, 18)
        Me.lblFaxNumber.StyleController = Me.stccLabelController
        Me.lblFaxNumber.TabIndex = 6
        Me.lblFaxNumber.Text = "Fax"
        '
        'lblContactPerson
        '
        Me.lblContactPerson.Location = New System.Drawing.Point(12, 233)
        Me.lblContactPerson.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactPerson.Name = "lblContactPerson"
        Me.lblContactPerson.Size = New System.Drawing.Size(100, 18)
        Me.lblContactPerson.StyleController = Me.stccLabelController
        Me.lblContactPerson.TabIndex = 9
        Me.lblContactPerson.Text = "Contact Person"
        '
        'lblPhonenumber
        '
        Me.lblPhonenumber.Location = New System.Drawing.Point(12, 157)
        Me.lblPhonenumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPhonenumber.Name = "lblPhonenumber"
        Me.lblPhonenumber.Size = New System.Drawing.Size(45, 18)
        Me.lblPhonenumber.StyleController = Me.stccLabelController
        Me.lblPhonenumber.TabIndex = 5
        Me.lblPhonenumber.Text = "Phone"
        '
        'ctxtContactPerson
        '
        Me.ctxtContactPerson.EnterMoveNextControl = True
        Me.ctxtContactPerson.Location = New System.Drawing.Point(118, 232)
        Me.ctxtContactPerson.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtContactPerson.Name = "ctxtContactPerson"
        Me.ctxtContactPerson.Properties.AutoHeight = False
        Me.ctxtContactPerson.Properties.MaxLength = 30
        Me.ctxtContactPerson.Size = New System.Drawing.Size(424, 23)
        Me.ctxtContactPerson.StyleController = Me.stccTextController
        Me.ctxtContactPerson.TabIndex = 22
        '
        'ctxtFaxnumber
        '
        Me.ctxtFaxnumber.EditValue = ""
        Me.ctxtFaxnumber.EnterMoveNextControl = True
        Me.ctxtFaxnumber.Location = New System.Drawing.Point(367, 157)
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
        Me.ctxtFaxnumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtFaxnumber.Size = New System.Drawing.Size(175, 23)
        Me.ctxtFaxnumber.StyleController = Me.stccTextController
        Me.ctxtFaxnumber.TabIndex = 18
        '
        'ctxtPhonenumber
        '
        Me.ctxtPhonenumber.EnterMoveNextControl = True
        Me.ctxtPhonenumber.Location = New System.Drawing.Point(118, 157)
        Me.ctxtPhonenumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtPhonenumber.Name = "ctxtPhonenumber"
        Me.ctxtPhonenumber.Properties.AutoHeight = False
        Me.ctxtPhonenumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPhonenumber.Properties.MaxLength = 20
        Me.ctxtPhonenumber.Size = New System.Drawing.Size(166, 23)
        Me.ctxtPhonenumber.StyleController = Me.stccTextController
        Me.ctxtPhonenumber.TabIndex = 17
        '
        'lblPincode
        '
        Me.lblPincode.Location = New System.Drawing.Point(384, 106)
        Me.lblPincode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPincode.Name = "lblPincode"
        Me.lblPincode.Size = New System.Drawing.Size(58, 18)
        Me.lblPincode.StyleController = Me.stccLabelController
        Me.lblPincode.TabIndex = 2
        Me.lblPincode.Text = "Pin Code"
        '
        'lblCountry
        '
        Me.lblCountry.Location = New System.Drawing.Point(309, 133)
        Me.lblCountry.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(53, 18)
        Me.lblCountry.StyleController = Me.stccLabelController
        Me.lblCountry.TabIndex = 4
        Me.lblCountry.Text = "Country"
        '
        'lblState
        '
        Me.lblState.Location = New System.Drawing.Point(12, 131)
        Me.lblState.Margin = New System.Windows.Forms.Padding(4)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(35, 18)
        Me.lblState.StyleController = Me.stccLabelController
        Me.lblState.TabIndex = 3
        Me.lblState.Text = "State"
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
        Me.ctxtPinCode.Location = New System.Drawing.Point(462, 106)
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
        Me.ctxtPinCode.Properties.Mask.EditMask = "999999"
        Me.ctxtPinCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtPinCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtPinCode.Properties.MaxLength = 6
        Me.ctxtPinCode.Size = New System.Drawing.Size(80, 23)
        Me.ctxtPinCode.StyleController = Me.stccTextController
        Me.ctxtPinCode.TabIndex = 14
        '
        'ctxtCountry
        '
        Me.ctxtCountry.EnterMoveNextControl = True
        Me.ctxtCountry.Location = New System.Drawing.Point(367, 131)
        Me.ctxtCountry.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtCountry.Name = "ctxtCountry"
        Me.ctxtCountry.Properties.AutoHeight = False
        Me.ctxtCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountry.Properties.MaxLength = 25
        Me.ctxtCountry.Size = New System.Drawing.Size(175, 23)
        Me.ctxtCountry.StyleController = Me.stccTextController
        Me.ctxtCountry.TabIndex = 16
        '
        'ctxtAddress3
        '
        Me.ctxtAddress3.EnterMoveNextControl = True
        Me.ctxtAddress3.Location = New System.Drawing.Point(118, 81)
        Me.ctxtAddress3.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAddress3.Name = "ctxtAddress3"
        Me.ctxtAddress3.Properties.AutoHeight = False
        Me.ctxtAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress3.Properties.MaxLength = 40
        Me.ctxtAddress3.Size = New System.Drawing.Size(424, 23)
        Me.ctxtAddress3.StyleController = Me.stccTextController
        Me.ctxtAddress3.TabIndex = 12
        '
        'ctxtAddress2
        '
        Me.ctxtAddress2.EnterMoveNextControl = True
        Me.ctxtAddress2.Location = New System.Drawing.Point(118, 56)
        Me.ctxtAddress2.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAddress2.Name = "ctxtAddress2"
        Me.ctxtAddress2.Properties.AutoHeight = False
        Me.ctxtAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress2.Properties.MaxLength = 40
        Me.ctxtAddress2.Size = New System.Drawing.Size(424, 23)
        Me.ctxtAddress2.StyleController = Me.stccTextController
        Me.ctxtAddress2.TabIndex = 11
        '
        'ctxtAddress1
        '
        Me.ctxtAddress1.EnterMoveNextControl = True
        Me.ctxtAddress1.Location = New System.Drawing.Point(118, 31)
        Me.ctxtAddress1.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAddress1.Name = "ctxtAddress1"
        Me.ctxtAddress1.Properties.AutoHeight = False
        Me.ctxtAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress1.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAddress1.Properties.MaxLength = 40
        Me.ctxtAddress1.Size = New System.Drawing.Size(424, 23)
        Me.ctxtAddress1.StyleController = Me.stccTextController
        Me.ctxtAddress1.TabIndex = 10
        '
        'GrpTeamLeaderAgentInfo
        '
        Me.GrpTeamLeaderAgentInfo.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpTeamLeaderAgentInfo.Appearance.Options.UseFont = True
        Me.GrpTeamLeaderAgentInfo.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpTeamLeaderAgentInfo.AppearanceCaption.Options.UseFont = True
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.ctxtNORBENORegionName)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.DNFillDisplay)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.leRegionCode)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.lblRegionCode)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.ctxtPanNumber)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.LabelControl2)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.ctxtNORBENOAgentname)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.leAgentCode)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.lblAgentCode)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.ctxtNORBENOBranchName)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.leBranchCode)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.ctxtNORBENOCityName)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.leCityCode)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.lblBranchCode)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.lblCityCode)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.ctxtTeamleaderagentname)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.lblDSACode)
        Me.GrpTeamLeaderAgentInfo.Controls.Add(Me.ctxtTeamleaderagentcode)
        Me.GrpTeamLeaderAgentInfo.Location = New System.Drawing.Point(4, 30)
        Me.GrpTeamLeaderAgentInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpTeamLeaderAgentInfo.Name = "GrpTeamLeaderAgentInfo"
        Me.GrpTeamLeaderAgentInfo.Size = New System.Drawing.Size(550, 181)
        Me.GrpTeamLeaderAgentInfo.TabIndex = 0
        Me.GrpTeamLeaderAgentInfo.Text = "Team Leader Agent Information"
        '
        'ctxtNORBENORegionName
        '
        Me.ctxtNORBENORegionName.EnterMoveNextControl = True
        Me.ctxtNORBENORegionName.Location = New System.Drawing.Point(240, 54)
        Me.ctxtNORBENORegionName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtNORBENORegionName.Name = "ctxtNORBENORegionName"
        Me.ctxtNORBENORegionName.Properties.AutoHeight = False
        Me.ctxtNORBENORegionName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNORBENORegionName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtNORBENORegionName.Properties.MaxLength = 30
        Me.ctxtNORBENORegionName.Size = New System.Drawing.Size(273, 23)
        Me.ctxtNORBENORegionName.StyleController = Me.stccTextController
        Me.ctxtNORBENORegionName.TabIndex = 9
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(301, -1)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(249, 25)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 228
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'leRegionCode
        '
        Me.leRegionCode.EnterMoveNextControl = True
        Me.leRegionCode.Location = New System.Drawing.Point(118, 54)
        Me.leRegionCode.Name = "leRegionCode"
        Me.leRegionCode.Properties.AutoHeight = False
        Me.leRegionCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leRegionCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NORBENORegionCode", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NORBENORegionName", "Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leRegionCode.Properties.DisplayMember = "NORBENORegionCode"
        Me.leRegionCode.Properties.NullText = ""
        Me.leRegionCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leRegionCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leRegionCode.Size = New System.Drawing.Size(116, 23)
        Me.leRegionCode.StyleController = Me.stccTextController
        Me.leRegionCode.TabIndex = 8
        '
        'lblRegionCode
        '
        Me.lblRegionCode.Location = New System.Drawing.Point(12, 56)
        Me.lblRegionCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblRegionCode.Name = "lblRegionCode"
        Me.lblRegionCode.Size = New System.Drawing.Size(81, 18)
        Me.lblRegionCode.StyleController = Me.stccLabelController
        Me.lblRegionCode.TabIndex = 1
        Me.lblRegionCode.Text = "Region Code"
        '
        'ctxtPanNumber
        '
        Me.ctxtPanNumber.EnterMoveNextControl = True
        Me.ctxtPanNumber.Location = New System.Drawing.Point(118, 154)
        Me.ctxtPanNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtPanNumber.Name = "ctxtPanNumber"
        Me.ctxtPanNumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPanNumber.Properties.Appearance.Options.UseFont = True
        Me.ctxtPanNumber.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPanNumber.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtPanNumber.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPanNumber.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtPanNumber.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPanNumber.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtPanNumber.Properties.AutoHeight = False
        Me.ctxtPanNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPanNumber.Properties.MaxLength = 10
        Me.ctxtPanNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtPanNumber.Size = New System.Drawing.Size(116, 23)
        Me.ctxtPanNumber.StyleController = Me.stccTextController
        Me.ctxtPanNumber.TabIndex = 16
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 154)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(48, 18)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 5
        Me.LabelControl2.Text = "PAN No"
        '
        'ctxtNORBENOAgentname
        '
        Me.ctxtNORBENOAgentname.EnterMoveNextControl = True
        Me.ctxtNORBENOAgentname.Location = New System.Drawing.Point(240, 129)
        Me.ctxtNORBENOAgentname.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtNORBENOAgentname.Name = "ctxtNORBENOAgentname"
        Me.ctxtNORBENOAgentname.Properties.AutoHeight = False
        Me.ctxtNORBENOAgentname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNORBENOAgentname.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtNORBENOAgentname.Properties.MaxLength = 30
        Me.ctxtNORBENOAgentname.Size = New System.Drawing.Size(273, 23)
        Me.ctxtNORBENOAgentname.StyleController = Me.stccTextController
        Me.ctxtNORBENOAgentname.TabIndex = 15
        '
        'leAgentCode
        '
        Me.leAgentCode.EnterMoveNextControl = True
        Me.leAgentCode.Location = New System.Drawing.Point(118, 129)
        Me.leAgentCode.Name = "leAgentCode"
        Me.leAgentCode.Properties.AutoHeight = False
        Me.leAgentCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAgentCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AgentCode", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AgentName", "Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leAgentCode.Properties.DisplayMember = "AgentCode"
        Me.leAgentCode.Properties.NullText = ""
        Me.leAgentCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leAgentCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leAgentCode.Size = New System.Drawing.Size(116, 23)
        Me.leAgentCode.StyleController = Me.stccTextController
        Me.leAgentCode.TabIndex = 14
        '
        'lblAgentCode
        '
        Me.lblAgentCode.Location = New System.Drawing.Point(12, 130)
        Me.lblAgentCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAgentCode.Name = "lblAgentCode"
        Me.lblAgentCode.Size = New System.Drawing.Size(74, 18)
        Me.lblAgentCode.StyleController = Me.stccLabelController
        Me.lblAgentCode.TabIndex = 4
        Me.lblAgentCode.Text = "Agent Code"
        '
        'ctxtNORBENOBranchName
        '
        Me.ctxtNORBENOBranchName.EnterMoveNextControl = True
        Me.ctxtNORBENOBranchName.Location = New System.Drawing.Point(240, 104)
        Me.ctxtNORBENOBranchName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtNORBENOBranchName.Name = "ctxtNORBENOBranchName"
        Me.ctxtNORBENOBranchName.Properties.AutoHeight = False
        Me.ctxtNORBENOBranchName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNORBENOBranchName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtNORBENOBranchName.Properties.MaxLength = 30
        Me.ctxtNORBENOBranchName.Size = New System.Drawing.Size(273, 23)
        Me.ctxtNORBENOBranchName.StyleController = Me.stccTextController
        Me.ctxtNORBENOBranchName.TabIndex = 13
        '
        'leBranchCode
        '
        Me.leBranchCode.EnterMoveNextControl = True
        Me.leBranchCode.Location = New System.Drawing.Point(118, 104)
        Me.leBranchCode.Name = "leBranchCode"
        Me.leBranchCode.Properties.AutoHeight = False
        Me.leBranchCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBranchCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BranchCode", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BranchName", "Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leBranchCode.Properties.DisplayMember = "BranchCode"
        Me.leBranchCode.Properties.NullText = ""
        Me.leBranchCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leBranchCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leBranchCode.Size = New System.Drawing.Size(116, 23)
        Me.leBranchCode.StyleController = Me.stccTextController
        Me.leBranchCode.TabIndex = 12
        '
        'ctxtNORBENOCityName
        '
        Me.ctxtNORBENOCityName.EnterMoveNextControl = True
        Me.ctxtNORBENOCityName.Location = New System.Drawing.Point(240, 79)
        Me.ctxtNORBENOCityName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtNORBENOCityName.Name = "ctxtNORBENOCityName"
        Me.ctxtNORBENOCityName.Properties.AutoHeight = False
        Me.ctxtNORBENOCityName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNORBENOCityName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtNORBENOCityName.Properties.MaxLength = 30
        Me.ctxtNORBENOCityName.Size = New System.Drawing.Size(273, 23)
        Me.ctxtNORBENOCityName.StyleController = Me.stccTextController
        Me.ctxtNORBENOCityName.TabIndex = 11
        '
        'leCityCode
        '
        Me.leCityCode.EnterMoveNextControl = True
        Me.leCityCode.Location = New System.Drawing.Point(118, 79)
        Me.leCityCode.Name = "leCityCode"
        Me.leCityCode.Properties.AutoHeight = False
        Me.leCityCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCityCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CityCode", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CityName", "Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leCityCode.Properties.DisplayMember = "CityCode"
        Me.leCityCode.Properties.NullText = ""
        Me.leCityCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCityCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leCityCode.Size = New System.Drawing.Size(116, 23)
        Me.leCityCode.StyleController = Me.stccTextController
        Me.leCityCode.TabIndex = 10
        '
        'lblBranchCode
        '
        Me.lblBranchCode.Location = New System.Drawing.Point(12, 105)
        Me.lblBranchCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblBranchCode.Name = "lblBranchCode"
        Me.lblBranchCode.Size = New System.Drawing.Size(84, 18)
        Me.lblBranchCode.StyleController = Me.stccLabelController
        Me.lblBranchCode.TabIndex = 3
        Me.lblBranchCode.Text = "Branch Code"
        '
        'lblCityCode
        '
        Me.lblCityCode.Location = New System.Drawing.Point(12, 80)
        Me.lblCityCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCityCode.Name = "lblCityCode"
        Me.lblCityCode.Size = New System.Drawing.Size(63, 18)
        Me.lblCityCode.StyleController = Me.stccLabelController
        Me.lblCityCode.TabIndex = 2
        Me.lblCityCode.Text = "City Code"
        '
        'ctxtTeamleaderagentname
        '
        Me.ctxtTeamleaderagentname.EnterMoveNextControl = True
        Me.ctxtTeamleaderagentname.Location = New System.Drawing.Point(240, 29)
        Me.ctxtTeamleaderagentname.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtTeamleaderagentname.Name = "ctxtTeamleaderagentname"
        Me.ctxtTeamleaderagentname.Properties.AutoHeight = False
        Me.ctxtTeamleaderagentname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTeamleaderagentname.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtTeamleaderagentname.Properties.MaxLength = 50
        Me.ctxtTeamleaderagentname.Size = New System.Drawing.Size(302, 23)
        Me.ctxtTeamleaderagentname.StyleController = Me.stccTextController
        Me.ctxtTeamleaderagentname.TabIndex = 7
        Me.ctxtTeamleaderagentname.Tag = "My"
        '
        'lblDSACode
        '
        Me.lblDSACode.Location = New System.Drawing.Point(12, 29)
        Me.lblDSACode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDSACode.Name = "lblDSACode"
        Me.lblDSACode.Size = New System.Drawing.Size(32, 18)
        Me.lblDSACode.StyleController = Me.stccLabelController
        Me.lblDSACode.TabIndex = 0
        Me.lblDSACode.Text = "Code"
        '
        'ctxtTeamleaderagentcode
        '
        Me.ctxtTeamleaderagentcode.EnterMoveNextControl = True
        Me.ctxtTeamleaderagentcode.Location = New System.Drawing.Point(118, 29)
        Me.ctxtTeamleaderagentcode.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtTeamleaderagentcode.Name = "ctxtTeamleaderagentcode"
        Me.ctxtTeamleaderagentcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTeamleaderagentcode.Properties.Appearance.Options.UseFont = True
        Me.ctxtTeamleaderagentcode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTeamleaderagentcode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtTeamleaderagentcode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTeamleaderagentcode.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtTeamleaderagentcode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTeamleaderagentcode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtTeamleaderagentcode.Properties.AutoHeight = False
        Me.ctxtTeamleaderagentcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTeamleaderagentcode.Properties.MaxLength = 10
        Me.ctxtTeamleaderagentcode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtTeamleaderagentcode.Size = New System.Drawing.Size(116, 23)
        Me.ctxtTeamleaderagentcode.StyleController = Me.stccTextController
        Me.ctxtTeamleaderagentcode.TabIndex = 6
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'Imgidbiteamleaderagentmast
        '
        Me.Imgidbiteamleaderagentmast.ImageStream = CType(resources.GetObject("Imgidbiteamleaderagentmast.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.Imgidbiteamleaderagentmast.Images.SetKeyName(0, "Delete")
        Me.Imgidbiteamleaderagentmast.Images.SetKeyName(1, "Edit")
        Me.Imgidbiteamleaderagentmast.Images.SetKeyName(2, "Print")
        Me.Imgidbiteamleaderagentmast.Images.SetKeyName(3, "Add")
        Me.Imgidbiteamleaderagentmast.Images.SetKeyName(4, "Cancel")
        Me.Imgidbiteamleaderagentmast.Images.SetKeyName(5, "New")
        Me.Imgidbiteamleaderagentmast.Images.SetKeyName(6, "Help")
        Me.Imgidbiteamleaderagentmast.Images.SetKeyName(7, "Exit")
        Me.Imgidbiteamleaderagentmast.Images.SetKeyName(8, "ToolBar_16x16.png")
        Me.Imgidbiteamleaderagentmast.Images.SetKeyName(9, "menu_16x16.png")
        Me.Imgidbiteamleaderagentmast.Images.SetKeyName(10, "menu_24x24.png")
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
        Me.brMainMenu.Images = Me.Imgidbiteamleaderagentmast
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(556, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 568)
        Me.barDockControlBottom.Size = New System.Drawing.Size(556, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 539)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(556, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 539)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'GrpBankDetails
        '
        Me.GrpBankDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpBankDetails.Appearance.Options.UseFont = True
        Me.GrpBankDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpBankDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpBankDetails.Controls.Add(Me.chkEmployee)
        Me.GrpBankDetails.Controls.Add(Me.ctxtMICRCode)
        Me.GrpBankDetails.Controls.Add(Me.lblMICRCode)
        Me.GrpBankDetails.Controls.Add(Me.lblBranchName)
        Me.GrpBankDetails.Controls.Add(Me.ctxtBranchName)
        Me.GrpBankDetails.Controls.Add(Me.lblAccountNumber)
        Me.GrpBankDetails.Controls.Add(Me.lblBankName)
        Me.GrpBankDetails.Controls.Add(Me.ctxtAccountNumber)
        Me.GrpBankDetails.Controls.Add(Me.ctxtBankName)
        Me.GrpBankDetails.Location = New System.Drawing.Point(4, 481)
        Me.GrpBankDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpBankDetails.Name = "GrpBankDetails"
        Me.GrpBankDetails.Size = New System.Drawing.Size(550, 85)
        Me.GrpBankDetails.TabIndex = 2
        Me.GrpBankDetails.Text = "Bank Details"
        '
        'chkEmployee
        '
        Me.chkEmployee.Location = New System.Drawing.Point(455, 55)
        Me.chkEmployee.Name = "chkEmployee"
        Me.chkEmployee.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkEmployee.Properties.Appearance.Options.UseBackColor = True
        Me.chkEmployee.Properties.Caption = "Yes"
        Me.chkEmployee.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEmployee.Size = New System.Drawing.Size(90, 23)
        Me.chkEmployee.StyleController = Me.stccTextController
        Me.chkEmployee.TabIndex = 8
        '
        'ctxtMICRCode
        '
        Me.ctxtMICRCode.EnterMoveNextControl = True
        Me.ctxtMICRCode.Location = New System.Drawing.Point(343, 55)
        Me.ctxtMICRCode.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtMICRCode.Name = "ctxtMICRCode"
        Me.ctxtMICRCode.Properties.AutoHeight = False
        Me.ctxtMICRCode.Properties.MaxLength = 30
        Me.ctxtMICRCode.Size = New System.Drawing.Size(109, 23)
        Me.ctxtMICRCode.StyleController = Me.stccTextController
        Me.ctxtMICRCode.TabIndex = 7
        '
        'lblMICRCode
        '
        Me.lblMICRCode.Location = New System.Drawing.Point(301, 57)
        Me.lblMICRCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblMICRCode.Name = "lblMICRCode"
        Me.lblMICRCode.Size = New System.Drawing.Size(36, 18)
        Me.lblMICRCode.StyleController = Me.stccLabelController
        Me.lblMICRCode.TabIndex = 3
        Me.lblMICRCode.Text = "IFSC"
        '
        'lblBranchName
        '
        Me.lblBranchName.Location = New System.Drawing.Point(12, 56)
        Me.lblBranchName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblBranchName.Name = "lblBranchName"
        Me.lblBranchName.Size = New System.Drawing.Size(91, 18)
        Me.lblBranchName.StyleController = Me.stccLabelController
        Me.lblBranchName.TabIndex = 2
        Me.lblBranchName.Text = "Branch Name"
        '
        'ctxtBranchName
        '
        Me.ctxtBranchName.EnterMoveNextControl = True
        Me.ctxtBranchName.Location = New System.Drawing.Point(118, 55)
        Me.ctxtBranchName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtBranchName.Name = "ctxtBranchName"
        Me.ctxtBranchName.Properties.AutoHeight = False
        Me.ctxtBranchName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchName.Properties.MaxLength = 20
        Me.ctxtBranchName.Size = New System.Drawing.Size(179, 23)
        Me.ctxtBranchName.StyleController = Me.stccTextController
        Me.ctxtBranchName.TabIndex = 6
        '
        'lblAccountNumber
        '
        Me.lblAccountNumber.Location = New System.Drawing.Point(350, 30)
        Me.lblAccountNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAccountNumber.Name = "lblAccountNumber"
        Me.lblAccountNumber.Size = New System.Drawing.Size(81, 18)
        Me.lblAccountNumber.StyleController = Me.stccLabelController
        Me.lblAccountNumber.TabIndex = 1
        Me.lblAccountNumber.Text = "Account No"
        '
        'lblBankName
        '
        Me.lblBankName.Location = New System.Drawing.Point(12, 30)
        Me.lblBankName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(78, 18)
        Me.lblBankName.StyleController = Me.stccLabelController
        Me.lblBankName.TabIndex = 0
        Me.lblBankName.Text = "Bank Name"
        '
        'ctxtAccountNumber
        '
        Me.ctxtAccountNumber.EnterMoveNextControl = True
        Me.ctxtAccountNumber.Location = New System.Drawing.Point(444, 28)
        Me.ctxtAccountNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAccountNumber.Name = "ctxtAccountNumber"
        Me.ctxtAccountNumber.Properties.AutoHeight = False
        Me.ctxtAccountNumber.Properties.MaxLength = 30
        Me.ctxtAccountNumber.Size = New System.Drawing.Size(99, 23)
        Me.ctxtAccountNumber.StyleController = Me.stccTextController
        Me.ctxtAccountNumber.TabIndex = 5
        '
        'ctxtBankName
        '
        Me.ctxtBankName.EnterMoveNextControl = True
        Me.ctxtBankName.Location = New System.Drawing.Point(118, 30)
        Me.ctxtBankName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtBankName.Name = "ctxtBankName"
        Me.ctxtBankName.Properties.AutoHeight = False
        Me.ctxtBankName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBankName.Properties.MaxLength = 20
        Me.ctxtBankName.Size = New System.Drawing.Size(227, 23)
        Me.ctxtBankName.StyleController = Me.stccTextController
        Me.ctxtBankName.TabIndex = 4
        '
        'frmidbiteamleaderagentmast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(556, 568)
        Me.Controls.Add(Me.GrpBankDetails)
        Me.Controls.Add(Me.GrpAddressDetails)
        Me.Controls.Add(Me.GrpTeamLeaderAgentInfo)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmidbiteamleaderagentmast"
        Me.Text = "NORBENO Team Leader Agent Rgtn"
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpAddressDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpAddressDetails.ResumeLayout(False)
        Me.GrpAddressDetails.PerformLayout()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSendSMS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFaxnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPhonenumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpTeamLeaderAgentInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpTeamLeaderAgentInfo.ResumeLayout(False)
        Me.GrpTeamLeaderAgentInfo.PerformLayout()
        CType(Me.ctxtNORBENORegionName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPanNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNORBENOAgentname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAgentCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNORBENOBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBranchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNORBENOCityName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCityCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtTeamleaderagentname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtTeamleaderagentcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Imgidbiteamleaderagentmast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBankDetails.ResumeLayout(False)
        Me.GrpBankDetails.PerformLayout()
        CType(Me.chkEmployee.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMICRCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccountNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
