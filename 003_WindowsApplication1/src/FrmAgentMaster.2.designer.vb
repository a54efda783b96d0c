Partial Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAgentMaster))
        Me.GrpAgentMaster = New DevExpress.XtraEditors.GroupControl()
        Me.leStateMast = New DevExpress.XtraEditors.LookUpEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.leCityMast = New DevExpress.XtraEditors.LookUpEdit()
        Me.LblcMobilenumber = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LblcPinCode = New DevExpress.XtraEditors.LabelControl()
        Me.LblcPermenantEmailId = New DevExpress.XtraEditors.LabelControl()
        Me.LblcPermenantTeleNo = New DevExpress.XtraEditors.LabelControl()
        Me.LblcPermenantState = New DevExpress.XtraEditors.LabelControl()
        Me.LblcPermenantCity = New DevExpress.XtraEditors.LabelControl()
        Me.LblcPermenantAddress = New DevExpress.XtraEditors.LabelControl()
        Me.LblcLastName = New DevExpress.XtraEditors.LabelControl()
        Me.LblcMiddleName = New DevExpress.XtraEditors.LabelControl()
        Me.LblcFirstName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAgentPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAgentMobile = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAgentTeleNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAgentLastName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAgentMiddleName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPermanentEmailid = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAgentAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAgentAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAgentAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAgentFirstName = New DevExpress.XtraEditors.TextEdit()
        Me.lblcAgentcode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAgentcode = New DevExpress.XtraEditors.TextEdit()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtCorrespondenceEmailId = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCorrespondencePinCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCorrespondenceAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCorrespondenceAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCorrespondenceAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAccountType = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBankAccount = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBankBranch = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBankName = New DevExpress.XtraEditors.TextEdit()
        Me.leRSMCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtRSMName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEmployeeZone = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEmployeeBranch = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtQualification = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSMName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEmployeeAddressProof = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPANNumber = New DevExpress.XtraEditors.TextEdit()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.leCorrState = New DevExpress.XtraEditors.LookUpEdit()
        Me.leCorrCity = New DevExpress.XtraEditors.LookUpEdit()
        Me.blcCorrespondencePinCode = New DevExpress.XtraEditors.LabelControl()
        Me.blcCorrespondenceEmail = New DevExpress.XtraEditors.LabelControl()
        Me.blcCorrespondenceState = New DevExpress.XtraEditors.LabelControl()
        Me.blcCorrespondenceCity = New DevExpress.XtraEditors.LabelControl()
        Me.blcCorrespondenceAddress = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.lblAccountType = New DevExpress.XtraEditors.LabelControl()
        Me.lblcBankAccount = New DevExpress.XtraEditors.LabelControl()
        Me.lblcBankBranch = New DevExpress.XtraEditors.LabelControl()
        Me.lblcBankName = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.dtxtDateofBirth = New DevExpress.XtraEditors.DateEdit()
        Me.dtxtIsueDate = New DevExpress.XtraEditors.DateEdit()
        Me.leSmCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.lblcIssueDate = New DevExpress.XtraEditors.LabelControl()
        Me.lblcZone = New DevExpress.XtraEditors.LabelControl()
        Me.lblcBranch = New DevExpress.XtraEditors.LabelControl()
        Me.lblDateofBirth = New DevExpress.XtraEditors.LabelControl()
        Me.lblcSMName = New DevExpress.XtraEditors.LabelControl()
        Me.lblcSMCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblcAddressProof = New DevExpress.XtraEditors.LabelControl()
        Me.lblcPANNumber = New DevExpress.XtraEditors.LabelControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgNORBENOAgentMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainmenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        CType(Me.GrpAgentMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpAgentMaster.SuspendLayout()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAgentPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAgentMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAgentTeleNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAgentLastName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAgentMiddleName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPermanentEmailid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAgentAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAgentAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAgentAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAgentFirstName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAgentcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorrespondenceEmailId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorrespondencePinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorrespondenceAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorrespondenceAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorrespondenceAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccountType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBankAccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBankBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leRSMCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRSMName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmployeeZone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmployeeBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtQualification.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSMName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmployeeAddressProof.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPANNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.leCorrState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCorrCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.dtxtDateofBirth.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtDateofBirth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtIsueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtIsueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leSmCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNORBENOAgentMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainmenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpAgentMaster
        '
        Me.GrpAgentMaster.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAgentMaster.Appearance.Options.UseFont = True
        Me.GrpAgentMaster.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAgentMaster.AppearanceCaption.Options.UseFont = True
        Me.GrpAgentMaster.Controls.Add(Me.leStateMast)
        Me.GrpAgentMaster.Controls.Add(Me.leCityMast)
        Me.GrpAgentMaster.Controls.Add(Me.LblcMobilenumber)
        Me.GrpAgentMaster.Controls.Add(Me.LblcPinCode)
        Me.GrpAgentMaster.Controls.Add(Me.LblcPermenantEmailId)
        Me.GrpAgentMaster.Controls.Add(Me.LblcPermenantTeleNo)
        Me.GrpAgentMaster.Controls.Add(Me.LblcPermenantState)
        Me.GrpAgentMaster.Controls.Add(Me.LblcPermenantCity)
        Me.GrpAgentMaster.Controls.Add(Me.LblcPermenantAddress)
        Me.GrpAgentMaster.Controls.Add(Me.LblcLastName)
        Me.GrpAgentMaster.Controls.Add(Me.LblcMiddleName)
        Me.GrpAgentMaster.Controls.Add(Me.LblcFirstName)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtAgentPinCode)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtAgentMobile)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtAgentTeleNo)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtAgentLastName)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtAgentMiddleName)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtPermanentEmailid)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtAgentAddress3)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtAgentAddress2)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtAgentAddress1)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtAgentFirstName)
        Me.GrpAgentMaster.Controls.Add(Me.lblcAgentcode)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtAgentcode)
        Me.GrpAgentMaster.Location = New System.Drawing.Point(3, 32)
        Me.GrpAgentMaster.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrpAgentMaster.Name = "GrpAgentMaster"
        Me.GrpAgentMaster.Size = New System.Drawing.Size(399, 305)
        Me.GrpAgentMaster.TabIndex = 0
        Me.GrpAgentMaster.Text = "Agent Details"
        '
        'leStateMast
        '
        Me.leStateMast.EnterMoveNextControl = True
        Me.leStateMast.Location = New System.Drawing.Point(120, 228)
        Me.leStateMast.Name = "leStateMast"
        Me.leStateMast.Properties.AutoHeight = False
        Me.leStateMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStateMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STATE_CODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STATE_DESCR", "Description", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leStateMast.Properties.DisplayMember = "STATE_DESCR"
        Me.leStateMast.Properties.MaxLength = 6
        Me.leStateMast.Properties.NullText = ""
        Me.leStateMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStateMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leStateMast.Size = New System.Drawing.Size(123, 23)
        Me.leStateMast.StyleController = Me.stccTextController
        Me.leStateMast.TabIndex = 20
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
        Me.leCityMast.Location = New System.Drawing.Point(120, 202)
        Me.leCityMast.Name = "leCityMast"
        Me.leCityMast.Properties.AutoHeight = False
        Me.leCityMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCityMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CITY_CODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CITY_DESCRIPTION", "Description", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leCityMast.Properties.DisplayMember = "CITY_DESCRIPTION"
        Me.leCityMast.Properties.MaxLength = 6
        Me.leCityMast.Properties.NullText = ""
        Me.leCityMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCityMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leCityMast.Size = New System.Drawing.Size(123, 23)
        Me.leCityMast.StyleController = Me.stccTextController
        Me.leCityMast.TabIndex = 18
        '
        'LblcMobilenumber
        '
        Me.LblcMobilenumber.Location = New System.Drawing.Point(248, 253)
        Me.LblcMobilenumber.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LblcMobilenumber.Name = "LblcMobilenumber"
        Me.LblcMobilenumber.Size = New System.Drawing.Size(43, 18)
        Me.LblcMobilenumber.StyleController = Me.stccLabelController
        Me.LblcMobilenumber.TabIndex = 9
        Me.LblcMobilenumber.Text = "Mobile"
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
        'LblcPinCode
        '
        Me.LblcPinCode.Location = New System.Drawing.Point(251, 203)
        Me.LblcPinCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LblcPinCode.Name = "LblcPinCode"
        Me.LblcPinCode.Size = New System.Drawing.Size(58, 18)
        Me.LblcPinCode.StyleController = Me.stccLabelController
        Me.LblcPinCode.TabIndex = 6
        Me.LblcPinCode.Text = "PIN Code"
        '
        'LblcPermenantEmailId
        '
        Me.LblcPermenantEmailId.Location = New System.Drawing.Point(16, 279)
        Me.LblcPermenantEmailId.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LblcPermenantEmailId.Name = "LblcPermenantEmailId"
        Me.LblcPermenantEmailId.Size = New System.Drawing.Size(38, 18)
        Me.LblcPermenantEmailId.StyleController = Me.stccLabelController
        Me.LblcPermenantEmailId.TabIndex = 10
        Me.LblcPermenantEmailId.Text = "E Mail"
        '
        'LblcPermenantTeleNo
        '
        Me.LblcPermenantTeleNo.Location = New System.Drawing.Point(16, 253)
        Me.LblcPermenantTeleNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LblcPermenantTeleNo.Name = "LblcPermenantTeleNo"
        Me.LblcPermenantTeleNo.Size = New System.Drawing.Size(58, 18)
        Me.LblcPermenantTeleNo.StyleController = Me.stccLabelController
        Me.LblcPermenantTeleNo.TabIndex = 8
        Me.LblcPermenantTeleNo.Text = "Telephone"
        '
        'LblcPermenantState
        '
        Me.LblcPermenantState.Location = New System.Drawing.Point(16, 228)
        Me.LblcPermenantState.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LblcPermenantState.Name = "LblcPermenantState"
        Me.LblcPermenantState.Size = New System.Drawing.Size(35, 18)
        Me.LblcPermenantState.StyleController = Me.stccLabelController
        Me.LblcPermenantState.TabIndex = 7
        Me.LblcPermenantState.Text = "State"
        '
        'LblcPermenantCity
        '
        Me.LblcPermenantCity.Location = New System.Drawing.Point(16, 203)
        Me.LblcPermenantCity.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LblcPermenantCity.Name = "LblcPermenantCity"
        Me.LblcPermenantCity.Size = New System.Drawing.Size(27, 18)
        Me.LblcPermenantCity.StyleController = Me.stccLabelController
        Me.LblcPermenantCity.TabIndex = 5
        Me.LblcPermenantCity.Text = "City"
        '
        'LblcPermenantAddress
        '
        Me.LblcPermenantAddress.Location = New System.Drawing.Point(16, 127)
        Me.LblcPermenantAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LblcPermenantAddress.Name = "LblcPermenantAddress"
        Me.LblcPermenantAddress.Size = New System.Drawing.Size(51, 18)
        Me.LblcPermenantAddress.StyleController = Me.stccLabelController
        Me.LblcPermenantAddress.TabIndex = 4
        Me.LblcPermenantAddress.Text = "Address"
        '
        'LblcLastName
        '
        Me.LblcLastName.Location = New System.Drawing.Point(16, 103)
        Me.LblcLastName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LblcLastName.Name = "LblcLastName"
        Me.LblcLastName.Size = New System.Drawing.Size(71, 18)
        Me.LblcLastName.StyleController = Me.stccLabelController
        Me.LblcLastName.TabIndex = 3
        Me.LblcLastName.Text = "Last Name"
        '
        'LblcMiddleName
        '
        Me.LblcMiddleName.Location = New System.Drawing.Point(16, 78)
        Me.LblcMiddleName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LblcMiddleName.Name = "LblcMiddleName"
        Me.LblcMiddleName.Size = New System.Drawing.Size(86, 18)
        Me.LblcMiddleName.StyleController = Me.stccLabelController
        Me.LblcMiddleName.TabIndex = 2
        Me.LblcMiddleName.Text = "Middle Name"
        '
        'LblcFirstName
        '
        Me.LblcFirstName.Location = New System.Drawing.Point(16, 54)
        Me.LblcFirstName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LblcFirstName.Name = "LblcFirstName"
        Me.LblcFirstName.Size = New System.Drawing.Size(74, 18)
        Me.LblcFirstName.StyleController = Me.stccLabelController
        Me.LblcFirstName.TabIndex = 1
        Me.LblcFirstName.Text = "First Name"
        '
        'ctxtAgentPinCode
        '
        Me.ctxtAgentPinCode.EnterMoveNextControl = True
        Me.ctxtAgentPinCode.Location = New System.Drawing.Point(319, 202)
        Me.ctxtAgentPinCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtAgentPinCode.Name = "ctxtAgentPinCode"
        Me.ctxtAgentPinCode.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtAgentPinCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtAgentPinCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtAgentPinCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtAgentPinCode.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ctxtAgentPinCode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtAgentPinCode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ctxtAgentPinCode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtAgentPinCode.Properties.AutoHeight = False
        Me.ctxtAgentPinCode.Properties.Mask.EditMask = "\d{1,6}"
        Me.ctxtAgentPinCode.Properties.Mask.IgnoreMaskBlank = True
        Me.ctxtAgentPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtAgentPinCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtAgentPinCode.Properties.MaxLength = 6
        Me.ctxtAgentPinCode.Size = New System.Drawing.Size(73, 23)
        Me.ctxtAgentPinCode.StyleController = Me.stccTextController
        Me.ctxtAgentPinCode.TabIndex = 19
        '
        'ctxtAgentMobile
        '
        Me.ctxtAgentMobile.EditValue = ""
        Me.ctxtAgentMobile.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtAgentMobile, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtAgentMobile, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtAgentMobile.Location = New System.Drawing.Point(297, 253)
        Me.ctxtAgentMobile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAgentMobile.Name = "ctxtAgentMobile"
        Me.ctxtAgentMobile.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtAgentMobile.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtAgentMobile.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtAgentMobile.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtAgentMobile.Properties.AutoHeight = False
        Me.ctxtAgentMobile.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtAgentMobile.Properties.Mask.EditMask = "\d{10}"
        Me.ctxtAgentMobile.Properties.Mask.IgnoreMaskBlank = True
        Me.ctxtAgentMobile.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtAgentMobile.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtAgentMobile.Properties.MaxLength = 10
        Me.ctxtAgentMobile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtAgentMobile.Size = New System.Drawing.Size(95, 23)
        Me.ctxtAgentMobile.StyleController = Me.stccTextController
        Me.ctxtAgentMobile.TabIndex = 22
        '
        'ctxtAgentTeleNo
        '
        Me.ctxtAgentTeleNo.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtAgentTeleNo, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtAgentTeleNo, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtAgentTeleNo.Location = New System.Drawing.Point(120, 253)
        Me.ctxtAgentTeleNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAgentTeleNo.Name = "ctxtAgentTeleNo"
        Me.ctxtAgentTeleNo.Properties.AutoHeight = False
        Me.ctxtAgentTeleNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAgentTeleNo.Properties.MaxLength = 20
        Me.ctxtAgentTeleNo.Size = New System.Drawing.Size(123, 23)
        Me.ctxtAgentTeleNo.StyleController = Me.stccTextController
        Me.ctxtAgentTeleNo.TabIndex = 21
        '
        'ctxtAgentLastName
        '
        Me.ctxtAgentLastName.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtAgentLastName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtAgentLastName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtAgentLastName.Location = New System.Drawing.Point(120, 102)
        Me.ctxtAgentLastName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAgentLastName.Name = "ctxtAgentLastName"
        Me.ctxtAgentLastName.Properties.AutoHeight = False
        Me.ctxtAgentLastName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAgentLastName.Properties.MaxLength = 50
        Me.ctxtAgentLastName.Size = New System.Drawing.Size(272, 23)
        Me.ctxtAgentLastName.StyleController = Me.stccTextController
        Me.ctxtAgentLastName.TabIndex = 14
        '
        'ctxtAgentMiddleName
        '
        Me.ctxtAgentMiddleName.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtAgentMiddleName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtAgentMiddleName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtAgentMiddleName.Location = New System.Drawing.Point(120, 77)
        Me.ctxtAgentMiddleName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAgentMiddleName.Name = "ctxtAgentMiddleName"
        Me.ctxtAgentMiddleName.Properties.AutoHeight = False
        Me.ctxtAgentMiddleName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAgentMiddleName.Properties.MaxLength = 50
        Me.ctxtAgentMiddleName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtAgentMiddleName.Size = New System.Drawing.Size(272, 23)
        Me.ctxtAgentMiddleName.StyleController = Me.stccTextController
        Me.ctxtAgentMiddleName.TabIndex = 13
        '
        'ctxtPermanentEmailid
        '
        Me.ctxtPermanentEmailid.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtPermanentEmailid, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtPermanentEmailid, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtPermanentEmailid.Location = New System.Drawing.Point(120, 278)
        Me.ctxtPermanentEmailid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtPermanentEmailid.Name = "ctxtPermanentEmailid"
        Me.ctxtPermanentEmailid.Properties.AutoHeight = False
        Me.ctxtPermanentEmailid.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtPermanentEmailid.Properties.MaxLength = 80
        Me.ctxtPermanentEmailid.Size = New System.Drawing.Size(272, 23)
        Me.ctxtPermanentEmailid.StyleController = Me.stccTextController
        Me.ctxtPermanentEmailid.TabIndex = 23
        '
        'ctxtAgentAddress3
        '
        Me.ctxtAgentAddress3.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtAgentAddress3, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtAgentAddress3, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtAgentAddress3.Location = New System.Drawing.Point(120, 177)
        Me.ctxtAgentAddress3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAgentAddress3.Name = "ctxtAgentAddress3"
        Me.ctxtAgentAddress3.Properties.AutoHeight = False
        Me.ctxtAgentAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAgentAddress3.Properties.MaxLength = 50
        Me.ctxtAgentAddress3.Size = New System.Drawing.Size(272, 23)
        Me.ctxtAgentAddress3.StyleController = Me.stccTextController
        Me.ctxtAgentAddress3.TabIndex = 17
        '
        'ctxtAgentAddress2
        '
        Me.ctxtAgentAddress2.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtAgentAddress2, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtAgentAddress2, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtAgentAddress2.Location = New System.Drawing.Point(120, 152)
        Me.ctxtAgentAddress2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAgentAddress2.Name = "ctxtAgentAddress2"
        Me.ctxtAgentAddress2.Properties.AutoHeight = False
        Me.ctxtAgentAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAgentAddress2.Properties.MaxLength = 50
        Me.ctxtAgentAddress2.Size = New System.Drawing.Size(272, 23)
        Me.ctxtAgentAddress2.StyleController = Me.stccTextController
        Me.ctxtAgentAddress2.TabIndex = 16
        '
        'ctxtAgentAddress1
        '
        Me.ctxtAgentAddress1.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtAgentAddress1, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtAgentAddress1, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtAgentAddress1.Location = New System.Drawing.Point(120, 127)
        Me.ctxtAgentAddress1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAgentAddress1.Name = "ctxtAgentAddress1"
        Me.ctxtAgentAddress1.Properties.AutoHeight = False
        Me.ctxtAgentAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAgentAddress1.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAgentAddress1.Properties.MaxLength = 50
        Me.ctxtAgentAddress1.Size = New System.Drawing.Size(272, 23)
        Me.ctxtAgentAddress1.StyleController = Me.stccTextController
        Me.ctxtAgentAddress1.TabIndex = 15
        '
        'ctxtAgentFirstName
        '
        Me.ctxtAgentFirstName.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtAgentFirstName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtAgentFirstName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtAgentFirstName.Location = New System.Drawing.Point(120, 52)
        Me.ctxtAgentFirstName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAgentFirstName.Name = "ctxtAgentFirstName"
        Me.ctxtAgentFirstName.Properties.AutoHeight = False
        Me.ctxtAgentFirstName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAgentFirstName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAgentFirstName.Properties.MaxLength = 50
        Me.ctxtAgentFirstName.Size = New System.Drawing.Size(272, 23)
        Me.ctxtAgentFirstName.StyleController = Me.stccTextController
        Me.ctxtAgentFirstName.TabIndex = 12
        Me.ctxtAgentFirstName.Tag = "First Name"
        '
        'lblcAgentcode
        '
        Me.lblcAgentcode.Location = New System.Drawing.Point(16, 28)
        Me.lblcAgentcode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblcAgentcode.Name = "lblcAgentcode"
        Me.lblcAgentcode.Size = New System.Drawing.Size(74, 18)
        Me.lblcAgentcode.StyleController = Me.stccLabelController
        Me.lblcAgentcode.TabIndex = 0
        Me.lblcAgentcode.Text = "Agent Code"
        '
        'ctxtAgentcode
        '
        Me.ctxtAgentcode.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtAgentcode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtAgentcode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtAgentcode.Location = New System.Drawing.Point(120, 27)
        Me.ctxtAgentcode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAgentcode.Name = "ctxtAgentcode"
        Me.ctxtAgentcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAgentcode.Properties.Appearance.Options.UseFont = True
        Me.ctxtAgentcode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAgentcode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtAgentcode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAgentcode.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtAgentcode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAgentcode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtAgentcode.Properties.AutoHeight = False
        Me.ctxtAgentcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAgentcode.Properties.MaxLength = 6
        Me.ctxtAgentcode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ctxtAgentcode.Size = New System.Drawing.Size(84, 23)
        Me.ctxtAgentcode.StyleController = Me.stccTextController
        Me.ctxtAgentcode.TabIndex = 11
        Me.ctxtAgentcode.ToolTip = "Tool Tip Message"
        Me.ctxtAgentcode.ToolTipController = Me.ToolTipController
        '
        'ToolTipController
        '
        Me.ToolTipController.InitialDelay = 1
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(197, -2)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(211, 25)
        Me.DNFillDisplay.TabIndex = 179
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "Agent {0} of {1}"
        '
        'ctxtCorrespondenceEmailId
        '
        Me.ctxtCorrespondenceEmailId.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtCorrespondenceEmailId, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtCorrespondenceEmailId, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtCorrespondenceEmailId.Location = New System.Drawing.Point(120, 155)
        Me.ctxtCorrespondenceEmailId.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtCorrespondenceEmailId.Name = "ctxtCorrespondenceEmailId"
        Me.ctxtCorrespondenceEmailId.Properties.AutoHeight = False
        Me.ctxtCorrespondenceEmailId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtCorrespondenceEmailId.Properties.MaxLength = 80
        Me.ctxtCorrespondenceEmailId.Size = New System.Drawing.Size(272, 23)
        Me.ctxtCorrespondenceEmailId.StyleController = Me.stccTextController
        Me.ctxtCorrespondenceEmailId.TabIndex = 11
        '
        'ctxtCorrespondencePinCode
        '
        Me.ctxtCorrespondencePinCode.EditValue = ""
        Me.ctxtCorrespondencePinCode.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtCorrespondencePinCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtCorrespondencePinCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtCorrespondencePinCode.Location = New System.Drawing.Point(319, 106)
        Me.ctxtCorrespondencePinCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtCorrespondencePinCode.Name = "ctxtCorrespondencePinCode"
        Me.ctxtCorrespondencePinCode.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtCorrespondencePinCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtCorrespondencePinCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtCorrespondencePinCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtCorrespondencePinCode.Properties.AutoHeight = False
        Me.ctxtCorrespondencePinCode.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtCorrespondencePinCode.Properties.Mask.EditMask = "\d{1,6}"
        Me.ctxtCorrespondencePinCode.Properties.Mask.IgnoreMaskBlank = True
        Me.ctxtCorrespondencePinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtCorrespondencePinCode.Properties.Mask.PlaceHolder = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ctxtCorrespondencePinCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtCorrespondencePinCode.Properties.MaxLength = 6
        Me.ctxtCorrespondencePinCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtCorrespondencePinCode.Size = New System.Drawing.Size(73, 23)
        Me.ctxtCorrespondencePinCode.StyleController = Me.stccTextController
        Me.ctxtCorrespondencePinCode.TabIndex = 9
        '
        'ctxtCorrespondenceAddress3
        '
        Me.ctxtCorrespondenceAddress3.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtCorrespondenceAddress3, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtCorrespondenceAddress3, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtCorrespondenceAddress3.Location = New System.Drawing.Point(120, 80)
        Me.ctxtCorrespondenceAddress3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtCorrespondenceAddress3.Name = "ctxtCorrespondenceAddress3"
        Me.ctxtCorrespondenceAddress3.Properties.AutoHeight = False
        Me.ctxtCorrespondenceAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCorrespondenceAddress3.Properties.MaxLength = 30
        Me.ctxtCorrespondenceAddress3.Size = New System.Drawing.Size(272, 23)
        Me.ctxtCorrespondenceAddress3.StyleController = Me.stccTextController
        Me.ctxtCorrespondenceAddress3.TabIndex = 7
        '
        'ctxtCorrespondenceAddress2
        '
        Me.ctxtCorrespondenceAddress2.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtCorrespondenceAddress2, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtCorrespondenceAddress2, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtCorrespondenceAddress2.Location = New System.Drawing.Point(120, 54)
        Me.ctxtCorrespondenceAddress2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtCorrespondenceAddress2.Name = "ctxtCorrespondenceAddress2"
        Me.ctxtCorrespondenceAddress2.Properties.AutoHeight = False
        Me.ctxtCorrespondenceAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCorrespondenceAddress2.Properties.MaxLength = 30
        Me.ctxtCorrespondenceAddress2.Size = New System.Drawing.Size(272, 23)
        Me.ctxtCorrespondenceAddress2.StyleController = Me.stccTextController
        Me.ctxtCorrespondenceAddress2.TabIndex = 6
        '
        'ctxtCorrespondenceAddress1
        '
        Me.ctxtCorrespondenceAddress1.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtCorrespondenceAddress1, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtCorrespondenceAddress1, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtCorrespondenceAddress1.Location = New System.Drawing.Point(120, 29)
        Me.ctxtCorrespondenceAddress1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtCorrespondenceAddress1.Name = "ctxtCorrespondenceAddress1"
        Me.ctxtCorrespondenceAddress1.Properties.AutoHeight = False
        Me.ctxtCorrespondenceAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCorrespondenceAddress1.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtCorrespondenceAddress1.Properties.MaxLength = 30
        Me.ctxtCorrespondenceAddress1.Size = New System.Drawing.Size(272, 23)
        Me.ctxtCorrespondenceAddress1.StyleController = Me.stccTextController
        Me.ctxtCorrespondenceAddress1.TabIndex = 5
        '
        'ctxtAccountType
        '
        Me.ctxtAccountType.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtAccountType, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtAccountType, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtAccountType.Location = New System.Drawing.Point(129, 118)
        Me.ctxtAccountType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAccountType.Name = "ctxtAccountType"
        Me.ctxtAccountType.Properties.AutoHeight = False
        Me.ctxtAccountType.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAccountType.Properties.MaxLength = 10
        Me.ctxtAccountType.Size = New System.Drawing.Size(197, 23)
        Me.ctxtAccountType.StyleController = Me.stccTextController
        Me.ctxtAccountType.TabIndex = 7
        '
        'ctxtBankAccount
        '
        Me.ctxtBankAccount.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtBankAccount, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtBankAccount, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtBankAccount.Location = New System.Drawing.Point(129, 90)
        Me.ctxtBankAccount.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtBankAccount.Name = "ctxtBankAccount"
        Me.ctxtBankAccount.Properties.AutoHeight = False
        Me.ctxtBankAccount.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBankAccount.Properties.MaxLength = 16
        Me.ctxtBankAccount.Size = New System.Drawing.Size(197, 23)
        Me.ctxtBankAccount.StyleController = Me.stccTextController
        Me.ctxtBankAccount.TabIndex = 6
        '
        'ctxtBankBranch
        '
        Me.ctxtBankBranch.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtBankBranch, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtBankBranch, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtBankBranch.Location = New System.Drawing.Point(129, 62)
        Me.ctxtBankBranch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtBankBranch.Name = "ctxtBankBranch"
        Me.ctxtBankBranch.Properties.AutoHeight = False
        Me.ctxtBankBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBankBranch.Properties.MaxLength = 50
        Me.ctxtBankBranch.Size = New System.Drawing.Size(197, 23)
        Me.ctxtBankBranch.StyleController = Me.stccTextController
        Me.ctxtBankBranch.TabIndex = 5
        '
        'ctxtBankName
        '
        Me.ctxtBankName.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtBankName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtBankName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtBankName.Location = New System.Drawing.Point(129, 33)
        Me.ctxtBankName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtBankName.Name = "ctxtBankName"
        Me.ctxtBankName.Properties.AutoHeight = False
        Me.ctxtBankName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBankName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtBankName.Properties.MaxLength = 50
        Me.ctxtBankName.Size = New System.Drawing.Size(272, 23)
        Me.ctxtBankName.StyleController = Me.stccTextController
        Me.ctxtBankName.TabIndex = 4
        '
        'leRSMCode
        '
        Me.leRSMCode.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.leRSMCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.leRSMCode, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leRSMCode.Location = New System.Drawing.Point(129, 278)
        Me.leRSMCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leRSMCode.Name = "leRSMCode"
        Me.leRSMCode.Properties.AutoHeight = False
        Me.leRSMCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leRSMCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SM_CODE", "Code", 150, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SM_NAME", "RSM Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leRSMCode.Properties.DisplayMember = "SM_CODE"
        Me.leRSMCode.Properties.NullText = ""
        Me.leRSMCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leRSMCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leRSMCode.Size = New System.Drawing.Size(116, 23)
        Me.leRSMCode.StyleController = Me.stccTextController
        Me.leRSMCode.TabIndex = 20
        '
        'ctxtRSMName
        '
        Me.ctxtRSMName.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtRSMName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtRSMName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtRSMName.Location = New System.Drawing.Point(129, 307)
        Me.ctxtRSMName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtRSMName.Name = "ctxtRSMName"
        Me.ctxtRSMName.Properties.AutoHeight = False
        Me.ctxtRSMName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRSMName.Properties.MaxLength = 15
        Me.ctxtRSMName.Size = New System.Drawing.Size(272, 23)
        Me.ctxtRSMName.StyleController = Me.stccTextController
        Me.ctxtRSMName.TabIndex = 21
        '
        'ctxtEmployeeZone
        '
        Me.ctxtEmployeeZone.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtEmployeeZone, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtEmployeeZone, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtEmployeeZone.Location = New System.Drawing.Point(129, 196)
        Me.ctxtEmployeeZone.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtEmployeeZone.Name = "ctxtEmployeeZone"
        Me.ctxtEmployeeZone.Properties.AutoHeight = False
        Me.ctxtEmployeeZone.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtEmployeeZone.Properties.MaxLength = 15
        Me.ctxtEmployeeZone.Size = New System.Drawing.Size(272, 23)
        Me.ctxtEmployeeZone.StyleController = Me.stccTextController
        Me.ctxtEmployeeZone.TabIndex = 17
        '
        'ctxtEmployeeBranch
        '
        Me.ctxtEmployeeBranch.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtEmployeeBranch, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtEmployeeBranch, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtEmployeeBranch.Location = New System.Drawing.Point(129, 168)
        Me.ctxtEmployeeBranch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtEmployeeBranch.Name = "ctxtEmployeeBranch"
        Me.ctxtEmployeeBranch.Properties.AutoHeight = False
        Me.ctxtEmployeeBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtEmployeeBranch.Properties.MaxLength = 15
        Me.ctxtEmployeeBranch.Size = New System.Drawing.Size(272, 23)
        Me.ctxtEmployeeBranch.StyleController = Me.stccTextController
        Me.ctxtEmployeeBranch.TabIndex = 16
        '
        'ctxtQualification
        '
        Me.ctxtQualification.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtQualification, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtQualification, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtQualification.Location = New System.Drawing.Point(129, 140)
        Me.ctxtQualification.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtQualification.Name = "ctxtQualification"
        Me.ctxtQualification.Properties.AutoHeight = False
        Me.ctxtQualification.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtQualification.Properties.MaxLength = 15
        Me.ctxtQualification.Size = New System.Drawing.Size(130, 23)
        Me.ctxtQualification.StyleController = Me.stccTextController
        Me.ctxtQualification.TabIndex = 15
        '
        'ctxtSMName
        '
        Me.ctxtSMName.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtSMName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtSMName, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtSMName.Location = New System.Drawing.Point(129, 112)
        Me.ctxtSMName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtSMName.Name = "ctxtSMName"
        Me.ctxtSMName.Properties.AutoHeight = False
        Me.ctxtSMName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSMName.Properties.MaxLength = 15
        Me.ctxtSMName.Size = New System.Drawing.Size(272, 23)
        Me.ctxtSMName.StyleController = Me.stccTextController
        Me.ctxtSMName.TabIndex = 14
        '
        'ctxtEmployeeAddressProof
        '
        Me.ctxtEmployeeAddressProof.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtEmployeeAddressProof, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtEmployeeAddressProof, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtEmployeeAddressProof.Location = New System.Drawing.Point(129, 57)
        Me.ctxtEmployeeAddressProof.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtEmployeeAddressProof.Name = "ctxtEmployeeAddressProof"
        Me.ctxtEmployeeAddressProof.Properties.AutoHeight = False
        Me.ctxtEmployeeAddressProof.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtEmployeeAddressProof.Properties.MaxLength = 30
        Me.ctxtEmployeeAddressProof.Size = New System.Drawing.Size(272, 23)
        Me.ctxtEmployeeAddressProof.StyleController = Me.stccTextController
        Me.ctxtEmployeeAddressProof.TabIndex = 12
        '
        'ctxtPANNumber
        '
        Me.ctxtPANNumber.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.ctxtPANNumber, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.ctxtPANNumber, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.ctxtPANNumber.Location = New System.Drawing.Point(129, 30)
        Me.ctxtPANNumber.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtPANNumber.Name = "ctxtPANNumber"
        Me.ctxtPANNumber.Properties.AutoHeight = False
        Me.ctxtPANNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPANNumber.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPANNumber.Properties.MaxLength = 10
        Me.ctxtPANNumber.Size = New System.Drawing.Size(130, 23)
        Me.ctxtPANNumber.StyleController = Me.stccTextController
        Me.ctxtPANNumber.TabIndex = 11
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Size = New System.Drawing.Size(0, 0)
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.leCorrState)
        Me.GroupControl1.Controls.Add(Me.leCorrCity)
        Me.GroupControl1.Controls.Add(Me.blcCorrespondencePinCode)
        Me.GroupControl1.Controls.Add(Me.blcCorrespondenceEmail)
        Me.GroupControl1.Controls.Add(Me.blcCorrespondenceState)
        Me.GroupControl1.Controls.Add(Me.blcCorrespondenceCity)
        Me.GroupControl1.Controls.Add(Me.blcCorrespondenceAddress)
        Me.GroupControl1.Controls.Add(Me.ctxtCorrespondenceEmailId)
        Me.GroupControl1.Controls.Add(Me.ctxtCorrespondencePinCode)
        Me.GroupControl1.Controls.Add(Me.ctxtCorrespondenceAddress3)
        Me.GroupControl1.Controls.Add(Me.ctxtCorrespondenceAddress2)
        Me.GroupControl1.Controls.Add(Me.ctxtCorrespondenceAddress1)
        Me.GroupControl1.Location = New System.Drawing.Point(3, 340)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(399, 183)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Correspondence Address"
        '
        'leCorrState
        '
        Me.leCorrState.EnterMoveNextControl = True
        Me.leCorrState.Location = New System.Drawing.Point(120, 130)
        Me.leCorrState.Name = "leCorrState"
        Me.leCorrState.Properties.AutoHeight = False
        Me.leCorrState.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCorrState.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STATE_CODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STATE_DESCR", "Description", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leCorrState.Properties.DisplayMember = "STATE_DESCR"
        Me.leCorrState.Properties.MaxLength = 6
        Me.leCorrState.Properties.NullText = ""
        Me.leCorrState.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCorrState.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leCorrState.Size = New System.Drawing.Size(123, 23)
        Me.leCorrState.StyleController = Me.stccTextController
        Me.leCorrState.TabIndex = 10
        '
        'leCorrCity
        '
        Me.leCorrCity.EnterMoveNextControl = True
        Me.leCorrCity.Location = New System.Drawing.Point(120, 105)
        Me.leCorrCity.Name = "leCorrCity"
        Me.leCorrCity.Properties.AutoHeight = False
        Me.leCorrCity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCorrCity.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CITY_CODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CITY_DESCRIPTION", "Description", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leCorrCity.Properties.DisplayMember = "CITY_DESCRIPTION"
        Me.leCorrCity.Properties.MaxLength = 6
        Me.leCorrCity.Properties.NullText = ""
        Me.leCorrCity.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCorrCity.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leCorrCity.Size = New System.Drawing.Size(123, 23)
        Me.leCorrCity.StyleController = Me.stccTextController
        Me.leCorrCity.TabIndex = 8
        '
        'blcCorrespondencePinCode
        '
        Me.blcCorrespondencePinCode.Location = New System.Drawing.Point(251, 110)
        Me.blcCorrespondencePinCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.blcCorrespondencePinCode.Name = "blcCorrespondencePinCode"
        Me.blcCorrespondencePinCode.Size = New System.Drawing.Size(58, 18)
        Me.blcCorrespondencePinCode.StyleController = Me.stccLabelController
        Me.blcCorrespondencePinCode.TabIndex = 2
        Me.blcCorrespondencePinCode.Text = "PIN Code"
        '
        'blcCorrespondenceEmail
        '
        Me.blcCorrespondenceEmail.Location = New System.Drawing.Point(16, 159)
        Me.blcCorrespondenceEmail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.blcCorrespondenceEmail.Name = "blcCorrespondenceEmail"
        Me.blcCorrespondenceEmail.Size = New System.Drawing.Size(38, 18)
        Me.blcCorrespondenceEmail.StyleController = Me.stccLabelController
        Me.blcCorrespondenceEmail.TabIndex = 4
        Me.blcCorrespondenceEmail.Text = "E Mail"
        '
        'blcCorrespondenceState
        '
        Me.blcCorrespondenceState.Location = New System.Drawing.Point(16, 134)
        Me.blcCorrespondenceState.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.blcCorrespondenceState.Name = "blcCorrespondenceState"
        Me.blcCorrespondenceState.Size = New System.Drawing.Size(35, 18)
        Me.blcCorrespondenceState.StyleController = Me.stccLabelController
        Me.blcCorrespondenceState.TabIndex = 3
        Me.blcCorrespondenceState.Text = "State"
        '
        'blcCorrespondenceCity
        '
        Me.blcCorrespondenceCity.Location = New System.Drawing.Point(16, 110)
        Me.blcCorrespondenceCity.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.blcCorrespondenceCity.Name = "blcCorrespondenceCity"
        Me.blcCorrespondenceCity.Size = New System.Drawing.Size(27, 18)
        Me.blcCorrespondenceCity.StyleController = Me.stccLabelController
        Me.blcCorrespondenceCity.TabIndex = 1
        Me.blcCorrespondenceCity.Text = "City"
        '
        'blcCorrespondenceAddress
        '
        Me.blcCorrespondenceAddress.Location = New System.Drawing.Point(16, 33)
        Me.blcCorrespondenceAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.blcCorrespondenceAddress.Name = "blcCorrespondenceAddress"
        Me.blcCorrespondenceAddress.Size = New System.Drawing.Size(51, 18)
        Me.blcCorrespondenceAddress.StyleController = Me.stccLabelController
        Me.blcCorrespondenceAddress.TabIndex = 0
        Me.blcCorrespondenceAddress.Text = "Address"
        '
        'GroupControl2
        '
        Me.GroupControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.Appearance.Options.UseFont = True
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.DNFillDisplay)
        Me.GroupControl2.Controls.Add(Me.lblAccountType)
        Me.GroupControl2.Controls.Add(Me.lblcBankAccount)
        Me.GroupControl2.Controls.Add(Me.lblcBankBranch)
        Me.GroupControl2.Controls.Add(Me.lblcBankName)
        Me.GroupControl2.Controls.Add(Me.ctxtAccountType)
        Me.GroupControl2.Controls.Add(Me.ctxtBankAccount)
        Me.GroupControl2.Controls.Add(Me.ctxtBankBranch)
        Me.GroupControl2.Controls.Add(Me.ctxtBankName)
        Me.GroupControl2.Location = New System.Drawing.Point(406, 32)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(407, 153)
        Me.GroupControl2.TabIndex = 2
        Me.GroupControl2.Text = "Bank Details"
        '
        'lblAccountType
        '
        Me.lblAccountType.Location = New System.Drawing.Point(17, 118)
        Me.lblAccountType.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblAccountType.Name = "lblAccountType"
        Me.lblAccountType.Size = New System.Drawing.Size(59, 18)
        Me.lblAccountType.StyleController = Me.stccLabelController
        Me.lblAccountType.TabIndex = 3
        Me.lblAccountType.Text = "A/c Type"
        '
        'lblcBankAccount
        '
        Me.lblcBankAccount.Location = New System.Drawing.Point(17, 91)
        Me.lblcBankAccount.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblcBankAccount.Name = "lblcBankAccount"
        Me.lblcBankAccount.Size = New System.Drawing.Size(63, 18)
        Me.lblcBankAccount.StyleController = Me.stccLabelController
        Me.lblcBankAccount.TabIndex = 2
        Me.lblcBankAccount.Text = "Bank A/c"
        '
        'lblcBankBranch
        '
        Me.lblcBankBranch.Location = New System.Drawing.Point(17, 62)
        Me.lblcBankBranch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblcBankBranch.Name = "lblcBankBranch"
        Me.lblcBankBranch.Size = New System.Drawing.Size(87, 18)
        Me.lblcBankBranch.StyleController = Me.stccLabelController
        Me.lblcBankBranch.TabIndex = 1
        Me.lblcBankBranch.Text = "Bank  Branch"
        '
        'lblcBankName
        '
        Me.lblcBankName.Location = New System.Drawing.Point(17, 33)
        Me.lblcBankName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblcBankName.Name = "lblcBankName"
        Me.lblcBankName.Size = New System.Drawing.Size(78, 18)
        Me.lblcBankName.StyleController = Me.stccLabelController
        Me.lblcBankName.TabIndex = 0
        Me.lblcBankName.Text = "Bank Name"
        '
        'GroupControl3
        '
        Me.GroupControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.Appearance.Options.UseFont = True
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.dtxtDateofBirth)
        Me.GroupControl3.Controls.Add(Me.dtxtIsueDate)
        Me.GroupControl3.Controls.Add(Me.leSmCode)
        Me.GroupControl3.Controls.Add(Me.LabelControl15)
        Me.GroupControl3.Controls.Add(Me.LabelControl14)
        Me.GroupControl3.Controls.Add(Me.LabelControl13)
        Me.GroupControl3.Controls.Add(Me.lblcIssueDate)
        Me.GroupControl3.Controls.Add(Me.lblcZone)
        Me.GroupControl3.Controls.Add(Me.lblcBranch)
        Me.GroupControl3.Controls.Add(Me.lblDateofBirth)
        Me.GroupControl3.Controls.Add(Me.lblcSMName)
        Me.GroupControl3.Controls.Add(Me.lblcSMCode)
        Me.GroupControl3.Controls.Add(Me.lblcAddressProof)
        Me.GroupControl3.Controls.Add(Me.lblcPANNumber)
        Me.GroupControl3.Controls.Add(Me.leRSMCode)
        Me.GroupControl3.Controls.Add(Me.ctxtRSMName)
        Me.GroupControl3.Controls.Add(Me.ctxtEmployeeZone)
        Me.GroupControl3.Controls.Add(Me.ctxtEmployeeBranch)
        Me.GroupControl3.Controls.Add(Me.ctxtQualification)
        Me.GroupControl3.Controls.Add(Me.ctxtSMName)
        Me.GroupControl3.Controls.Add(Me.ctxtEmployeeAddressProof)
        Me.GroupControl3.Controls.Add(Me.ctxtPANNumber)
        Me.GroupControl3.Location = New System.Drawing.Point(406, 188)
        Me.GroupControl3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(407, 335)
        Me.GroupControl3.TabIndex = 3
        Me.GroupControl3.Text = "Agent Employee Details"
        '
        'dtxtDateofBirth
        '
        Me.dtxtDateofBirth.AllowDrop = True
        Me.dtxtDateofBirth.EditValue = New Date(CType(0, Long))
        Me.dtxtDateofBirth.EnterMoveNextControl = True
        Me.dtxtDateofBirth.Location = New System.Drawing.Point(129, 251)
        Me.dtxtDateofBirth.Name = "dtxtDateofBirth"
        Me.dtxtDateofBirth.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtDateofBirth.Properties.Appearance.Options.UseFont = True
        Me.dtxtDateofBirth.Properties.AutoHeight = False
        Me.dtxtDateofBirth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtDateofBirth.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtDateofBirth.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDateofBirth.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtDateofBirth.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDateofBirth.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtxtDateofBirth.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtDateofBirth.Properties.NullDate = ""
        Me.dtxtDateofBirth.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtDateofBirth.Size = New System.Drawing.Size(116, 23)
        Me.dtxtDateofBirth.StyleController = Me.stccTextController
        Me.dtxtDateofBirth.TabIndex = 19
        '
        'dtxtIsueDate
        '
        Me.dtxtIsueDate.AllowDrop = True
        Me.dtxtIsueDate.EditValue = New Date(CType(0, Long))
        Me.dtxtIsueDate.EnterMoveNextControl = True
        Me.dtxtIsueDate.Location = New System.Drawing.Point(129, 223)
        Me.dtxtIsueDate.Name = "dtxtIsueDate"
        Me.dtxtIsueDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtIsueDate.Properties.Appearance.Options.UseFont = True
        Me.dtxtIsueDate.Properties.AutoHeight = False
        Me.dtxtIsueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtIsueDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtIsueDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtIsueDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtIsueDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtIsueDate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtxtIsueDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtIsueDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtIsueDate.Size = New System.Drawing.Size(116, 23)
        Me.dtxtIsueDate.StyleController = Me.stccTextController
        Me.dtxtIsueDate.TabIndex = 18
        '
        'leSmCode
        '
        Me.leSmCode.EnterMoveNextControl = True
        Me.leSmCode.Location = New System.Drawing.Point(129, 84)
        Me.leSmCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leSmCode.Name = "leSmCode"
        Me.leSmCode.Properties.AutoHeight = False
        Me.leSmCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSmCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("EMP_CODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("EMP_NAME", "Name", 300, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.leSmCode.Properties.DisplayMember = "EMP_CODE"
        Me.leSmCode.Properties.NullText = ""
        Me.leSmCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leSmCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leSmCode.Size = New System.Drawing.Size(130, 23)
        Me.leSmCode.StyleController = Me.stccTextController
        Me.leSmCode.TabIndex = 13
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(17, 307)
        Me.LabelControl15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(73, 18)
        Me.LabelControl15.StyleController = Me.stccLabelController
        Me.LabelControl15.TabIndex = 10
        Me.LabelControl15.Text = "RSM Name"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(17, 282)
        Me.LabelControl14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(66, 18)
        Me.LabelControl14.StyleController = Me.stccLabelController
        Me.LabelControl14.TabIndex = 9
        Me.LabelControl14.Text = "RSM Code"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(17, 254)
        Me.LabelControl13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(84, 18)
        Me.LabelControl13.StyleController = Me.stccLabelController
        Me.LabelControl13.TabIndex = 8
        Me.LabelControl13.Text = "Date of Birth"
        '
        'lblcIssueDate
        '
        Me.lblcIssueDate.Location = New System.Drawing.Point(17, 224)
        Me.lblcIssueDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblcIssueDate.Name = "lblcIssueDate"
        Me.lblcIssueDate.Size = New System.Drawing.Size(71, 18)
        Me.lblcIssueDate.StyleController = Me.stccLabelController
        Me.lblcIssueDate.TabIndex = 7
        Me.lblcIssueDate.Text = "Issue Date"
        '
        'lblcZone
        '
        Me.lblcZone.Location = New System.Drawing.Point(17, 198)
        Me.lblcZone.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblcZone.Name = "lblcZone"
        Me.lblcZone.Size = New System.Drawing.Size(32, 18)
        Me.lblcZone.StyleController = Me.stccLabelController
        Me.lblcZone.TabIndex = 6
        Me.lblcZone.Text = "Zone"
        '
        'lblcBranch
        '
        Me.lblcBranch.Location = New System.Drawing.Point(17, 170)
        Me.lblcBranch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblcBranch.Name = "lblcBranch"
        Me.lblcBranch.Size = New System.Drawing.Size(48, 18)
        Me.lblcBranch.StyleController = Me.stccLabelController
        Me.lblcBranch.TabIndex = 5
        Me.lblcBranch.Text = "Branch"
        '
        'lblDateofBirth
        '
        Me.lblDateofBirth.Location = New System.Drawing.Point(17, 142)
        Me.lblDateofBirth.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblDateofBirth.Name = "lblDateofBirth"
        Me.lblDateofBirth.Size = New System.Drawing.Size(85, 18)
        Me.lblDateofBirth.StyleController = Me.stccLabelController
        Me.lblDateofBirth.TabIndex = 4
        Me.lblDateofBirth.Text = "DOB / Regn"
        '
        'lblcSMName
        '
        Me.lblcSMName.Location = New System.Drawing.Point(17, 113)
        Me.lblcSMName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblcSMName.Name = "lblcSMName"
        Me.lblcSMName.Size = New System.Drawing.Size(64, 18)
        Me.lblcSMName.StyleController = Me.stccLabelController
        Me.lblcSMName.TabIndex = 3
        Me.lblcSMName.Text = "SM Name"
        '
        'lblcSMCode
        '
        Me.lblcSMCode.Location = New System.Drawing.Point(17, 85)
        Me.lblcSMCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblcSMCode.Name = "lblcSMCode"
        Me.lblcSMCode.Size = New System.Drawing.Size(57, 18)
        Me.lblcSMCode.StyleController = Me.stccLabelController
        Me.lblcSMCode.TabIndex = 2
        Me.lblcSMCode.Text = "SM Code"
        '
        'lblcAddressProof
        '
        Me.lblcAddressProof.Location = New System.Drawing.Point(17, 58)
        Me.lblcAddressProof.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblcAddressProof.Name = "lblcAddressProof"
        Me.lblcAddressProof.Size = New System.Drawing.Size(87, 18)
        Me.lblcAddressProof.StyleController = Me.stccLabelController
        Me.lblcAddressProof.TabIndex = 1
        Me.lblcAddressProof.Text = "Address Proof"
        '
        'lblcPANNumber
        '
        Me.lblcPANNumber.Location = New System.Drawing.Point(17, 30)
        Me.lblcPANNumber.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblcPANNumber.Name = "lblcPANNumber"
        Me.lblcPANNumber.Size = New System.Drawing.Size(27, 18)
        Me.lblcPANNumber.StyleController = Me.stccLabelController
        Me.lblcPANNumber.TabIndex = 0
        Me.lblcPANNumber.Text = "PAN"
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 0)
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'imgNORBENOAgentMaster
        '
        Me.imgNORBENOAgentMaster.ImageStream = CType(resources.GetObject("imgNORBENOAgentMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgNORBENOAgentMaster.Images.SetKeyName(0, "Add_New.png")
        Me.imgNORBENOAgentMaster.Images.SetKeyName(1, "Delete.png")
        Me.imgNORBENOAgentMaster.Images.SetKeyName(2, "Cancel.png")
        Me.imgNORBENOAgentMaster.Images.SetKeyName(3, "Save.png")
        Me.imgNORBENOAgentMaster.Images.SetKeyName(4, "Save_New.png")
        Me.imgNORBENOAgentMaster.Images.SetKeyName(5, "Forward.png")
        Me.imgNORBENOAgentMaster.Images.SetKeyName(6, "Backward.png")
        Me.imgNORBENOAgentMaster.Images.SetKeyName(7, "Delete_New.png")
        '
        'brMainmenu
        '
        Me.brMainmenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar3})
        Me.brMainmenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainmenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainmenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainmenu.DockControls.Add(Me.BarDockControl2)
        Me.brMainmenu.HideBarsWhenMerging = False
        Me.brMainmenu.Form = Me
        Me.brMainmenu.HideBarsWhenMerging = False
        Me.brMainmenu.Images = Me.imgNORBENOAgentMaster
        Me.brMainmenu.MaxItemId = 0
        Me.brMainmenu.StatusBar = Me.Bar3
        Me.brMainmenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.Appearance.Options.UseFont = True
        Me.Bar1.BarName = "Function"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.HideWhenMerging = DevExpress.Utils.DefaultBoolean.[False]
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.Text = "Function"
        '
        'Bar3
        '
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(817, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 505)
        Me.barDockControlBottom.Size = New System.Drawing.Size(817, 23)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 476)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl2.Location = New System.Drawing.Point(817, 29)
        Me.BarDockControl2.Size = New System.Drawing.Size(0, 476)
        '
        'FrmAgentMaster
        '
        Me.Appearance.Options.UseTextOptions = True
        Me.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(817, 528)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.GrpAgentMaster)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmAgentMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Agent Master"
        CType(Me.GrpAgentMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpAgentMaster.ResumeLayout(False)
        Me.GrpAgentMaster.PerformLayout()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAgentPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAgentMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAgentTeleNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAgentLastName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAgentMiddleName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPermanentEmailid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAgentAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAgentAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAgentAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAgentFirstName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAgentcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorrespondenceEmailId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorrespondencePinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorrespondenceAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorrespondenceAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorrespondenceAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccountType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBankAccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBankBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leRSMCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRSMName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmployeeZone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmployeeBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtQualification.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSMName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmployeeAddressProof.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPANNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.leCorrState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCorrCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.dtxtDateofBirth.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtDateofBirth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtIsueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtIsueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leSmCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgNORBENOAgentMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainmenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
