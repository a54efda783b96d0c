Partial Class frmidbidstmast
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmidbidstmast))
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
        Me.leStateMast = New DevExpress.XtraEditors.LookUpEdit()
        Me.leCityMast = New DevExpress.XtraEditors.LookUpEdit()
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
        Me.ctxtCityDescription = New DevExpress.XtraEditors.TextEdit()
        Me.leCityCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblCityCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBranchName = New DevExpress.XtraEditors.TextEdit()
        Me.lblBranchCode = New DevExpress.XtraEditors.LabelControl()
        Me.leBranchCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtRegionName = New DevExpress.XtraEditors.TextEdit()
        Me.lblRegionCode = New DevExpress.XtraEditors.LabelControl()
        Me.leRegionCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblcDSTName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtDSTName = New DevExpress.XtraEditors.TextEdit()
        Me.lblDSTCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtDSTCode = New DevExpress.XtraEditors.TextEdit()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgIDBIDSTMaster = New DevExpress.Utils.ImageCollection(Me.components)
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
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpSAMInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSAMInformation.SuspendLayout()
        CType(Me.ctxtCityDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCityCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBranchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRegionName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDSTName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDSTCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgIDBIDSTMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpContactDetails
        '
        Me.GrpContactDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GrpContactDetails.Appearance.Options.UseFont = True
        Me.GrpContactDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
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
        Me.GrpContactDetails.Location = New System.Drawing.Point(3, 359)
        Me.GrpContactDetails.Name = "GrpContactDetails"
        Me.GrpContactDetails.Size = New System.Drawing.Size(450, 122)
        Me.GrpContactDetails.TabIndex = 2
        Me.GrpContactDetails.Text = "Contact Details"
        '
        'chkSendSMS
        '
        Me.chkSendSMS.Location = New System.Drawing.Point(270, 46)
        Me.chkSendSMS.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSendSMS.Name = "chkSendSMS"
        Me.chkSendSMS.Properties.Caption = "SendSMS"
        Me.chkSendSMS.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSendSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSendSMS.Size = New System.Drawing.Size(106, 20)
        Me.chkSendSMS.StyleController = Me.stccTextController
        Me.chkSendSMS.TabIndex = 8
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'lblEmailId
        '
        Me.lblEmailId.Location = New System.Drawing.Point(10, 74)
        Me.lblEmailId.Name = "lblEmailId"
        Me.lblEmailId.Size = New System.Drawing.Size(53, 16)
        Me.lblEmailId.StyleController = Me.stccLabelController
        Me.lblEmailId.TabIndex = 3
        Me.lblEmailId.Text = "Email Id :"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'ctxtEmailID
        '
        Me.ctxtEmailID.EnterMoveNextControl = True
        Me.ctxtEmailID.Location = New System.Drawing.Point(101, 71)
        Me.ctxtEmailID.Name = "ctxtEmailID"
        Me.ctxtEmailID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtEmailID.Properties.MaxLength = 80
        Me.ctxtEmailID.Size = New System.Drawing.Size(344, 22)
        Me.ctxtEmailID.StyleController = Me.stccTextController
        Me.ctxtEmailID.TabIndex = 9
        '
        'lblMobileNumber
        '
        Me.lblMobileNumber.Location = New System.Drawing.Point(10, 50)
        Me.lblMobileNumber.Name = "lblMobileNumber"
        Me.lblMobileNumber.Size = New System.Drawing.Size(40, 16)
        Me.lblMobileNumber.StyleController = Me.stccLabelController
        Me.lblMobileNumber.TabIndex = 2
        Me.lblMobileNumber.Text = "Mobile :"
        '
        'ctxtMobileNumber
        '
        Me.ctxtMobileNumber.EnterMoveNextControl = True
        Me.ctxtMobileNumber.Location = New System.Drawing.Point(101, 47)
        Me.ctxtMobileNumber.Name = "ctxtMobileNumber"
        Me.ctxtMobileNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMobileNumber.Properties.MaxLength = 20
        Me.ctxtMobileNumber.Size = New System.Drawing.Size(161, 22)
        Me.ctxtMobileNumber.StyleController = Me.stccTextController
        Me.ctxtMobileNumber.TabIndex = 7
        '
        'lblFaxNumber
        '
        Me.lblFaxNumber.Location = New System.Drawing.Point(270, 26)
        Me.lblFaxNumber.Name = "lblFaxNumber"
        Me.lblFaxNumber.Size = New System.Drawing.Size(21, 16)
        Me.lblFaxNumber.StyleController = Me.stccLabelController
        Me.lblFaxNumber.TabIndex = 1
        Me.lblFaxNumber.Text = "Fax :"
        '
        'lblContactPerson
        '
        Me.lblContactPerson.Location = New System.Drawing.Point(10, 98)
        Me.lblContactPerson.Name = "lblContactPerson"
        Me.lblContactPerson.Size = New System.Drawing.Size(93, 16)
        Me.lblContactPerson.StyleController = Me.stccLabelController
        Me.lblContactPerson.TabIndex = 4
        Me.lblContactPerson.Text = "Contact Person :"
        '
        'lblPhonenumber
        '
        Me.lblPhonenumber.Location = New System.Drawing.Point(10, 26)
        Me.lblPhonenumber.Name = "lblPhonenumber"
        Me.lblPhonenumber.Size = New System.Drawing.Size(42, 16)
        Me.lblPhonenumber.StyleController = Me.stccLabelController
        Me.lblPhonenumber.TabIndex = 0
        Me.lblPhonenumber.Text = "Phone :"
        '
        'ctxtContactPerson
        '
        Me.ctxtContactPerson.EnterMoveNextControl = True
        Me.ctxtContactPerson.Location = New System.Drawing.Point(101, 95)
        Me.ctxtContactPerson.Name = "ctxtContactPerson"
        Me.ctxtContactPerson.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtContactPerson.Properties.MaxLength = 30
        Me.ctxtContactPerson.Size = New System.Drawing.Size(344, 22)
        Me.ctxtContactPerson.StyleController = Me.stccTextController
        Me.ctxtContactPerson.TabIndex = 10
        '
        'ctxtFaxnumber
        '
        Me.ctxtFaxnumber.EditValue = ""
        Me.ctxtFaxnumber.EnterMoveNextControl = True
        Me.ctxtFaxnumber.Location = New System.Drawing.Point(333, 23)
        Me.ctxtFaxnumber.Name = "ctxtFaxnumber"
        Me.ctxtFaxnumber.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtFaxnumber.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtFaxnumber.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtFaxnumber.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtFaxnumber.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtFaxnumber.Properties.Mask.PlaceHolder = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ctxtFaxnumber.Properties.MaxLength = 20
        Me.ctxtFaxnumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtFaxnumber.Size = New System.Drawing.Size(111, 22)
        Me.ctxtFaxnumber.StyleController = Me.stccTextController
        Me.ctxtFaxnumber.TabIndex = 6
        '
        'ctxtPhonenumber
        '
        Me.ctxtPhonenumber.EnterMoveNextControl = True
        Me.ctxtPhonenumber.Location = New System.Drawing.Point(101, 23)
        Me.ctxtPhonenumber.Name = "ctxtPhonenumber"
        Me.ctxtPhonenumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPhonenumber.Properties.MaxLength = 20
        Me.ctxtPhonenumber.Size = New System.Drawing.Size(161, 22)
        Me.ctxtPhonenumber.StyleController = Me.stccTextController
        Me.ctxtPhonenumber.TabIndex = 5
        '
        'GrpAddressDetails
        '
        Me.GrpAddressDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GrpAddressDetails.Appearance.Options.UseFont = True
        Me.GrpAddressDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GrpAddressDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpAddressDetails.Controls.Add(Me.leStateMast)
        Me.GrpAddressDetails.Controls.Add(Me.leCityMast)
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
        Me.GrpAddressDetails.Location = New System.Drawing.Point(3, 182)
        Me.GrpAddressDetails.Name = "GrpAddressDetails"
        Me.GrpAddressDetails.Size = New System.Drawing.Size(450, 172)
        Me.GrpAddressDetails.TabIndex = 1
        Me.GrpAddressDetails.Text = "Address Details"
        '
        'leStateMast
        '
        Me.leStateMast.EnterMoveNextControl = True
        Me.DxErrorProvider.SetIconAlignment(Me.leStateMast, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxValidationProvider.SetIconAlignment(Me.leStateMast, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leStateMast.Location = New System.Drawing.Point(101, 121)
        Me.leStateMast.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leStateMast.Name = "leStateMast"
        Me.leStateMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStateMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Code", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Description", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.leStateMast.Properties.DisplayMember = "Name"
        Me.leStateMast.Properties.NullText = ""
        Me.leStateMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStateMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leStateMast.Size = New System.Drawing.Size(161, 22)
        Me.leStateMast.StyleController = Me.stccTextController
        Me.leStateMast.TabIndex = 10
        '
        'leCityMast
        '
        Me.leCityMast.EnterMoveNextControl = True
        Me.DxErrorProvider.SetIconAlignment(Me.leCityMast, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxValidationProvider.SetIconAlignment(Me.leCityMast, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leCityMast.Location = New System.Drawing.Point(101, 97)
        Me.leCityMast.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leCityMast.Name = "leCityMast"
        Me.leCityMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCityMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Code", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "City Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.leCityMast.Properties.DisplayMember = "Name"
        Me.leCityMast.Properties.NullText = ""
        Me.leCityMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCityMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leCityMast.Size = New System.Drawing.Size(161, 22)
        Me.leCityMast.StyleController = Me.stccTextController
        Me.leCityMast.TabIndex = 8
        '
        'lblPincode
        '
        Me.lblPincode.Location = New System.Drawing.Point(270, 100)
        Me.lblPincode.Name = "lblPincode"
        Me.lblPincode.Size = New System.Drawing.Size(54, 16)
        Me.lblPincode.StyleController = Me.stccLabelController
        Me.lblPincode.TabIndex = 2
        Me.lblPincode.Text = "Pin Code :"
        '
        'lblCountry
        '
        Me.lblCountry.Location = New System.Drawing.Point(10, 148)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(48, 16)
        Me.lblCountry.StyleController = Me.stccLabelController
        Me.lblCountry.TabIndex = 4
        Me.lblCountry.Text = "Country :"
        '
        'lblState
        '
        Me.lblState.Location = New System.Drawing.Point(10, 124)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(32, 16)
        Me.lblState.StyleController = Me.stccLabelController
        Me.lblState.TabIndex = 3
        Me.lblState.Text = "State :"
        '
        'lblCityname
        '
        Me.lblCityname.Location = New System.Drawing.Point(10, 100)
        Me.lblCityname.Name = "lblCityname"
        Me.lblCityname.Size = New System.Drawing.Size(24, 16)
        Me.lblCityname.StyleController = Me.stccLabelController
        Me.lblCityname.TabIndex = 1
        Me.lblCityname.Text = "City :"
        '
        'lblAddressDetails
        '
        Me.lblAddressDetails.Location = New System.Drawing.Point(10, 28)
        Me.lblAddressDetails.Name = "lblAddressDetails"
        Me.lblAddressDetails.Size = New System.Drawing.Size(48, 16)
        Me.lblAddressDetails.StyleController = Me.stccLabelController
        Me.lblAddressDetails.TabIndex = 0
        Me.lblAddressDetails.Text = "Address :"
        '
        'ctxtPinCode
        '
        Me.ctxtPinCode.EnterMoveNextControl = True
        Me.ctxtPinCode.Location = New System.Drawing.Point(330, 97)
        Me.ctxtPinCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtPinCode.Name = "ctxtPinCode"
        Me.ctxtPinCode.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.Mask.EditMask = "(\d{6})"
        Me.ctxtPinCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtPinCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtPinCode.Properties.MaxLength = 6
        Me.ctxtPinCode.Size = New System.Drawing.Size(115, 22)
        Me.ctxtPinCode.StyleController = Me.stccTextController
        Me.ctxtPinCode.TabIndex = 9
        '
        'ctxtCountry
        '
        Me.ctxtCountry.EnterMoveNextControl = True
        Me.ctxtCountry.Location = New System.Drawing.Point(101, 145)
        Me.ctxtCountry.Name = "ctxtCountry"
        Me.ctxtCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountry.Properties.MaxLength = 25
        Me.ctxtCountry.Size = New System.Drawing.Size(161, 22)
        Me.ctxtCountry.StyleController = Me.stccTextController
        Me.ctxtCountry.TabIndex = 11
        '
        'ctxtAddress3
        '
        Me.ctxtAddress3.EnterMoveNextControl = True
        Me.ctxtAddress3.Location = New System.Drawing.Point(101, 73)
        Me.ctxtAddress3.Name = "ctxtAddress3"
        Me.ctxtAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress3.Properties.MaxLength = 40
        Me.ctxtAddress3.Size = New System.Drawing.Size(344, 22)
        Me.ctxtAddress3.StyleController = Me.stccTextController
        Me.ctxtAddress3.TabIndex = 7
        '
        'ctxtAddress2
        '
        Me.ctxtAddress2.EnterMoveNextControl = True
        Me.ctxtAddress2.Location = New System.Drawing.Point(101, 49)
        Me.ctxtAddress2.Name = "ctxtAddress2"
        Me.ctxtAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress2.Properties.MaxLength = 40
        Me.ctxtAddress2.Size = New System.Drawing.Size(344, 22)
        Me.ctxtAddress2.StyleController = Me.stccTextController
        Me.ctxtAddress2.TabIndex = 6
        '
        'ctxtAddress1
        '
        Me.ctxtAddress1.EnterMoveNextControl = True
        Me.ctxtAddress1.Location = New System.Drawing.Point(101, 25)
        Me.ctxtAddress1.Name = "ctxtAddress1"
        Me.ctxtAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress1.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAddress1.Properties.MaxLength = 40
        Me.ctxtAddress1.Size = New System.Drawing.Size(344, 22)
        Me.ctxtAddress1.StyleController = Me.stccTextController
        Me.ctxtAddress1.TabIndex = 5
        '
        'GrpSAMInformation
        '
        Me.GrpSAMInformation.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GrpSAMInformation.Appearance.Options.UseFont = True
        Me.GrpSAMInformation.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GrpSAMInformation.AppearanceCaption.Options.UseFont = True
        Me.GrpSAMInformation.Controls.Add(Me.DNFillDisplay)
        Me.GrpSAMInformation.Controls.Add(Me.ctxtCityDescription)
        Me.GrpSAMInformation.Controls.Add(Me.leCityCode)
        Me.GrpSAMInformation.Controls.Add(Me.lblCityCode)
        Me.GrpSAMInformation.Controls.Add(Me.ctxtBranchName)
        Me.GrpSAMInformation.Controls.Add(Me.lblBranchCode)
        Me.GrpSAMInformation.Controls.Add(Me.leBranchCode)
        Me.GrpSAMInformation.Controls.Add(Me.ctxtRegionName)
        Me.GrpSAMInformation.Controls.Add(Me.lblRegionCode)
        Me.GrpSAMInformation.Controls.Add(Me.leRegionCode)
        Me.GrpSAMInformation.Controls.Add(Me.lblcDSTName)
        Me.GrpSAMInformation.Controls.Add(Me.ctxtDSTName)
        Me.GrpSAMInformation.Controls.Add(Me.lblDSTCode)
        Me.GrpSAMInformation.Controls.Add(Me.ctxtDSTCode)
        Me.GrpSAMInformation.Location = New System.Drawing.Point(3, 25)
        Me.GrpSAMInformation.Name = "GrpSAMInformation"
        Me.GrpSAMInformation.Size = New System.Drawing.Size(450, 152)
        Me.GrpSAMInformation.TabIndex = 0
        Me.GrpSAMInformation.Text = "DST Information"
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(267, -1)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 22)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 229
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "of {1} "
        '
        'ctxtCityDescription
        '
        Me.ctxtCityDescription.EnterMoveNextControl = True
        Me.ctxtCityDescription.Location = New System.Drawing.Point(205, 99)
        Me.ctxtCityDescription.Name = "ctxtCityDescription"
        Me.ctxtCityDescription.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCityDescription.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtCityDescription.Properties.MaxLength = 30
        Me.ctxtCityDescription.Size = New System.Drawing.Size(240, 22)
        Me.ctxtCityDescription.StyleController = Me.stccTextController
        Me.ctxtCityDescription.TabIndex = 10
        '
        'leCityCode
        '
        Me.leCityCode.EnterMoveNextControl = True
        Me.DxErrorProvider.SetIconAlignment(Me.leCityCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxValidationProvider.SetIconAlignment(Me.leCityCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leCityCode.Location = New System.Drawing.Point(101, 99)
        Me.leCityCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leCityCode.Name = "leCityCode"
        Me.leCityCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCityCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Code", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "City Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.leCityCode.Properties.DisplayMember = "Name"
        Me.leCityCode.Properties.NullText = ""
        Me.leCityCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCityCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leCityCode.Size = New System.Drawing.Size(99, 22)
        Me.leCityCode.StyleController = Me.stccTextController
        Me.leCityCode.TabIndex = 9
        '
        'lblCityCode
        '
        Me.lblCityCode.Location = New System.Drawing.Point(13, 102)
        Me.lblCityCode.Name = "lblCityCode"
        Me.lblCityCode.Size = New System.Drawing.Size(58, 16)
        Me.lblCityCode.StyleController = Me.stccLabelController
        Me.lblCityCode.TabIndex = 3
        Me.lblCityCode.Text = "City Code :"
        '
        'ctxtBranchName
        '
        Me.ctxtBranchName.EnterMoveNextControl = True
        Me.ctxtBranchName.Location = New System.Drawing.Point(205, 124)
        Me.ctxtBranchName.Name = "ctxtBranchName"
        Me.ctxtBranchName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtBranchName.Properties.MaxLength = 30
        Me.ctxtBranchName.Size = New System.Drawing.Size(240, 22)
        Me.ctxtBranchName.StyleController = Me.stccTextController
        Me.ctxtBranchName.TabIndex = 12
        '
        'lblBranchCode
        '
        Me.lblBranchCode.Location = New System.Drawing.Point(13, 127)
        Me.lblBranchCode.Name = "lblBranchCode"
        Me.lblBranchCode.Size = New System.Drawing.Size(76, 16)
        Me.lblBranchCode.StyleController = Me.stccLabelController
        Me.lblBranchCode.TabIndex = 4
        Me.lblBranchCode.Text = "Branch Code :"
        '
        'leBranchCode
        '
        Me.leBranchCode.EnterMoveNextControl = True
        Me.DxErrorProvider.SetIconAlignment(Me.leBranchCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxValidationProvider.SetIconAlignment(Me.leBranchCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leBranchCode.Location = New System.Drawing.Point(101, 124)
        Me.leBranchCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leBranchCode.Name = "leBranchCode"
        Me.leBranchCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBranchCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BranchCode", "Code", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BranchName", "Description", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.leBranchCode.Properties.DisplayMember = "BranchCode"
        Me.leBranchCode.Properties.NullText = ""
        Me.leBranchCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leBranchCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leBranchCode.Size = New System.Drawing.Size(99, 22)
        Me.leBranchCode.StyleController = Me.stccTextController
        Me.leBranchCode.TabIndex = 11
        '
        'ctxtRegionName
        '
        Me.ctxtRegionName.EnterMoveNextControl = True
        Me.ctxtRegionName.Location = New System.Drawing.Point(205, 74)
        Me.ctxtRegionName.Name = "ctxtRegionName"
        Me.ctxtRegionName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRegionName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtRegionName.Properties.MaxLength = 30
        Me.ctxtRegionName.Size = New System.Drawing.Size(240, 22)
        Me.ctxtRegionName.StyleController = Me.stccTextController
        Me.ctxtRegionName.TabIndex = 8
        '
        'lblRegionCode
        '
        Me.lblRegionCode.Location = New System.Drawing.Point(13, 77)
        Me.lblRegionCode.Name = "lblRegionCode"
        Me.lblRegionCode.Size = New System.Drawing.Size(75, 16)
        Me.lblRegionCode.StyleController = Me.stccLabelController
        Me.lblRegionCode.TabIndex = 2
        Me.lblRegionCode.Text = "Region Code :"
        '
        'leRegionCode
        '
        Me.leRegionCode.EnterMoveNextControl = True
        Me.DxErrorProvider.SetIconAlignment(Me.leRegionCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxValidationProvider.SetIconAlignment(Me.leRegionCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leRegionCode.Location = New System.Drawing.Point(101, 74)
        Me.leRegionCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leRegionCode.Name = "leRegionCode"
        Me.leRegionCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leRegionCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RegionCode", "Code", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RegionName", "Description", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.leRegionCode.Properties.DisplayMember = "RegionCode"
        Me.leRegionCode.Properties.NullText = ""
        Me.leRegionCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leRegionCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leRegionCode.Size = New System.Drawing.Size(99, 22)
        Me.leRegionCode.StyleController = Me.stccTextController
        Me.leRegionCode.TabIndex = 7
        '
        'lblcDSTName
        '
        Me.lblcDSTName.Location = New System.Drawing.Point(13, 52)
        Me.lblcDSTName.Name = "lblcDSTName"
        Me.lblcDSTName.Size = New System.Drawing.Size(64, 16)
        Me.lblcDSTName.StyleController = Me.stccLabelController
        Me.lblcDSTName.TabIndex = 1
        Me.lblcDSTName.Text = "DST Name :"
        '
        'ctxtDSTName
        '
        Me.ctxtDSTName.EnterMoveNextControl = True
        Me.ctxtDSTName.Location = New System.Drawing.Point(101, 49)
        Me.ctxtDSTName.Name = "ctxtDSTName"
        Me.ctxtDSTName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDSTName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtDSTName.Properties.MaxLength = 50
        Me.ctxtDSTName.Size = New System.Drawing.Size(344, 22)
        Me.ctxtDSTName.StyleController = Me.stccTextController
        Me.ctxtDSTName.TabIndex = 6
        Me.ctxtDSTName.Tag = "Description"
        '
        'lblDSTCode
        '
        Me.lblDSTCode.Location = New System.Drawing.Point(13, 27)
        Me.lblDSTCode.Name = "lblDSTCode"
        Me.lblDSTCode.Size = New System.Drawing.Size(59, 16)
        Me.lblDSTCode.StyleController = Me.stccLabelController
        Me.lblDSTCode.TabIndex = 0
        Me.lblDSTCode.Text = "DST Code :"
        '
        'ctxtDSTCode
        '
        Me.ctxtDSTCode.EnterMoveNextControl = True
        Me.ctxtDSTCode.Location = New System.Drawing.Point(101, 24)
        Me.ctxtDSTCode.Name = "ctxtDSTCode"
        Me.ctxtDSTCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDSTCode.Properties.MaxLength = 10
        Me.ctxtDSTCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtDSTCode.Size = New System.Drawing.Size(96, 22)
        Me.ctxtDSTCode.StyleController = Me.stccTextController
        Me.ctxtDSTCode.TabIndex = 5
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'imgIDBIDSTMaster
        '
        Me.imgIDBIDSTMaster.ImageStream = CType(resources.GetObject("imgIDBIDSTMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgIDBIDSTMaster.Images.SetKeyName(0, "help_question07.ico")
        Me.imgIDBIDSTMaster.Images.SetKeyName(1, "data_insert.ico")
        Me.imgIDBIDSTMaster.Images.SetKeyName(2, "data_update.ico")
        Me.imgIDBIDSTMaster.Images.SetKeyName(3, "delete.ico")
        Me.imgIDBIDSTMaster.Images.SetKeyName(4, "data_refresh.ico")
        Me.imgIDBIDSTMaster.Images.SetKeyName(5, "data_approve.ico")
        Me.imgIDBIDSTMaster.Images.SetKeyName(6, "printer.ico")
        Me.imgIDBIDSTMaster.Images.SetKeyName(7, "Navigate_Down.bmp")
        Me.imgIDBIDSTMaster.Images.SetKeyName(8, "Navigate_Up.bmp")
        Me.imgIDBIDSTMaster.Images.SetKeyName(9, "Cancel_Grey.bmp")
        Me.imgIDBIDSTMaster.Images.SetKeyName(10, "copy.ico")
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
        Me.brMainMenu.Images = Me.imgIDBIDSTMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(459, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 492)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(459, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 463)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(459, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 463)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'frmidbidstmast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 492)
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
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmidbidstmast"
        Me.Text = "ID | BID |ST- Master"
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
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpSAMInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSAMInformation.ResumeLayout(False)
        Me.GrpSAMInformation.PerformLayout()
        CType(Me.ctxtCityDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCityCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBranchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRegionName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDSTName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDSTCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgIDBIDSTMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
