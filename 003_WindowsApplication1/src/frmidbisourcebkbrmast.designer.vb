Partial Class frmidbisourcebkbrmast
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmidbisourcebkbrmast))
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtContactPerson = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblFax = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblContactPerson = New DevExpress.XtraEditors.LabelControl()
        Me.lblPhone = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtFaxNumber = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPhonenumber = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.leStateMast = New DevExpress.XtraEditors.LookUpEdit()
        Me.leCityMast = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblPinCode = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblState = New DevExpress.XtraEditors.LabelControl()
        Me.lblCity = New DevExpress.XtraEditors.LabelControl()
        Me.lblAddress = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPincode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.GrpAgentMaster = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtBankName = New DevExpress.XtraEditors.TextEdit()
        Me.leBankCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtCityName = New DevExpress.XtraEditors.TextEdit()
        Me.lblBankCode = New DevExpress.XtraEditors.LabelControl()
        Me.leCityCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtRegionName = New DevExpress.XtraEditors.TextEdit()
        Me.leRegionCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblCityCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblRegionCode = New DevExpress.XtraEditors.LabelControl()
        Me.LblName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtSbkbrname = New DevExpress.XtraEditors.TextEdit()
        Me.lblCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtSbkbrCode = New DevExpress.XtraEditors.TextEdit()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgNORBENOSourceBankBranchMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFaxNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPhonenumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPincode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpAgentMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpAgentMaster.SuspendLayout()
        CType(Me.ctxtBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBankCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCityName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCityCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRegionName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSbkbrname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSbkbrCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNORBENOSourceBankBranchMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl2
        '
        Me.GroupControl2.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.Appearance.Options.UseFont = True
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.ctxtContactPerson)
        Me.GroupControl2.Controls.Add(Me.lblFax)
        Me.GroupControl2.Controls.Add(Me.lblContactPerson)
        Me.GroupControl2.Controls.Add(Me.lblPhone)
        Me.GroupControl2.Controls.Add(Me.ctxtFaxNumber)
        Me.GroupControl2.Controls.Add(Me.ctxtPhonenumber)
        Me.GroupControl2.Location = New System.Drawing.Point(6, 384)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(532, 84)
        Me.GroupControl2.TabIndex = 2
        Me.GroupControl2.Text = "Contact Details"
        '
        'ctxtContactPerson
        '
        Me.ctxtContactPerson.EnterMoveNextControl = True
        Me.ctxtContactPerson.Location = New System.Drawing.Point(118, 53)
        Me.ctxtContactPerson.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtContactPerson.Name = "ctxtContactPerson"
        Me.ctxtContactPerson.Properties.AutoHeight = False
        Me.ctxtContactPerson.Properties.MaxLength = 80
        Me.ctxtContactPerson.Size = New System.Drawing.Size(410, 23)
        Me.ctxtContactPerson.StyleController = Me.stccTextController
        Me.ctxtContactPerson.TabIndex = 195
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'lblFax
        '
        Me.lblFax.Location = New System.Drawing.Point(335, 27)
        Me.lblFax.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(23, 18)
        Me.lblFax.StyleController = Me.stccLabelController
        Me.lblFax.TabIndex = 200
        Me.lblFax.Text = "Fax"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'lblContactPerson
        '
        Me.lblContactPerson.Location = New System.Drawing.Point(12, 52)
        Me.lblContactPerson.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactPerson.Name = "lblContactPerson"
        Me.lblContactPerson.Size = New System.Drawing.Size(100, 18)
        Me.lblContactPerson.StyleController = Me.stccLabelController
        Me.lblContactPerson.TabIndex = 203
        Me.lblContactPerson.Text = "Contact Person"
        '
        'lblPhone
        '
        Me.lblPhone.Location = New System.Drawing.Point(12, 27)
        Me.lblPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(45, 18)
        Me.lblPhone.StyleController = Me.stccLabelController
        Me.lblPhone.TabIndex = 201
        Me.lblPhone.Text = "Phone"
        '
        'ctxtFaxNumber
        '
        Me.ctxtFaxNumber.EditValue = ""
        Me.ctxtFaxNumber.EnterMoveNextControl = True
        Me.ctxtFaxNumber.Location = New System.Drawing.Point(366, 28)
        Me.ctxtFaxNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtFaxNumber.Name = "ctxtFaxNumber"
        Me.ctxtFaxNumber.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtFaxNumber.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtFaxNumber.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtFaxNumber.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtFaxNumber.Properties.AutoHeight = False
        Me.ctxtFaxNumber.Properties.Mask.PlaceHolder = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ctxtFaxNumber.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtFaxNumber.Properties.MaxLength = 6
        Me.ctxtFaxNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtFaxNumber.Size = New System.Drawing.Size(161, 23)
        Me.ctxtFaxNumber.StyleController = Me.stccTextController
        Me.ctxtFaxNumber.TabIndex = 4
        '
        'ctxtPhonenumber
        '
        Me.ctxtPhonenumber.EnterMoveNextControl = True
        Me.ctxtPhonenumber.Location = New System.Drawing.Point(118, 28)
        Me.ctxtPhonenumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtPhonenumber.Name = "ctxtPhonenumber"
        Me.ctxtPhonenumber.Properties.AutoHeight = False
        Me.ctxtPhonenumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPhonenumber.Properties.MaxLength = 25
        Me.ctxtPhonenumber.Size = New System.Drawing.Size(143, 23)
        Me.ctxtPhonenumber.StyleController = Me.stccTextController
        Me.ctxtPhonenumber.TabIndex = 3
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.leStateMast)
        Me.GroupControl1.Controls.Add(Me.leCityMast)
        Me.GroupControl1.Controls.Add(Me.lblPinCode)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.lblState)
        Me.GroupControl1.Controls.Add(Me.lblCity)
        Me.GroupControl1.Controls.Add(Me.lblAddress)
        Me.GroupControl1.Controls.Add(Me.ctxtPincode)
        Me.GroupControl1.Controls.Add(Me.ctxtCountry)
        Me.GroupControl1.Controls.Add(Me.ctxtAddress3)
        Me.GroupControl1.Controls.Add(Me.ctxtAddress2)
        Me.GroupControl1.Controls.Add(Me.ctxtAddress1)
        Me.GroupControl1.Location = New System.Drawing.Point(6, 195)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(532, 181)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Address Details"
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
        Me.leStateMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("altkey", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("state", "Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leStateMast.Properties.DisplayMember = "state"
        Me.leStateMast.Properties.NullText = ""
        Me.leStateMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStateMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leStateMast.Size = New System.Drawing.Size(139, 23)
        Me.leStateMast.StyleController = Me.stccTextController
        Me.leStateMast.TabIndex = 10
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
        Me.leCityMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cityid", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("city", "Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leCityMast.Properties.DisplayMember = "city"
        Me.leCityMast.Properties.NullText = ""
        Me.leCityMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCityMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leCityMast.Size = New System.Drawing.Size(139, 23)
        Me.leCityMast.StyleController = Me.stccTextController
        Me.leCityMast.TabIndex = 8
        '
        'lblPinCode
        '
        Me.lblPinCode.Location = New System.Drawing.Point(328, 105)
        Me.lblPinCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPinCode.Name = "lblPinCode"
        Me.lblPinCode.Size = New System.Drawing.Size(58, 18)
        Me.lblPinCode.StyleController = Me.stccLabelController
        Me.lblPinCode.TabIndex = 2
        Me.lblPinCode.Text = "Pin Code"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(12, 155)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(53, 18)
        Me.LabelControl4.StyleController = Me.stccLabelController
        Me.LabelControl4.TabIndex = 4
        Me.LabelControl4.Text = "Country"
        '
        'lblState
        '
        Me.lblState.Location = New System.Drawing.Point(12, 130)
        Me.lblState.Margin = New System.Windows.Forms.Padding(4)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(35, 18)
        Me.lblState.StyleController = Me.stccLabelController
        Me.lblState.TabIndex = 3
        Me.lblState.Text = "State"
        '
        'lblCity
        '
        Me.lblCity.Location = New System.Drawing.Point(12, 105)
        Me.lblCity.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(27, 18)
        Me.lblCity.StyleController = Me.stccLabelController
        Me.lblCity.TabIndex = 1
        Me.lblCity.Text = "City"
        '
        'lblAddress
        '
        Me.lblAddress.Location = New System.Drawing.Point(12, 30)
        Me.lblAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(51, 18)
        Me.lblAddress.StyleController = Me.stccLabelController
        Me.lblAddress.TabIndex = 0
        Me.lblAddress.Text = "Address"
        '
        'ctxtPincode
        '
        Me.ctxtPincode.EnterMoveNextControl = True
        Me.ctxtPincode.Location = New System.Drawing.Point(392, 106)
        Me.ctxtPincode.Name = "ctxtPincode"
        Me.ctxtPincode.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtPincode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPincode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtPincode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPincode.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ctxtPincode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPincode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ctxtPincode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPincode.Properties.AutoHeight = False
        Me.ctxtPincode.Properties.Mask.EditMask = "[0-9]{6}"
        Me.ctxtPincode.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPincode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtPincode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtPincode.Properties.MaxLength = 6
        Me.ctxtPincode.Size = New System.Drawing.Size(136, 23)
        Me.ctxtPincode.StyleController = Me.stccTextController
        Me.ctxtPincode.TabIndex = 9
        '
        'ctxtCountry
        '
        Me.ctxtCountry.EnterMoveNextControl = True
        Me.ctxtCountry.Location = New System.Drawing.Point(118, 156)
        Me.ctxtCountry.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtCountry.Name = "ctxtCountry"
        Me.ctxtCountry.Properties.AutoHeight = False
        Me.ctxtCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountry.Properties.MaxLength = 20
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
        Me.ctxtAddress3.Properties.MaxLength = 50
        Me.ctxtAddress3.Size = New System.Drawing.Size(410, 23)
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
        Me.ctxtAddress2.Properties.MaxLength = 50
        Me.ctxtAddress2.Size = New System.Drawing.Size(410, 23)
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
        Me.ctxtAddress1.Properties.MaxLength = 50
        Me.ctxtAddress1.Size = New System.Drawing.Size(410, 23)
        Me.ctxtAddress1.StyleController = Me.stccTextController
        Me.ctxtAddress1.TabIndex = 5
        '
        'GrpAgentMaster
        '
        Me.GrpAgentMaster.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAgentMaster.Appearance.Options.UseFont = True
        Me.GrpAgentMaster.AppearanceCaption.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAgentMaster.AppearanceCaption.Options.UseFont = True
        Me.GrpAgentMaster.Controls.Add(Me.DNFillDisplay)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtBankName)
        Me.GrpAgentMaster.Controls.Add(Me.leBankCode)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtCityName)
        Me.GrpAgentMaster.Controls.Add(Me.lblBankCode)
        Me.GrpAgentMaster.Controls.Add(Me.leCityCode)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtRegionName)
        Me.GrpAgentMaster.Controls.Add(Me.leRegionCode)
        Me.GrpAgentMaster.Controls.Add(Me.lblCityCode)
        Me.GrpAgentMaster.Controls.Add(Me.lblRegionCode)
        Me.GrpAgentMaster.Controls.Add(Me.LblName)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtSbkbrname)
        Me.GrpAgentMaster.Controls.Add(Me.lblCode)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtSbkbrCode)
        Me.GrpAgentMaster.Location = New System.Drawing.Point(6, 30)
        Me.GrpAgentMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpAgentMaster.Name = "GrpAgentMaster"
        Me.GrpAgentMaster.Size = New System.Drawing.Size(532, 168)
        Me.GrpAgentMaster.TabIndex = 0
        Me.GrpAgentMaster.Text = "Sub Bank Branch Details"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(316, -2)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(211, 25)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 225
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.None
        Me.DNFillDisplay.TextStringFormat = "r/{0}"
        '
        'ctxtBankName
        '
        Me.ctxtBankName.EnterMoveNextControl = True
        Me.ctxtBankName.Location = New System.Drawing.Point(238, 128)
        Me.ctxtBankName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtBankName.Name = "ctxtBankName"
        Me.ctxtBankName.Properties.AutoHeight = False
        Me.ctxtBankName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBankName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtBankName.Properties.MaxLength = 30
        Me.ctxtBankName.Size = New System.Drawing.Size(290, 23)
        Me.ctxtBankName.StyleController = Me.stccTextController
        Me.ctxtBankName.TabIndex = 12
        '
        'leBankCode
        '
        Me.leBankCode.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.leBankCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.leBankCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leBankCode.Location = New System.Drawing.Point(118, 128)
        Me.leBankCode.Name = "leBankCode"
        Me.leBankCode.Properties.AutoHeight = False
        Me.leBankCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBankCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("bnkcode", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("bnkname", "Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leBankCode.Properties.DisplayMember = "bnkcode"
        Me.leBankCode.Properties.NullText = ""
        Me.leBankCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leBankCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leBankCode.Size = New System.Drawing.Size(116, 23)
        Me.leBankCode.StyleController = Me.stccTextController
        Me.leBankCode.TabIndex = 11
        '
        'ctxtCityName
        '
        Me.ctxtCityName.EnterMoveNextControl = True
        Me.ctxtCityName.Location = New System.Drawing.Point(238, 103)
        Me.ctxtCityName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtCityName.Name = "ctxtCityName"
        Me.ctxtCityName.Properties.AutoHeight = False
        Me.ctxtCityName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCityName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtCityName.Properties.MaxLength = 30
        Me.ctxtCityName.Size = New System.Drawing.Size(290, 23)
        Me.ctxtCityName.StyleController = Me.stccTextController
        Me.ctxtCityName.TabIndex = 10
        '
        'lblBankCode
        '
        Me.lblBankCode.Location = New System.Drawing.Point(12, 128)
        Me.lblBankCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblBankCode.Name = "lblBankCode"
        Me.lblBankCode.Size = New System.Drawing.Size(71, 18)
        Me.lblBankCode.StyleController = Me.stccLabelController
        Me.lblBankCode.TabIndex = 4
        Me.lblBankCode.Text = "Bank Code"
        '
        'leCityCode
        '
        Me.leCityCode.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.leCityCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.leCityCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leCityCode.Location = New System.Drawing.Point(118, 103)
        Me.leCityCode.Name = "leCityCode"
        Me.leCityCode.Properties.AutoHeight = False
        Me.leCityCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCityCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cityid", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("city", "Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leCityCode.Properties.DisplayMember = "cityid"
        Me.leCityCode.Properties.NullText = ""
        Me.leCityCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCityCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leCityCode.Size = New System.Drawing.Size(116, 23)
        Me.leCityCode.StyleController = Me.stccTextController
        Me.leCityCode.TabIndex = 9
        '
        'ctxtRegionName
        '
        Me.ctxtRegionName.EnterMoveNextControl = True
        Me.ctxtRegionName.Location = New System.Drawing.Point(238, 78)
        Me.ctxtRegionName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtRegionName.Name = "ctxtRegionName"
        Me.ctxtRegionName.Properties.AutoHeight = False
        Me.ctxtRegionName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRegionName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtRegionName.Properties.MaxLength = 30
        Me.ctxtRegionName.Size = New System.Drawing.Size(290, 23)
        Me.ctxtRegionName.StyleController = Me.stccTextController
        Me.ctxtRegionName.TabIndex = 8
        '
        'leRegionCode
        '
        Me.leRegionCode.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.leRegionCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.leRegionCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leRegionCode.Location = New System.Drawing.Point(118, 78)
        Me.leRegionCode.Name = "leRegionCode"
        Me.leRegionCode.Properties.AutoHeight = False
        Me.leRegionCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leRegionCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("acareascode", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("acareasname", "Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leRegionCode.Properties.DisplayMember = "acareascode"
        Me.leRegionCode.Properties.NullText = ""
        Me.leRegionCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leRegionCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leRegionCode.Size = New System.Drawing.Size(116, 23)
        Me.leRegionCode.StyleController = Me.stccTextController
        Me.leRegionCode.TabIndex = 7
        '
        'lblCityCode
        '
        Me.lblCityCode.Location = New System.Drawing.Point(12, 103)
        Me.lblCityCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCityCode.Name = "lblCityCode"
        Me.lblCityCode.Size = New System.Drawing.Size(63, 18)
        Me.lblCityCode.StyleController = Me.stccLabelController
        Me.lblCityCode.TabIndex = 3
        Me.lblCityCode.Text = "City Code"
        '
        'lblRegionCode
        '
        Me.lblRegionCode.Location = New System.Drawing.Point(12, 78)
        Me.lblRegionCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblRegionCode.Name = "lblRegionCode"
        Me.lblRegionCode.Size = New System.Drawing.Size(81, 18)
        Me.lblRegionCode.StyleController = Me.stccLabelController
        Me.lblRegionCode.TabIndex = 2
        Me.lblRegionCode.Text = "Region Code"
        '
        'LblName
        '
        Me.LblName.Location = New System.Drawing.Point(12, 53)
        Me.LblName.Margin = New System.Windows.Forms.Padding(4)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(39, 18)
        Me.LblName.StyleController = Me.stccLabelController
        Me.LblName.TabIndex = 1
        Me.LblName.Text = "Name"
        '
        'ctxtSbkbrname
        '
        Me.ctxtSbkbrname.EnterMoveNextControl = True
        Me.ctxtSbkbrname.Location = New System.Drawing.Point(118, 53)
        Me.ctxtSbkbrname.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtSbkbrname.Name = "ctxtSbkbrname"
        Me.ctxtSbkbrname.Properties.AutoHeight = False
        Me.ctxtSbkbrname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSbkbrname.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtSbkbrname.Properties.MaxLength = 50
        Me.ctxtSbkbrname.Size = New System.Drawing.Size(410, 23)
        Me.ctxtSbkbrname.StyleController = Me.stccTextController
        Me.ctxtSbkbrname.TabIndex = 6
        Me.ctxtSbkbrname.Tag = "NAME"
        '
        'lblCode
        '
        Me.lblCode.Location = New System.Drawing.Point(12, 28)
        Me.lblCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(32, 18)
        Me.lblCode.StyleController = Me.stccLabelController
        Me.lblCode.TabIndex = 0
        Me.lblCode.Text = "Code"
        '
        'ctxtSbkbrCode
        '
        Me.ctxtSbkbrCode.EnterMoveNextControl = True
        Me.ctxtSbkbrCode.Location = New System.Drawing.Point(118, 28)
        Me.ctxtSbkbrCode.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtSbkbrCode.Name = "ctxtSbkbrCode"
        Me.ctxtSbkbrCode.Properties.AutoHeight = False
        Me.ctxtSbkbrCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSbkbrCode.Properties.MaxLength = 10
        Me.ctxtSbkbrCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtSbkbrCode.Size = New System.Drawing.Size(113, 23)
        Me.ctxtSbkbrCode.StyleController = Me.stccTextController
        Me.ctxtSbkbrCode.TabIndex = 5
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'imgNORBENOSourceBankBranchMaster
        '
        Me.imgNORBENOSourceBankBranchMaster.ImageStream = CType(resources.GetObject("imgNORBENOSourceBankBranchMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgNORBENOSourceBankBranchMaster.Images.SetKeyName(0, "DataNavigator_ButtonNew.png")
        Me.imgNORBENOSourceBankBranchMaster.Images.SetKeyName(1, "DataNavigator_ButtonSave.png")
        Me.imgNORBENOSourceBankBranchMaster.Images.SetKeyName(2, "DataNavigator_ButtonDelete.png")
        Me.imgNORBENOSourceBankBranchMaster.Images.SetKeyName(3, "Delete_Button.png")
        Me.imgNORBENOSourceBankBranchMaster.Images.SetKeyName(4, "SaveCloseButton.jpg")
        Me.imgNORBENOSourceBankBranchMaster.Images.SetKeyName(5, "DataNavigator_ButtonNext.png")
        Me.imgNORBENOSourceBankBranchMaster.Images.SetKeyName(6, "DataNavigator_ButtonCancel.png")
        Me.imgNORBENOSourceBankBranchMaster.Images.SetKeyName(7, "Save_Button.png")
        Me.imgNORBENOSourceBankBranchMaster.Images.SetKeyName(8, "DataNavigator_ButtonLast.png")
        Me.imgNORBENOSourceBankBranchMaster.Images.SetKeyName(9, "DataNavigator_ButtonFirst.png")
        Me.imgNORBENOSourceBankBranchMaster.Images.SetKeyName(10, "DataNavigator_ButtonPrev.png")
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
        Me.brMainMenu.Images = Me.imgNORBENOSourceBankBranchMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.barDockControlTop.Size = New System.Drawing.Size(543, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 474)
        Me.barDockControlBottom.Size = New System.Drawing.Size(543, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 445)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(543, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 445)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.Fixed
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'frmidbisourcebkbrmast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(543, 474)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.GrpAgentMaster)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmidbisourcebkbrmast"
        Me.Text = "Bank Branch Master"
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFaxNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPhonenumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPincode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpAgentMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpAgentMaster.ResumeLayout(False)
        Me.GrpAgentMaster.PerformLayout()
        CType(Me.ctxtBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBankCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCityName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCityCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRegionName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSbkbrname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSbkbrCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgNORBENOSourceBankBranchMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
