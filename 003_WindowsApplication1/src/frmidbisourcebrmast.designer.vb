Partial Class frmidbisourcebrmast
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmidbisourcebrmast))
        Me.GrpAddressDetails = New DevExpress.XtraEditors.GroupControl()
        Me.leStateMast = New DevExpress.XtraEditors.LookUpEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.leCityMast = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblPincode = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblCountry = New DevExpress.XtraEditors.LabelControl()
        Me.lblState = New DevExpress.XtraEditors.LabelControl()
        Me.lblCityname = New DevExpress.XtraEditors.LabelControl()
        Me.lblAddressDetails = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSbrCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblSourceBankBranchCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtSbrname = New DevExpress.XtraEditors.TextEdit()
        Me.lblcSourceBankBranchName = New DevExpress.XtraEditors.LabelControl()
        Me.lblRegionCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblCityCode = New DevExpress.XtraEditors.LabelControl()
        Me.GrpSourceBranchInformation = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtCityName = New DevExpress.XtraEditors.TextEdit()
        Me.leCityCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtRegionName = New DevExpress.XtraEditors.TextEdit()
        Me.leRegionCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.GrpContactDetails = New DevExpress.XtraEditors.GroupControl()
        Me.lblFaxNumber = New DevExpress.XtraEditors.LabelControl()
        Me.lblContactPerson = New DevExpress.XtraEditors.LabelControl()
        Me.lblPhonenumber = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtContactPerson = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFaxnumber = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPhonenumber = New DevExpress.XtraEditors.TextEdit()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgNORBENOSourceBranchMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        CType(Me.GrpAddressDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpAddressDetails.SuspendLayout()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSbrCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSbrname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpSourceBranchInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSourceBranchInformation.SuspendLayout()
        CType(Me.ctxtCityName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCityCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRegionName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpContactDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpContactDetails.SuspendLayout()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFaxnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPhonenumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNORBENOSourceBranchMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpAddressDetails
        '
        Me.GrpAddressDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAddressDetails.Appearance.Options.UseFont = True
        Me.GrpAddressDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.GrpAddressDetails.Location = New System.Drawing.Point(5, 166)
        Me.GrpAddressDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpAddressDetails.Name = "GrpAddressDetails"
        Me.GrpAddressDetails.Size = New System.Drawing.Size(527, 186)
        Me.GrpAddressDetails.TabIndex = 1
        Me.GrpAddressDetails.Text = "Address Information"
        '
        'leStateMast
        '
        Me.leStateMast.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.leStateMast, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.leStateMast, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leStateMast.Location = New System.Drawing.Point(118, 131)
        Me.leStateMast.Name = "leStateMast"
        Me.leStateMast.Properties.AutoHeight = False
        Me.leStateMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.leStateMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STATE_CD", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STATE_NM", "State Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leStateMast.Properties.DisplayMember = "STATE_NM"
        Me.leStateMast.Properties.NullText = "-- Select --"
        Me.leStateMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStateMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leStateMast.Size = New System.Drawing.Size(139, 23)
        Me.leStateMast.StyleController = Me.stccTextController
        Me.leStateMast.TabIndex = 10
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
        'leCityMast
        '
        Me.leCityMast.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.leCityMast, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.leCityMast, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leCityMast.Location = New System.Drawing.Point(118, 106)
        Me.leCityMast.Name = "leCityMast"
        Me.leCityMast.Properties.AutoHeight = False
        Me.leCityMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.leCityMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CIT_CD", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CITY_NM", "City Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leCityMast.Properties.DisplayMember = "CITY_NM"
        Me.leCityMast.Properties.NullText = "-- Select --"
        Me.leCityMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCityMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leCityMast.Size = New System.Drawing.Size(139, 23)
        Me.leCityMast.StyleController = Me.stccTextController
        Me.leCityMast.TabIndex = 8
        '
        'lblPincode
        '
        Me.lblPincode.Location = New System.Drawing.Point(324, 106)
        Me.lblPincode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPincode.Name = "lblPincode"
        Me.lblPincode.Size = New System.Drawing.Size(58, 18)
        Me.lblPincode.StyleController = Me.stccLabelController
        Me.lblPincode.TabIndex = 2
        Me.lblPincode.Text = "Pin Code"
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
        Me.ctxtPinCode.Location = New System.Drawing.Point(389, 107)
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
        Me.ctxtPinCode.Properties.Mask.EditMask = "[0-9]{6}"
        Me.ctxtPinCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtPinCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtPinCode.Properties.MaxLength = 6
        Me.ctxtPinCode.Size = New System.Drawing.Size(132, 23)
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
        Me.ctxtCountry.Size = New System.Drawing.Size(139, 23)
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
        Me.ctxtAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress3.Properties.MaxLength = 30
        Me.ctxtAddress3.Size = New System.Drawing.Size(403, 23)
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
        Me.ctxtAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress2.Properties.MaxLength = 30
        Me.ctxtAddress2.Size = New System.Drawing.Size(403, 23)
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
        Me.ctxtAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress1.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAddress1.Properties.MaxLength = 30
        Me.ctxtAddress1.Size = New System.Drawing.Size(403, 23)
        Me.ctxtAddress1.StyleController = Me.stccTextController
        Me.ctxtAddress1.TabIndex = 5
        '
        'ctxtSbrCode
        '
        Me.ctxtSbrCode.EnterMoveNextControl = True
        Me.ctxtSbrCode.Location = New System.Drawing.Point(118, 29)
        Me.ctxtSbrCode.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtSbrCode.Name = "ctxtSbrCode"
        Me.ctxtSbrCode.Properties.AutoHeight = False
        Me.ctxtSbrCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSbrCode.Properties.MaxLength = 10
        Me.ctxtSbrCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtSbrCode.Size = New System.Drawing.Size(112, 23)
        Me.ctxtSbrCode.StyleController = Me.stccTextController
        Me.ctxtSbrCode.TabIndex = 0
        '
        'lblSourceBankBranchCode
        '
        Me.lblSourceBankBranchCode.Location = New System.Drawing.Point(12, 29)
        Me.lblSourceBankBranchCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblSourceBankBranchCode.Name = "lblSourceBankBranchCode"
        Me.lblSourceBankBranchCode.Size = New System.Drawing.Size(32, 18)
        Me.lblSourceBankBranchCode.StyleController = Me.stccLabelController
        Me.lblSourceBankBranchCode.TabIndex = 0
        Me.lblSourceBankBranchCode.Text = "Code"
        '
        'ctxtSbrname
        '
        Me.ctxtSbrname.EnterMoveNextControl = True
        Me.ctxtSbrname.Location = New System.Drawing.Point(118, 54)
        Me.ctxtSbrname.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtSbrname.Name = "ctxtSbrname"
        Me.ctxtSbrname.Properties.AutoHeight = False
        Me.ctxtSbrname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSbrname.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtSbrname.Properties.MaxLength = 50
        Me.ctxtSbrname.Size = New System.Drawing.Size(403, 23)
        Me.ctxtSbrname.StyleController = Me.stccTextController
        Me.ctxtSbrname.TabIndex = 1
        Me.ctxtSbrname.Tag = "r"
        '
        'lblcSourceBankBranchName
        '
        Me.lblcSourceBankBranchName.Location = New System.Drawing.Point(12, 54)
        Me.lblcSourceBankBranchName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblcSourceBankBranchName.Name = "lblcSourceBankBranchName"
        Me.lblcSourceBankBranchName.Size = New System.Drawing.Size(39, 18)
        Me.lblcSourceBankBranchName.StyleController = Me.stccLabelController
        Me.lblcSourceBankBranchName.TabIndex = 190
        Me.lblcSourceBankBranchName.Text = "Name"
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
        'lblCityCode
        '
        Me.lblCityCode.Location = New System.Drawing.Point(12, 104)
        Me.lblCityCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCityCode.Name = "lblCityCode"
        Me.lblCityCode.Size = New System.Drawing.Size(63, 18)
        Me.lblCityCode.StyleController = Me.stccLabelController
        Me.lblCityCode.TabIndex = 192
        Me.lblCityCode.Text = "City Code"
        '
        'GrpSourceBranchInformation
        '
        Me.GrpSourceBranchInformation.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSourceBranchInformation.Appearance.Options.UseFont = True
        Me.GrpSourceBranchInformation.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSourceBranchInformation.AppearanceCaption.Options.UseFont = True
        Me.GrpSourceBranchInformation.Controls.Add(Me.DNFillDisplay)
        Me.GrpSourceBranchInformation.Controls.Add(Me.ctxtCityName)
        Me.GrpSourceBranchInformation.Controls.Add(Me.leCityCode)
        Me.GrpSourceBranchInformation.Controls.Add(Me.ctxtRegionName)
        Me.GrpSourceBranchInformation.Controls.Add(Me.lblCityCode)
        Me.GrpSourceBranchInformation.Controls.Add(Me.leRegionCode)
        Me.GrpSourceBranchInformation.Controls.Add(Me.lblRegionCode)
        Me.GrpSourceBranchInformation.Controls.Add(Me.lblcSourceBankBranchName)
        Me.GrpSourceBranchInformation.Controls.Add(Me.ctxtSbrname)
        Me.GrpSourceBranchInformation.Controls.Add(Me.lblSourceBankBranchCode)
        Me.GrpSourceBranchInformation.Controls.Add(Me.ctxtSbrCode)
        Me.GrpSourceBranchInformation.Location = New System.Drawing.Point(5, 29)
        Me.GrpSourceBranchInformation.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpSourceBranchInformation.Name = "GrpSourceBranchInformation"
        Me.GrpSourceBranchInformation.Size = New System.Drawing.Size(527, 133)
        Me.GrpSourceBranchInformation.TabIndex = 0
        Me.GrpSourceBranchInformation.Text = "NORBENO Source Branch Information"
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(312, -1)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(211, 25)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 227
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "{0} of {1}"
        '
        'ctxtCityName
        '
        Me.ctxtCityName.EnterMoveNextControl = True
        Me.ctxtCityName.Location = New System.Drawing.Point(238, 105)
        Me.ctxtCityName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtCityName.Name = "ctxtCityName"
        Me.ctxtCityName.Properties.AutoHeight = False
        Me.ctxtCityName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCityName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtCityName.Properties.MaxLength = 30
        Me.ctxtCityName.Size = New System.Drawing.Size(283, 23)
        Me.ctxtCityName.StyleController = Me.stccTextController
        Me.ctxtCityName.TabIndex = 5
        '
        'leCityCode
        '
        Me.leCityCode.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.leCityCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.leCityCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leCityCode.Location = New System.Drawing.Point(118, 105)
        Me.leCityCode.Name = "leCityCode"
        Me.leCityCode.Properties.AutoHeight = False
        Me.leCityCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.leCityCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CIT_CD", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CIT_NM", "City Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leCityCode.Properties.DisplayMember = "CIT_CD"
        Me.leCityCode.Properties.NullText = "-- Select --"
        Me.leCityCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCityCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leCityCode.Size = New System.Drawing.Size(116, 23)
        Me.leCityCode.StyleController = Me.stccTextController
        Me.leCityCode.TabIndex = 4
        '
        'ctxtRegionName
        '
        Me.ctxtRegionName.EnterMoveNextControl = True
        Me.ctxtRegionName.Location = New System.Drawing.Point(238, 80)
        Me.ctxtRegionName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtRegionName.Name = "ctxtRegionName"
        Me.ctxtRegionName.Properties.AutoHeight = False
        Me.ctxtRegionName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRegionName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtRegionName.Properties.MaxLength = 30
        Me.ctxtRegionName.Size = New System.Drawing.Size(283, 23)
        Me.ctxtRegionName.StyleController = Me.stccTextController
        Me.ctxtRegionName.TabIndex = 3
        '
        'leRegionCode
        '
        Me.leRegionCode.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.leRegionCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.leRegionCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leRegionCode.Location = New System.Drawing.Point(118, 80)
        Me.leRegionCode.Name = "leRegionCode"
        Me.leRegionCode.Properties.AutoHeight = False
        Me.leRegionCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.leRegionCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("REG_CD", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("REG_NM", "Region Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leRegionCode.Properties.DisplayMember = "REG_CD"
        Me.leRegionCode.Properties.NullText = "-- Select --"
        Me.leRegionCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leRegionCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leRegionCode.Size = New System.Drawing.Size(116, 23)
        Me.leRegionCode.StyleController = Me.stccTextController
        Me.leRegionCode.TabIndex = 2
        '
        'GrpContactDetails
        '
        Me.GrpContactDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpContactDetails.Appearance.Options.UseFont = True
        Me.GrpContactDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpContactDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpContactDetails.Controls.Add(Me.lblFaxNumber)
        Me.GrpContactDetails.Controls.Add(Me.lblContactPerson)
        Me.GrpContactDetails.Controls.Add(Me.lblPhonenumber)
        Me.GrpContactDetails.Controls.Add(Me.ctxtContactPerson)
        Me.GrpContactDetails.Controls.Add(Me.ctxtFaxnumber)
        Me.GrpContactDetails.Controls.Add(Me.ctxtPhonenumber)
        Me.GrpContactDetails.Location = New System.Drawing.Point(5, 356)
        Me.GrpContactDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpContactDetails.Name = "GrpContactDetails"
        Me.GrpContactDetails.Size = New System.Drawing.Size(527, 84)
        Me.GrpContactDetails.TabIndex = 2
        Me.GrpContactDetails.Text = "Contact Details"
        '
        'lblFaxNumber
        '
        Me.lblFaxNumber.Location = New System.Drawing.Point(324, 28)
        Me.lblFaxNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFaxNumber.Name = "lblFaxNumber"
        Me.lblFaxNumber.Size = New System.Drawing.Size(23, 18)
        Me.lblFaxNumber.StyleController = Me.stccLabelController
        Me.lblFaxNumber.TabIndex = 200
        Me.lblFaxNumber.Text = "Fax"
        '
        'lblContactPerson
        '
        Me.lblContactPerson.Location = New System.Drawing.Point(12, 53)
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
        Me.lblPhonenumber.Text = "Phone"
        '
        'ctxtContactPerson
        '
        Me.ctxtContactPerson.EnterMoveNextControl = True
        Me.ctxtContactPerson.Location = New System.Drawing.Point(118, 54)
        Me.ctxtContactPerson.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtContactPerson.Name = "ctxtContactPerson"
        Me.ctxtContactPerson.Properties.AutoHeight = False
        Me.ctxtContactPerson.Properties.MaxLength = 30
        Me.ctxtContactPerson.Size = New System.Drawing.Size(403, 23)
        Me.ctxtContactPerson.StyleController = Me.stccTextController
        Me.ctxtContactPerson.TabIndex = 2
        '
        'ctxtFaxnumber
        '
        Me.ctxtFaxnumber.EditValue = ""
        Me.ctxtFaxnumber.EnterMoveNextControl = True
        Me.ctxtFaxnumber.Location = New System.Drawing.Point(389, 28)
        Me.ctxtFaxnumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtFaxnumber.Name = "ctxtFaxnumber"
        Me.ctxtFaxnumber.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtFaxnumber.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtFaxnumber.Properties.AutoHeight = False
        Me.ctxtFaxnumber.Properties.Mask.PlaceHolder = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ctxtFaxnumber.Properties.MaxLength = 20
        Me.ctxtFaxnumber.Size = New System.Drawing.Size(132, 23)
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
        Me.ctxtPhonenumber.Size = New System.Drawing.Size(135, 23)
        Me.ctxtPhonenumber.StyleController = Me.stccTextController
        Me.ctxtPhonenumber.TabIndex = 0
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'imgNORBENOSourceBranchMaster
        '
        Me.imgNORBENOSourceBranchMaster.ImageStream = CType(resources.GetObject("imgNORBENOSourceBranchMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgNORBENOSourceBranchMaster.Images.SetKeyName(0, "Add.png")
        Me.imgNORBENOSourceBranchMaster.Images.SetKeyName(1, "Edit.png")
        Me.imgNORBENOSourceBranchMaster.Images.SetKeyName(2, "Delete2.png")
        Me.imgNORBENOSourceBranchMaster.Images.SetKeyName(3, "Save.png")
        Me.imgNORBENOSourceBranchMaster.Images.SetKeyName(4, "Cancel.png")
        Me.imgNORBENOSourceBranchMaster.Images.SetKeyName(5, "Find.png")
        Me.imgNORBENOSourceBranchMaster.Images.SetKeyName(6, "Print2.png")
        Me.imgNORBENOSourceBranchMaster.Images.SetKeyName(7, "Exit.png")
        Me.imgNORBENOSourceBranchMaster.Images.SetKeyName(8, "PreviousData2.png")
        Me.imgNORBENOSourceBranchMaster.Images.SetKeyName(9, "NextData2.png")
        Me.imgNORBENOSourceBranchMaster.Images.SetKeyName(10, "Delete.GIF")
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
        Me.brMainMenu.Images = Me.imgNORBENOSourceBranchMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.Appearance.Options.UseFont = True
        Me.Bar1.BarName = "CustomMenu"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "CustomMenu"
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
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 444)
        Me.barDockControlBottom.Size = New System.Drawing.Size(536, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 415)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(536, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 415)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'frmidbisourcebrmast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 444)
        Me.Controls.Add(Me.GrpContactDetails)
        Me.Controls.Add(Me.GrpAddressDetails)
        Me.Controls.Add(Me.GrpSourceBranchInformation)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmidbisourcebrmast"
        Me.Text = "NORBENO Source Branch Master"
        CType(Me.GrpAddressDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpAddressDetails.ResumeLayout(False)
        Me.GrpAddressDetails.PerformLayout()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSbrCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSbrname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpSourceBranchInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSourceBranchInformation.ResumeLayout(False)
        Me.GrpSourceBranchInformation.PerformLayout()
        CType(Me.ctxtCityName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCityCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRegionName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpContactDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpContactDetails.ResumeLayout(False)
        Me.GrpContactDetails.PerformLayout()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFaxnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPhonenumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgNORBENOSourceBranchMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
