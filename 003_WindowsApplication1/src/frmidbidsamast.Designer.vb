Partial Class frmidbidsamast
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmidbidsamast))
        Me.GrpContactDetails = New DevExpress.XtraEditors.GroupControl()
        Me.chkSendSMS = New DevExpress.XtraEditors.CheckEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblEmailId = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtEmailID = New DevExpress.XtraEditors.TextEdit()
        Me.lblMobileNumber = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMobileNumber = New DevExpress.XtraEditors.TextEdit()
        Me.lblFaxNumber = New DevExpress.XtraEditors.LabelControl()
        Me.lblContactPerson = New DevExpress.XtraEditors.LabelControl()
        Me.lblPhonenumber = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtContactPerson = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFaxnumber = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPhonenumber = New DevExpress.XtraEditors.TextEdit()
        Me.GrpAddressDetails = New DevExpress.XtraEditors.GroupControl()
        Me.leCityMast = New DevExpress.XtraEditors.LookUpEdit()
        Me.leStateMast = New DevExpress.XtraEditors.LookUpEdit()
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
        Me.GrpSAMInformation = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtBranchName = New DevExpress.XtraEditors.TextEdit()
        Me.leBranchCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtRegionName = New DevExpress.XtraEditors.TextEdit()
        Me.leRegionCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblBranchCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblRegionCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblDSAName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtDSAName = New DevExpress.XtraEditors.TextEdit()
        Me.lblDSACode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtDSACode = New DevExpress.XtraEditors.TextEdit()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgIDBIDSAMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        CType(Me.GrpContactDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpContactDetails.SuspendLayout()
        CType(Me.chkSendSMS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFaxnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPhonenumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpAddressDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpAddressDetails.SuspendLayout()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpSAMInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSAMInformation.SuspendLayout()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBranchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRegionName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDSAName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDSACode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgIDBIDSAMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpContactDetails
        '
        Me.GrpContactDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpContactDetails.Appearance.Options.UseFont = True
        Me.GrpContactDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpContactDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpContactDetails.Controls.Add(Me.chkSendSMS)
        Me.GrpContactDetails.Controls.Add(Me.lblEmailId)
        Me.GrpContactDetails.Controls.Add(Me.ctxtEmailID)
        Me.GrpContactDetails.Controls.Add(Me.lblMobileNumber)
        Me.GrpContactDetails.Controls.Add(Me.ctxtMobileNumber)
        Me.GrpContactDetails.Controls.Add(Me.lblFaxNumber)
        Me.GrpContactDetails.Controls.Add(Me.lblContactPerson)
        Me.GrpContactDetails.Controls.Add(Me.lblPhonenumber)
        Me.GrpContactDetails.Controls.Add(Me.ctxtContactPerson)
        Me.GrpContactDetails.Controls.Add(Me.ctxtFaxnumber)
        Me.GrpContactDetails.Controls.Add(Me.ctxtPhonenumber)
        Me.GrpContactDetails.Location = New System.Drawing.Point(4, 353)
        Me.GrpContactDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpContactDetails.Name = "GrpContactDetails"
        Me.GrpContactDetails.Size = New System.Drawing.Size(525, 139)
        Me.GrpContactDetails.TabIndex = 2
        Me.GrpContactDetails.Text = "Contact Details"
        '
        'chkSendSMS
        '
        Me.chkSendSMS.Location = New System.Drawing.Point(430, 57)
        Me.chkSendSMS.Name = "chkSendSMS"
        Me.chkSendSMS.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkSendSMS.Properties.Appearance.Options.UseBackColor = True
        Me.chkSendSMS.Properties.Caption = "Send SMS"
        Me.chkSendSMS.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSendSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSendSMS.Size = New System.Drawing.Size(90, 23)
        Me.chkSendSMS.StyleController = Me.stccTextController
        Me.chkSendSMS.TabIndex = 3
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
        'lblEmailId
        '
        Me.lblEmailId.Location = New System.Drawing.Point(11, 83)
        Me.lblEmailId.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEmailId.Name = "lblEmailId"
        Me.lblEmailId.Size = New System.Drawing.Size(57, 18)
        Me.lblEmailId.StyleController = Me.stccLabelController
        Me.lblEmailId.TabIndex = 3
        Me.lblEmailId.Text = "Email ID"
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
        'ctxtEmailID
        '
        Me.ctxtEmailID.EnterMoveNextControl = True
        Me.ctxtEmailID.Location = New System.Drawing.Point(118, 82)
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
        Me.lblMobileNumber.Location = New System.Drawing.Point(12, 58)
        Me.lblMobileNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblMobileNumber.Name = "lblMobileNumber"
        Me.lblMobileNumber.Size = New System.Drawing.Size(43, 18)
        Me.lblMobileNumber.StyleController = Me.stccLabelController
        Me.lblMobileNumber.TabIndex = 2
        Me.lblMobileNumber.Text = "Mobile"
        '
        'ctxtMobileNumber
        '
        Me.ctxtMobileNumber.EnterMoveNextControl = True
        Me.ctxtMobileNumber.Location = New System.Drawing.Point(118, 57)
        Me.ctxtMobileNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtMobileNumber.Name = "ctxtMobileNumber"
        Me.ctxtMobileNumber.Properties.AutoHeight = False
        Me.ctxtMobileNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMobileNumber.Properties.MaxLength = 20
        Me.ctxtMobileNumber.Size = New System.Drawing.Size(136, 23)
        Me.ctxtMobileNumber.StyleController = Me.stccTextController
        Me.ctxtMobileNumber.TabIndex = 2
        '
        'lblFaxNumber
        '
        Me.lblFaxNumber.Location = New System.Drawing.Point(280, 32)
        Me.lblFaxNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFaxNumber.Name = "lblFaxNumber"
        Me.lblFaxNumber.Size = New System.Drawing.Size(23, 18)
        Me.lblFaxNumber.StyleController = Me.stccLabelController
        Me.lblFaxNumber.TabIndex = 1
        Me.lblFaxNumber.Text = "Fax"
        '
        'lblContactPerson
        '
        Me.lblContactPerson.Location = New System.Drawing.Point(12, 108)
        Me.lblContactPerson.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactPerson.Name = "lblContactPerson"
        Me.lblContactPerson.Size = New System.Drawing.Size(100, 18)
        Me.lblContactPerson.StyleController = Me.stccLabelController
        Me.lblContactPerson.TabIndex = 4
        Me.lblContactPerson.Text = "Contact Person"
        '
        'lblPhonenumber
        '
        Me.lblPhonenumber.Location = New System.Drawing.Point(12, 32)
        Me.lblPhonenumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPhonenumber.Name = "lblPhonenumber"
        Me.lblPhonenumber.Size = New System.Drawing.Size(45, 18)
        Me.lblPhonenumber.StyleController = Me.stccLabelController
        Me.lblPhonenumber.TabIndex = 0
        Me.lblPhonenumber.Text = "Phone"
        '
        'ctxtContactPerson
        '
        Me.ctxtContactPerson.EnterMoveNextControl = True
        Me.ctxtContactPerson.Location = New System.Drawing.Point(118, 107)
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
        Me.ctxtFaxnumber.Location = New System.Drawing.Point(307, 32)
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
        Me.ctxtFaxnumber.Size = New System.Drawing.Size(212, 23)
        Me.ctxtFaxnumber.StyleController = Me.stccTextController
        Me.ctxtFaxnumber.TabIndex = 1
        '
        'ctxtPhonenumber
        '
        Me.ctxtPhonenumber.EnterMoveNextControl = True
        Me.ctxtPhonenumber.Location = New System.Drawing.Point(118, 32)
        Me.ctxtPhonenumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtPhonenumber.Name = "ctxtPhonenumber"
        Me.ctxtPhonenumber.Properties.AutoHeight = False
        Me.ctxtPhonenumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPhonenumber.Properties.MaxLength = 20
        Me.ctxtPhonenumber.Size = New System.Drawing.Size(156, 23)
        Me.ctxtPhonenumber.StyleController = Me.stccTextController
        Me.ctxtPhonenumber.TabIndex = 0
        '
        'GrpAddressDetails
        '
        Me.GrpAddressDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAddressDetails.Appearance.Options.UseFont = True
        Me.GrpAddressDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAddressDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpAddressDetails.Controls.Add(Me.leCityMast)
        Me.GrpAddressDetails.Controls.Add(Me.leStateMast)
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
        Me.GrpAddressDetails.Location = New System.Drawing.Point(4, 164)
        Me.GrpAddressDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpAddressDetails.Name = "GrpAddressDetails"
        Me.GrpAddressDetails.Size = New System.Drawing.Size(525, 186)
        Me.GrpAddressDetails.TabIndex = 1
        Me.GrpAddressDetails.Text = "Address Details"
        '
        'leCityMast
        '
        Me.leCityMast.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.leCityMast, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.leCityMast, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leCityMast.Location = New System.Drawing.Point(118, 106)
        Me.leCityMast.Name = "leCityMast"
        Me.leCityMast.Properties.AutoHeight = False
        Me.leCityMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCityMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ALTLOCCODE", 150, "Alternate Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ALTLOCDESC", "Alternate Description", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leCityMast.Properties.DisplayMember = "ALTLOCDESC"
        Me.leCityMast.Properties.NullText = "--- Select ---"
        Me.leCityMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCityMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leCityMast.Size = New System.Drawing.Size(183, 23)
        Me.leCityMast.StyleController = Me.stccTextController
        Me.leCityMast.TabIndex = 3
        '
        'leStateMast
        '
        Me.leStateMast.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.leStateMast, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.leStateMast, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leStateMast.Location = New System.Drawing.Point(118, 131)
        Me.leStateMast.Name = "leStateMast"
        Me.leStateMast.Properties.AutoHeight = False
        Me.leStateMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStateMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STATEMASTALTLOCCODE", 150, "Alternate Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STATEMASTALTLOCDESC", "Alternate Description", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leStateMast.Properties.DisplayMember = "STATEMASTALTLOCDESC"
        Me.leStateMast.Properties.NullText = "--- Select ---"
        Me.leStateMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStateMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leStateMast.Size = New System.Drawing.Size(183, 23)
        Me.leStateMast.StyleController = Me.stccTextController
        Me.leStateMast.TabIndex = 5
        '
        'lblPincode
        '
        Me.lblPincode.Location = New System.Drawing.Point(330, 106)
        Me.lblPincode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPincode.Name = "lblPincode"
        Me.lblPincode.Size = New System.Drawing.Size(58, 18)
        Me.lblPincode.StyleController = Me.stccLabelController
        Me.lblPincode.TabIndex = 2
        Me.lblPincode.Text = "PIN Code"
        '
        'lblCountry
        '
        Me.lblCountry.Location = New System.Drawing.Point(12, 156)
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
        Me.ctxtPinCode.Location = New System.Drawing.Point(393, 106)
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
        Me.ctxtPinCode.Properties.Mask.EditMask = "\d*"
        Me.ctxtPinCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtPinCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtPinCode.Properties.MaxLength = 6
        Me.ctxtPinCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ctxtPinCode.Size = New System.Drawing.Size(126, 23)
        Me.ctxtPinCode.StyleController = Me.stccTextController
        Me.ctxtPinCode.TabIndex = 4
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
        Me.ctxtCountry.Size = New System.Drawing.Size(183, 23)
        Me.ctxtCountry.StyleController = Me.stccTextController
        Me.ctxtCountry.TabIndex = 6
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
        Me.ctxtAddress3.Size = New System.Drawing.Size(401, 23)
        Me.ctxtAddress3.StyleController = Me.stccTextController
        Me.ctxtAddress3.TabIndex = 2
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
        Me.ctxtAddress2.Size = New System.Drawing.Size(401, 23)
        Me.ctxtAddress2.StyleController = Me.stccTextController
        Me.ctxtAddress2.TabIndex = 1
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
        Me.ctxtAddress1.Size = New System.Drawing.Size(401, 23)
        Me.ctxtAddress1.StyleController = Me.stccTextController
        Me.ctxtAddress1.TabIndex = 0
        '
        'GrpSAMInformation
        '
        Me.GrpSAMInformation.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSAMInformation.Appearance.Options.UseFont = True
        Me.GrpSAMInformation.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSAMInformation.AppearanceCaption.Options.UseFont = True
        Me.GrpSAMInformation.Controls.Add(Me.DNFillDisplay)
        Me.GrpSAMInformation.Controls.Add(Me.ctxtBranchName)
        Me.GrpSAMInformation.Controls.Add(Me.leBranchCode)
        Me.GrpSAMInformation.Controls.Add(Me.ctxtRegionName)
        Me.GrpSAMInformation.Controls.Add(Me.leRegionCode)
        Me.GrpSAMInformation.Controls.Add(Me.lblBranchCode)
        Me.GrpSAMInformation.Controls.Add(Me.lblRegionCode)
        Me.GrpSAMInformation.Controls.Add(Me.lblDSAName)
        Me.GrpSAMInformation.Controls.Add(Me.ctxtDSAName)
        Me.GrpSAMInformation.Controls.Add(Me.lblDSACode)
        Me.GrpSAMInformation.Controls.Add(Me.ctxtDSACode)
        Me.GrpSAMInformation.Location = New System.Drawing.Point(4, 28)
        Me.GrpSAMInformation.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpSAMInformation.Name = "GrpSAMInformation"
        Me.GrpSAMInformation.Size = New System.Drawing.Size(525, 133)
        Me.GrpSAMInformation.TabIndex = 0
        Me.GrpSAMInformation.Text = "DSA Information"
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(307, 0)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(211, 25)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 228
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "Record {0} of {1}"
        '
        'ctxtBranchName
        '
        Me.ctxtBranchName.EnterMoveNextControl = True
        Me.ctxtBranchName.Location = New System.Drawing.Point(238, 104)
        Me.ctxtBranchName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtBranchName.Name = "ctxtBranchName"
        Me.ctxtBranchName.Properties.AutoHeight = False
        Me.ctxtBranchName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtBranchName.Properties.MaxLength = 30
        Me.ctxtBranchName.Size = New System.Drawing.Size(281, 23)
        Me.ctxtBranchName.StyleController = Me.stccTextController
        Me.ctxtBranchName.TabIndex = 5
        '
        'leBranchCode
        '
        Me.leBranchCode.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.leBranchCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.leBranchCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leBranchCode.Location = New System.Drawing.Point(118, 104)
        Me.leBranchCode.Name = "leBranchCode"
        Me.leBranchCode.Properties.AutoHeight = False
        Me.leBranchCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBranchCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SOLID", 150, "Alternate Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SOLDESC", "Description", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leBranchCode.Properties.DisplayMember = "SOLID"
        Me.leBranchCode.Properties.NullText = "--- Select ---"
        Me.leBranchCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leBranchCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leBranchCode.Size = New System.Drawing.Size(116, 23)
        Me.leBranchCode.StyleController = Me.stccTextController
        Me.leBranchCode.TabIndex = 3
        '
        'ctxtRegionName
        '
        Me.ctxtRegionName.EnterMoveNextControl = True
        Me.ctxtRegionName.Location = New System.Drawing.Point(238, 79)
        Me.ctxtRegionName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtRegionName.Name = "ctxtRegionName"
        Me.ctxtRegionName.Properties.AutoHeight = False
        Me.ctxtRegionName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRegionName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtRegionName.Properties.MaxLength = 30
        Me.ctxtRegionName.Size = New System.Drawing.Size(281, 23)
        Me.ctxtRegionName.StyleController = Me.stccTextController
        Me.ctxtRegionName.TabIndex = 4
        '
        'leRegionCode
        '
        Me.leRegionCode.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.leRegionCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.leRegionCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leRegionCode.Location = New System.Drawing.Point(118, 79)
        Me.leRegionCode.Name = "leRegionCode"
        Me.leRegionCode.Properties.AutoHeight = False
        Me.leRegionCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leRegionCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SAMREGIONCODE", 150, "Alternate Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SAMREGIONNAME", "Description", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leRegionCode.Properties.DisplayMember = "SAMREGIONCODE"
        Me.leRegionCode.Properties.NullText = "--- Select ---"
        Me.leRegionCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leRegionCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leRegionCode.Size = New System.Drawing.Size(116, 23)
        Me.leRegionCode.StyleController = Me.stccTextController
        Me.leRegionCode.TabIndex = 2
        '
        'lblBranchCode
        '
        Me.lblBranchCode.Location = New System.Drawing.Point(12, 104)
        Me.lblBranchCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblBranchCode.Name = "lblBranchCode"
        Me.lblBranchCode.Size = New System.Drawing.Size(84, 18)
        Me.lblBranchCode.StyleController = Me.stccLabelController
        Me.lblBranchCode.TabIndex = 3
        Me.lblBranchCode.Text = "Branch Code"
        '
        'lblRegionCode
        '
        Me.lblRegionCode.Location = New System.Drawing.Point(12, 79)
        Me.lblRegionCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblRegionCode.Name = "lblRegionCode"
        Me.lblRegionCode.Size = New System.Drawing.Size(81, 18)
        Me.lblRegionCode.StyleController = Me.stccLabelController
        Me.lblRegionCode.TabIndex = 2
        Me.lblRegionCode.Text = "Region Code"
        '
        'lblDSAName
        '
        Me.lblDSAName.Location = New System.Drawing.Point(12, 54)
        Me.lblDSAName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDSAName.Name = "lblDSAName"
        Me.lblDSAName.Size = New System.Drawing.Size(71, 18)
        Me.lblDSAName.StyleController = Me.stccLabelController
        Me.lblDSAName.TabIndex = 1
        Me.lblDSAName.Text = "DSA Name"
        '
        'ctxtDSAName
        '
        Me.ctxtDSAName.EnterMoveNextControl = True
        Me.ctxtDSAName.Location = New System.Drawing.Point(118, 54)
        Me.ctxtDSAName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtDSAName.Name = "ctxtDSAName"
        Me.ctxtDSAName.Properties.AutoHeight = False
        Me.ctxtDSAName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDSAName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtDSAName.Properties.MaxLength = 50
        Me.ctxtDSAName.Size = New System.Drawing.Size(401, 23)
        Me.ctxtDSAName.StyleController = Me.stccTextController
        Me.ctxtDSAName.TabIndex = 1
        Me.ctxtDSAName.Tag = "SAM"
        '
        'lblDSACode
        '
        Me.lblDSACode.Location = New System.Drawing.Point(12, 29)
        Me.lblDSACode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDSACode.Name = "lblDSACode"
        Me.lblDSACode.Size = New System.Drawing.Size(64, 18)
        Me.lblDSACode.StyleController = Me.stccLabelController
        Me.lblDSACode.TabIndex = 0
        Me.lblDSACode.Text = "DSA Code"
        '
        'ctxtDSACode
        '
        Me.ctxtDSACode.EnterMoveNextControl = True
        Me.ctxtDSACode.Location = New System.Drawing.Point(118, 29)
        Me.ctxtDSACode.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtDSACode.Name = "ctxtDSACode"
        Me.ctxtDSACode.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDSACode.Properties.Appearance.Options.UseFont = True
        Me.ctxtDSACode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDSACode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtDSACode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDSACode.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtDSACode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDSACode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtDSACode.Properties.AutoHeight = False
        Me.ctxtDSACode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDSACode.Properties.MaxLength = 10
        Me.ctxtDSACode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtDSACode.Size = New System.Drawing.Size(112, 23)
        Me.ctxtDSACode.StyleController = Me.stccTextController
        Me.ctxtDSACode.TabIndex = 0
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'imgIDBIDSAMaster
        '
        Me.imgIDBIDSAMaster.ImageStream = CType(resources.GetObject("imgIDBIDSAMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgIDBIDSAMaster.Images.SetKeyName(0, "Save_16x16.ico")
        Me.imgIDBIDSAMaster.Images.SetKeyName(1, "Refresh_16x16.ico")
        Me.imgIDBIDSAMaster.Images.SetKeyName(2, "Exit_16x16.png")
        Me.imgIDBIDSAMaster.Images.SetKeyName(3, "New_16x16.png")
        Me.imgIDBIDSAMaster.Images.SetKeyName(4, "Edit_16x16.png")
        Me.imgIDBIDSAMaster.Images.SetKeyName(5, "Delete_16x16.ico")
        Me.imgIDBIDSAMaster.Images.SetKeyName(6, "Clear_16x16.ico")
        Me.imgIDBIDSAMaster.Images.SetKeyName(7, "Approve_16x16.ico")
        Me.imgIDBIDSAMaster.Images.SetKeyName(8, "format-justify-right_16x16.png")
        Me.imgIDBIDSAMaster.Images.SetKeyName(9, "format-justify-center_16x16.png")
        Me.imgIDBIDSAMaster.Images.SetKeyName(10, "format-justify-left_16x16.png")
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
        Me.brMainMenu.Images = Me.imgIDBIDSAMaster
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
        Me.barDockControlTop.Size = New System.Drawing.Size(536, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 497)
        Me.barDockControlBottom.Size = New System.Drawing.Size(536, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 468)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(536, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 468)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.LeftCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'frmidbidsamast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 497)
        Me.Controls.Add(Me.GrpContactDetails)
        Me.Controls.Add(Me.GrpAddressDetails)
        Me.Controls.Add(Me.GrpSAMInformation)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmidbidsamast"
        Me.Text = "DSA Master"
        CType(Me.GrpContactDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpContactDetails.ResumeLayout(False)
        Me.GrpContactDetails.PerformLayout()
        CType(Me.chkSendSMS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFaxnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPhonenumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpAddressDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpAddressDetails.ResumeLayout(False)
        Me.GrpAddressDetails.PerformLayout()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpSAMInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSAMInformation.ResumeLayout(False)
        Me.GrpSAMInformation.PerformLayout()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBranchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRegionName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDSAName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDSACode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgIDBIDSAMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
