Partial Class frmRemisierDetails
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRemisierDetails))
        Me.cmbOption = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtRemisierCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtParentBranch = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBranchhead = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemisierName = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtRemisierEmailId = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemisierFaxNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemisierMobileNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemisierPhone2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemisierPhone1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemisierPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemisierAddLine3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemisierAddLine2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemisierAddLine1 = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtParentEmailId = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtParentFaxNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtParentMobileNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtParentPhone2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtParentPhone1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtParentPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtParentAddLine3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtParentAddLine2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtParentAddLine1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.dtStartdate = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtRemisierRef1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBranchRef3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemisierRef2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemisiernumber = New DevExpress.XtraEditors.TextEdit()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgRemisierbranchdetails = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtifscrtgscd = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtbankmicrcode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBankACNo = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.leBankName = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl37 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl38 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl39 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBranchZone = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBranchRegion = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl40 = New DevExpress.XtraEditors.LabelControl()
        Me.leFirm = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.cmbBranchBackOffice = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmbBranchStampDuty = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.leHoliday1 = New DevExpress.XtraEditors.LookUpEdit()
        Me.leHoliday2 = New DevExpress.XtraEditors.LookUpEdit()
        Me.leStateName = New DevExpress.XtraEditors.LookUpEdit()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.cmbOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemisierCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtParentBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranchhead.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemisierName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.ctxtRemisierEmailId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemisierFaxNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemisierMobileNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemisierPhone2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemisierPhone1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemisierPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemisierAddLine3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemisierAddLine2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemisierAddLine1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.ctxtParentEmailId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtParentFaxNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtParentMobileNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtParentPhone2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtParentPhone1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtParentPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtParentAddLine3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtParentAddLine2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtParentAddLine1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtStartdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtStartdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemisierRef1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranchRef3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemisierRef2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemisiernumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRemisierbranchdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.ctxtifscrtgscd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbankmicrcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBankACNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranchZone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranchRegion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.cmbBranchBackOffice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchStampDuty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leHoliday1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leHoliday2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leStateName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbOption
        '
        Me.cmbOption.Location = New System.Drawing.Point(106, 24)
        Me.cmbOption.Name = "cmbOption"
        Me.cmbOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOption.Properties.Items.AddRange(New Object() {"Remisier", "Authorize Person"})
        Me.cmbOption.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbOption.Size = New System.Drawing.Size(259, 22)
        Me.cmbOption.StyleController = Me.stccTextController
        Me.cmbOption.TabIndex = 1
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ctxtRemisierCode
        '
        Me.ctxtRemisierCode.Location = New System.Drawing.Point(106, 48)
        Me.ctxtRemisierCode.Name = "ctxtRemisierCode"
        Me.ctxtRemisierCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemisierCode.Properties.MaxLength = 4
        Me.ctxtRemisierCode.Size = New System.Drawing.Size(259, 22)
        Me.ctxtRemisierCode.StyleController = Me.stccTextController
        Me.ctxtRemisierCode.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(9, 27)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(41, 16)
        Me.LabelControl1.StyleController = Me.stccTextController
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Option"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(9, 51)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(88, 16)
        Me.LabelControl2.StyleController = Me.stccTextController
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Remisier Code"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(400, 51)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(86, 16)
        Me.LabelControl3.StyleController = Me.stccTextController
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Parent Branch"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(9, 75)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(75, 16)
        Me.LabelControl4.StyleController = Me.stccTextController
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Branch head"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(400, 75)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(93, 16)
        Me.LabelControl5.StyleController = Me.stccTextController
        Me.LabelControl5.TabIndex = 6
        Me.LabelControl5.Text = "Remisier Name"
        '
        'ctxtParentBranch
        '
        Me.ctxtParentBranch.Enabled = False
        Me.ctxtParentBranch.Location = New System.Drawing.Point(499, 48)
        Me.ctxtParentBranch.Name = "ctxtParentBranch"
        Me.ctxtParentBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtParentBranch.Properties.MaxLength = 10
        Me.ctxtParentBranch.Size = New System.Drawing.Size(152, 22)
        Me.ctxtParentBranch.StyleController = Me.stccTextController
        Me.ctxtParentBranch.TabIndex = 3
        '
        'ctxtBranchhead
        '
        Me.ctxtBranchhead.Location = New System.Drawing.Point(106, 72)
        Me.ctxtBranchhead.Name = "ctxtBranchhead"
        Me.ctxtBranchhead.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchhead.Properties.MaxLength = 10
        Me.ctxtBranchhead.Size = New System.Drawing.Size(259, 22)
        Me.ctxtBranchhead.StyleController = Me.stccTextController
        Me.ctxtBranchhead.TabIndex = 4
        '
        'ctxtRemisierName
        '
        Me.ctxtRemisierName.Location = New System.Drawing.Point(499, 72)
        Me.ctxtRemisierName.Name = "ctxtRemisierName"
        Me.ctxtRemisierName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemisierName.Properties.MaxLength = 100
        Me.ctxtRemisierName.Size = New System.Drawing.Size(152, 22)
        Me.ctxtRemisierName.StyleController = Me.stccTextController
        Me.ctxtRemisierName.TabIndex = 5
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LabelControl14)
        Me.GroupControl1.Controls.Add(Me.LabelControl13)
        Me.GroupControl1.Controls.Add(Me.LabelControl12)
        Me.GroupControl1.Controls.Add(Me.LabelControl11)
        Me.GroupControl1.Controls.Add(Me.LabelControl10)
        Me.GroupControl1.Controls.Add(Me.LabelControl9)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.ctxtRemisierEmailId)
        Me.GroupControl1.Controls.Add(Me.ctxtRemisierFaxNo)
        Me.GroupControl1.Controls.Add(Me.ctxtRemisierMobileNo)
        Me.GroupControl1.Controls.Add(Me.ctxtRemisierPhone2)
        Me.GroupControl1.Controls.Add(Me.ctxtRemisierPhone1)
        Me.GroupControl1.Controls.Add(Me.ctxtRemisierPinCode)
        Me.GroupControl1.Controls.Add(Me.ctxtRemisierAddLine3)
        Me.GroupControl1.Controls.Add(Me.ctxtRemisierAddLine2)
        Me.GroupControl1.Controls.Add(Me.ctxtRemisierAddLine1)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 132)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(388, 239)
        Me.GroupControl1.TabIndex = 6
        Me.GroupControl1.Text = "Remisier Contact Details"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(9, 215)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(50, 16)
        Me.LabelControl14.StyleController = Me.stccTextController
        Me.LabelControl14.TabIndex = 26
        Me.LabelControl14.Text = "Email Id"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(9, 192)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(46, 16)
        Me.LabelControl13.StyleController = Me.stccTextController
        Me.LabelControl13.TabIndex = 25
        Me.LabelControl13.Text = "Fax No."
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(9, 169)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(65, 16)
        Me.LabelControl12.StyleController = Me.stccTextController
        Me.LabelControl12.TabIndex = 24
        Me.LabelControl12.Text = "Mobile No."
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(9, 146)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(49, 16)
        Me.LabelControl11.StyleController = Me.stccTextController
        Me.LabelControl11.TabIndex = 23
        Me.LabelControl11.Text = "Phone 2"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(9, 123)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(49, 16)
        Me.LabelControl10.StyleController = Me.stccTextController
        Me.LabelControl10.TabIndex = 22
        Me.LabelControl10.Text = "Phone 1"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(9, 100)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(54, 16)
        Me.LabelControl9.StyleController = Me.stccTextController
        Me.LabelControl9.TabIndex = 21
        Me.LabelControl9.Text = "Pin Code"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(9, 77)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl8.StyleController = Me.stccTextController
        Me.LabelControl8.TabIndex = 20
        Me.LabelControl8.Text = "Address Line 3"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(9, 54)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl7.StyleController = Me.stccTextController
        Me.LabelControl7.TabIndex = 19
        Me.LabelControl7.Text = "Address Line 2"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(9, 31)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl6.StyleController = Me.stccTextController
        Me.LabelControl6.TabIndex = 18
        Me.LabelControl6.Text = "Address Line 1"
        '
        'ctxtRemisierEmailId
        '
        Me.ctxtRemisierEmailId.Location = New System.Drawing.Point(106, 212)
        Me.ctxtRemisierEmailId.Name = "ctxtRemisierEmailId"
        Me.ctxtRemisierEmailId.Properties.MaxLength = 80
        Me.ctxtRemisierEmailId.Size = New System.Drawing.Size(259, 22)
        Me.ctxtRemisierEmailId.StyleController = Me.stccTextController
        Me.ctxtRemisierEmailId.TabIndex = 15
        '
        'ctxtRemisierFaxNo
        '
        Me.ctxtRemisierFaxNo.Location = New System.Drawing.Point(106, 189)
        Me.ctxtRemisierFaxNo.Name = "ctxtRemisierFaxNo"
        Me.ctxtRemisierFaxNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemisierFaxNo.Properties.MaxLength = 20
        Me.ctxtRemisierFaxNo.Size = New System.Drawing.Size(259, 22)
        Me.ctxtRemisierFaxNo.StyleController = Me.stccTextController
        Me.ctxtRemisierFaxNo.TabIndex = 14
        '
        'ctxtRemisierMobileNo
        '
        Me.ctxtRemisierMobileNo.Location = New System.Drawing.Point(106, 166)
        Me.ctxtRemisierMobileNo.Name = "ctxtRemisierMobileNo"
        Me.ctxtRemisierMobileNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemisierMobileNo.Properties.MaxLength = 12
        Me.ctxtRemisierMobileNo.Size = New System.Drawing.Size(259, 22)
        Me.ctxtRemisierMobileNo.StyleController = Me.stccTextController
        Me.ctxtRemisierMobileNo.TabIndex = 13
        '
        'ctxtRemisierPhone2
        '
        Me.ctxtRemisierPhone2.Location = New System.Drawing.Point(106, 143)
        Me.ctxtRemisierPhone2.Name = "ctxtRemisierPhone2"
        Me.ctxtRemisierPhone2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemisierPhone2.Properties.MaxLength = 12
        Me.ctxtRemisierPhone2.Size = New System.Drawing.Size(259, 22)
        Me.ctxtRemisierPhone2.StyleController = Me.stccTextController
        Me.ctxtRemisierPhone2.TabIndex = 12
        '
        'ctxtRemisierPhone1
        '
        Me.ctxtRemisierPhone1.Location = New System.Drawing.Point(106, 120)
        Me.ctxtRemisierPhone1.Name = "ctxtRemisierPhone1"
        Me.ctxtRemisierPhone1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemisierPhone1.Properties.MaxLength = 12
        Me.ctxtRemisierPhone1.Size = New System.Drawing.Size(259, 22)
        Me.ctxtRemisierPhone1.StyleController = Me.stccTextController
        Me.ctxtRemisierPhone1.TabIndex = 11
        '
        'ctxtRemisierPinCode
        '
        Me.ctxtRemisierPinCode.Location = New System.Drawing.Point(106, 97)
        Me.ctxtRemisierPinCode.Name = "ctxtRemisierPinCode"
        Me.ctxtRemisierPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemisierPinCode.Properties.MaxLength = 6
        Me.ctxtRemisierPinCode.Size = New System.Drawing.Size(114, 22)
        Me.ctxtRemisierPinCode.StyleController = Me.stccTextController
        Me.ctxtRemisierPinCode.TabIndex = 10
        '
        'ctxtRemisierAddLine3
        '
        Me.ctxtRemisierAddLine3.Location = New System.Drawing.Point(106, 74)
        Me.ctxtRemisierAddLine3.Name = "ctxtRemisierAddLine3"
        Me.ctxtRemisierAddLine3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemisierAddLine3.Properties.MaxLength = 50
        Me.ctxtRemisierAddLine3.Size = New System.Drawing.Size(259, 22)
        Me.ctxtRemisierAddLine3.StyleController = Me.stccTextController
        Me.ctxtRemisierAddLine3.TabIndex = 9
        '
        'ctxtRemisierAddLine2
        '
        Me.ctxtRemisierAddLine2.Location = New System.Drawing.Point(106, 51)
        Me.ctxtRemisierAddLine2.Name = "ctxtRemisierAddLine2"
        Me.ctxtRemisierAddLine2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemisierAddLine2.Properties.MaxLength = 50
        Me.ctxtRemisierAddLine2.Size = New System.Drawing.Size(259, 22)
        Me.ctxtRemisierAddLine2.StyleController = Me.stccTextController
        Me.ctxtRemisierAddLine2.TabIndex = 8
        '
        'ctxtRemisierAddLine1
        '
        Me.ctxtRemisierAddLine1.Location = New System.Drawing.Point(106, 28)
        Me.ctxtRemisierAddLine1.Name = "ctxtRemisierAddLine1"
        Me.ctxtRemisierAddLine1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemisierAddLine1.Properties.MaxLength = 50
        Me.ctxtRemisierAddLine1.Size = New System.Drawing.Size(259, 22)
        Me.ctxtRemisierAddLine1.StyleController = Me.stccTextController
        Me.ctxtRemisierAddLine1.TabIndex = 7
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.LabelControl15)
        Me.GroupControl2.Controls.Add(Me.LabelControl16)
        Me.GroupControl2.Controls.Add(Me.LabelControl17)
        Me.GroupControl2.Controls.Add(Me.LabelControl18)
        Me.GroupControl2.Controls.Add(Me.LabelControl19)
        Me.GroupControl2.Controls.Add(Me.LabelControl20)
        Me.GroupControl2.Controls.Add(Me.LabelControl21)
        Me.GroupControl2.Controls.Add(Me.LabelControl22)
        Me.GroupControl2.Controls.Add(Me.LabelControl23)
        Me.GroupControl2.Controls.Add(Me.ctxtParentEmailId)
        Me.GroupControl2.Controls.Add(Me.ctxtParentFaxNo)
        Me.GroupControl2.Controls.Add(Me.ctxtParentMobileNo)
        Me.GroupControl2.Controls.Add(Me.ctxtParentPhone2)
        Me.GroupControl2.Controls.Add(Me.ctxtParentPhone1)
        Me.GroupControl2.Controls.Add(Me.ctxtParentPinCode)
        Me.GroupControl2.Controls.Add(Me.ctxtParentAddLine3)
        Me.GroupControl2.Controls.Add(Me.ctxtParentAddLine2)
        Me.GroupControl2.Controls.Add(Me.ctxtParentAddLine1)
        Me.GroupControl2.Location = New System.Drawing.Point(404, 132)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(371, 243)
        Me.GroupControl2.TabIndex = 16
        Me.GroupControl2.Text = "Parent Branch Details"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(9, 215)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(50, 16)
        Me.LabelControl15.StyleController = Me.stccTextController
        Me.LabelControl15.TabIndex = 44
        Me.LabelControl15.Text = "Email Id"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(9, 192)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(46, 16)
        Me.LabelControl16.StyleController = Me.stccTextController
        Me.LabelControl16.TabIndex = 43
        Me.LabelControl16.Text = "Fax No."
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(9, 169)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(65, 16)
        Me.LabelControl17.StyleController = Me.stccTextController
        Me.LabelControl17.TabIndex = 42
        Me.LabelControl17.Text = "Mobile No."
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(9, 146)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(49, 16)
        Me.LabelControl18.StyleController = Me.stccTextController
        Me.LabelControl18.TabIndex = 41
        Me.LabelControl18.Text = "Phone 2"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(9, 123)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(49, 16)
        Me.LabelControl19.StyleController = Me.stccTextController
        Me.LabelControl19.TabIndex = 40
        Me.LabelControl19.Text = "Phone 1"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(9, 100)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(54, 16)
        Me.LabelControl20.StyleController = Me.stccTextController
        Me.LabelControl20.TabIndex = 39
        Me.LabelControl20.Text = "Pin Code"
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(9, 77)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl21.StyleController = Me.stccTextController
        Me.LabelControl21.TabIndex = 38
        Me.LabelControl21.Text = "Address Line 3"
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(9, 54)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl22.StyleController = Me.stccTextController
        Me.LabelControl22.TabIndex = 37
        Me.LabelControl22.Text = "Address Line 2"
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(9, 31)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl23.StyleController = Me.stccTextController
        Me.LabelControl23.TabIndex = 36
        Me.LabelControl23.Text = "Address Line 1"
        '
        'ctxtParentEmailId
        '
        Me.ctxtParentEmailId.Location = New System.Drawing.Point(107, 212)
        Me.ctxtParentEmailId.Name = "ctxtParentEmailId"
        Me.ctxtParentEmailId.Properties.MaxLength = 80
        Me.ctxtParentEmailId.Size = New System.Drawing.Size(256, 22)
        Me.ctxtParentEmailId.StyleController = Me.stccTextController
        Me.ctxtParentEmailId.TabIndex = 25
        '
        'ctxtParentFaxNo
        '
        Me.ctxtParentFaxNo.Location = New System.Drawing.Point(107, 189)
        Me.ctxtParentFaxNo.Name = "ctxtParentFaxNo"
        Me.ctxtParentFaxNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtParentFaxNo.Properties.MaxLength = 20
        Me.ctxtParentFaxNo.Size = New System.Drawing.Size(256, 22)
        Me.ctxtParentFaxNo.StyleController = Me.stccTextController
        Me.ctxtParentFaxNo.TabIndex = 24
        '
        'ctxtParentMobileNo
        '
        Me.ctxtParentMobileNo.Location = New System.Drawing.Point(107, 166)
        Me.ctxtParentMobileNo.Name = "ctxtParentMobileNo"
        Me.ctxtParentMobileNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtParentMobileNo.Properties.MaxLength = 12
        Me.ctxtParentMobileNo.Size = New System.Drawing.Size(256, 22)
        Me.ctxtParentMobileNo.StyleController = Me.stccTextController
        Me.ctxtParentMobileNo.TabIndex = 23
        '
        'ctxtParentPhone2
        '
        Me.ctxtParentPhone2.Location = New System.Drawing.Point(107, 143)
        Me.ctxtParentPhone2.Name = "ctxtParentPhone2"
        Me.ctxtParentPhone2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtParentPhone2.Properties.MaxLength = 12
        Me.ctxtParentPhone2.Size = New System.Drawing.Size(256, 22)
        Me.ctxtParentPhone2.StyleController = Me.stccTextController
        Me.ctxtParentPhone2.TabIndex = 22
        '
        'ctxtParentPhone1
        '
        Me.ctxtParentPhone1.Location = New System.Drawing.Point(107, 120)
        Me.ctxtParentPhone1.Name = "ctxtParentPhone1"
        Me.ctxtParentPhone1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtParentPhone1.Properties.MaxLength = 12
        Me.ctxtParentPhone1.Size = New System.Drawing.Size(256, 22)
        Me.ctxtParentPhone1.StyleController = Me.stccTextController
        Me.ctxtParentPhone1.TabIndex = 21
        '
        'ctxtParentPinCode
        '
        Me.ctxtParentPinCode.Location = New System.Drawing.Point(107, 97)
        Me.ctxtParentPinCode.Name = "ctxtParentPinCode"
        Me.ctxtParentPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtParentPinCode.Properties.MaxLength = 6
        Me.ctxtParentPinCode.Size = New System.Drawing.Size(114, 22)
        Me.ctxtParentPinCode.StyleController = Me.stccTextController
        Me.ctxtParentPinCode.TabIndex = 20
        '
        'ctxtParentAddLine3
        '
        Me.ctxtParentAddLine3.Location = New System.Drawing.Point(107, 74)
        Me.ctxtParentAddLine3.Name = "ctxtParentAddLine3"
        Me.ctxtParentAddLine3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtParentAddLine3.Properties.MaxLength = 50
        Me.ctxtParentAddLine3.Size = New System.Drawing.Size(256, 22)
        Me.ctxtParentAddLine3.StyleController = Me.stccTextController
        Me.ctxtParentAddLine3.TabIndex = 19
        '
        'ctxtParentAddLine2
        '
        Me.ctxtParentAddLine2.Location = New System.Drawing.Point(107, 51)
        Me.ctxtParentAddLine2.Name = "ctxtParentAddLine2"
        Me.ctxtParentAddLine2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtParentAddLine2.Properties.MaxLength = 50
        Me.ctxtParentAddLine2.Size = New System.Drawing.Size(256, 22)
        Me.ctxtParentAddLine2.StyleController = Me.stccTextController
        Me.ctxtParentAddLine2.TabIndex = 18
        '
        'ctxtParentAddLine1
        '
        Me.ctxtParentAddLine1.Location = New System.Drawing.Point(107, 28)
        Me.ctxtParentAddLine1.Name = "ctxtParentAddLine1"
        Me.ctxtParentAddLine1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtParentAddLine1.Properties.MaxLength = 50
        Me.ctxtParentAddLine1.Size = New System.Drawing.Size(256, 22)
        Me.ctxtParentAddLine1.StyleController = Me.stccTextController
        Me.ctxtParentAddLine1.TabIndex = 17
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(5, 27)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(56, 16)
        Me.LabelControl24.StyleController = Me.stccTextController
        Me.LabelControl24.TabIndex = 12
        Me.LabelControl24.Text = "Holiday 1"
        '
        'LabelControl25
        '
        Me.LabelControl25.Location = New System.Drawing.Point(256, 27)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(56, 16)
        Me.LabelControl25.StyleController = Me.stccTextController
        Me.LabelControl25.TabIndex = 13
        Me.LabelControl25.Text = "Holiday 2"
        '
        'LabelControl26
        '
        Me.LabelControl26.Location = New System.Drawing.Point(512, 27)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(60, 16)
        Me.LabelControl26.StyleController = Me.stccTextController
        Me.LabelControl26.TabIndex = 14
        Me.LabelControl26.Text = "Start date"
        '
        'LabelControl27
        '
        Me.LabelControl27.Location = New System.Drawing.Point(5, 50)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl27.StyleController = Me.stccTextController
        Me.LabelControl27.TabIndex = 15
        Me.LabelControl27.Text = "Remisier Ref 1"
        '
        'LabelControl28
        '
        Me.LabelControl28.Location = New System.Drawing.Point(256, 50)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl28.StyleController = Me.stccTextController
        Me.LabelControl28.TabIndex = 16
        Me.LabelControl28.Text = "Remisier Ref 2"
        '
        'LabelControl29
        '
        Me.LabelControl29.Location = New System.Drawing.Point(512, 50)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(77, 16)
        Me.LabelControl29.StyleController = Me.stccTextController
        Me.LabelControl29.TabIndex = 17
        Me.LabelControl29.Text = "Branch Ref 3"
        '
        'LabelControl30
        '
        Me.LabelControl30.Location = New System.Drawing.Point(512, 73)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(117, 16)
        Me.LabelControl30.StyleController = Me.stccTextController
        Me.LabelControl30.TabIndex = 18
        Me.LabelControl30.Text = "Branch Stamp Duty"
        '
        'LabelControl31
        '
        Me.LabelControl31.Location = New System.Drawing.Point(5, 73)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(71, 16)
        Me.LabelControl31.StyleController = Me.stccTextController
        Me.LabelControl31.TabIndex = 19
        Me.LabelControl31.Text = "State Name"
        '
        'LabelControl32
        '
        Me.LabelControl32.Location = New System.Drawing.Point(256, 73)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(104, 16)
        Me.LabelControl32.StyleController = Me.stccTextController
        Me.LabelControl32.TabIndex = 20
        Me.LabelControl32.Text = "Remisier number"
        '
        'dtStartdate
        '
        Me.dtStartdate.EditValue = Nothing
        Me.dtStartdate.Location = New System.Drawing.Point(636, 24)
        Me.dtStartdate.Name = "dtStartdate"
        Me.dtStartdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtStartdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtStartdate.Size = New System.Drawing.Size(119, 22)
        Me.dtStartdate.StyleController = Me.stccTextController
        Me.dtStartdate.TabIndex = 29
        '
        'ctxtRemisierRef1
        '
        Me.ctxtRemisierRef1.Location = New System.Drawing.Point(106, 47)
        Me.ctxtRemisierRef1.Name = "ctxtRemisierRef1"
        Me.ctxtRemisierRef1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemisierRef1.Properties.MaxLength = 20
        Me.ctxtRemisierRef1.Size = New System.Drawing.Size(130, 22)
        Me.ctxtRemisierRef1.StyleController = Me.stccTextController
        Me.ctxtRemisierRef1.TabIndex = 30
        '
        'ctxtBranchRef3
        '
        Me.ctxtBranchRef3.Location = New System.Drawing.Point(636, 47)
        Me.ctxtBranchRef3.Name = "ctxtBranchRef3"
        Me.ctxtBranchRef3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchRef3.Properties.MaxLength = 20
        Me.ctxtBranchRef3.Size = New System.Drawing.Size(119, 22)
        Me.ctxtBranchRef3.StyleController = Me.stccTextController
        Me.ctxtBranchRef3.TabIndex = 32
        '
        'ctxtRemisierRef2
        '
        Me.ctxtRemisierRef2.Location = New System.Drawing.Point(370, 47)
        Me.ctxtRemisierRef2.Name = "ctxtRemisierRef2"
        Me.ctxtRemisierRef2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemisierRef2.Properties.MaxLength = 20
        Me.ctxtRemisierRef2.Size = New System.Drawing.Size(130, 22)
        Me.ctxtRemisierRef2.StyleController = Me.stccTextController
        Me.ctxtRemisierRef2.TabIndex = 31
        '
        'ctxtRemisiernumber
        '
        Me.ctxtRemisiernumber.Location = New System.Drawing.Point(370, 70)
        Me.ctxtRemisiernumber.Name = "ctxtRemisiernumber"
        Me.ctxtRemisiernumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemisiernumber.Properties.MaxLength = 10
        Me.ctxtRemisiernumber.Size = New System.Drawing.Size(130, 22)
        Me.ctxtRemisiernumber.StyleController = Me.stccTextController
        Me.ctxtRemisiernumber.TabIndex = 34
        '
        'Bar1
        '
        Me.Bar1.BarName = "Main menu"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(623, 155)
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Main menu"
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.imgRemisierbranchdetails
        Me.brMainMenu.LargeImages = Me.imgRemisierbranchdetails
        Me.brMainMenu.MaxItemId = 0
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.FloatLocation = New System.Drawing.Point(426, 149)
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Size = New System.Drawing.Size(781, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 591)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Size = New System.Drawing.Size(781, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 562)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(781, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 562)
        '
        'imgRemisierbranchdetails
        '
        Me.imgRemisierbranchdetails.ImageStream = CType(resources.GetObject("imgRemisierbranchdetails.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgRemisierbranchdetails.Images.SetKeyName(0, "ADD.png")
        Me.imgRemisierbranchdetails.Images.SetKeyName(1, "EDIT.png")
        Me.imgRemisierbranchdetails.Images.SetKeyName(2, "DELETE.png")
        Me.imgRemisierbranchdetails.Images.SetKeyName(3, "SAVE.png")
        Me.imgRemisierbranchdetails.Images.SetKeyName(4, "SEARCH.png")
        Me.imgRemisierbranchdetails.Images.SetKeyName(5, "LD_Browse.png")
        Me.imgRemisierbranchdetails.Images.SetKeyName(6, "NEW EXIT 24-1.png")
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.ctxtifscrtgscd)
        Me.GroupControl3.Controls.Add(Me.ctxtbankmicrcode)
        Me.GroupControl3.Controls.Add(Me.ctxtBankACNo)
        Me.GroupControl3.Controls.Add(Me.LabelControl36)
        Me.GroupControl3.Controls.Add(Me.LabelControl35)
        Me.GroupControl3.Controls.Add(Me.LabelControl34)
        Me.GroupControl3.Controls.Add(Me.LabelControl33)
        Me.GroupControl3.Controls.Add(Me.leBankName)
        Me.GroupControl3.Location = New System.Drawing.Point(12, 503)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(763, 79)
        Me.GroupControl3.TabIndex = 39
        Me.GroupControl3.Text = "Bank Details"
        '
        'ctxtifscrtgscd
        '
        Me.ctxtifscrtgscd.Location = New System.Drawing.Point(464, 52)
        Me.ctxtifscrtgscd.Name = "ctxtifscrtgscd"
        Me.ctxtifscrtgscd.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtifscrtgscd.Properties.MaxLength = 11
        Me.ctxtifscrtgscd.Size = New System.Drawing.Size(291, 22)
        Me.ctxtifscrtgscd.StyleController = Me.stccTextController
        Me.ctxtifscrtgscd.TabIndex = 43
        '
        'ctxtbankmicrcode
        '
        Me.ctxtbankmicrcode.Location = New System.Drawing.Point(106, 52)
        Me.ctxtbankmicrcode.Name = "ctxtbankmicrcode"
        Me.ctxtbankmicrcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtbankmicrcode.Properties.MaxLength = 9
        Me.ctxtbankmicrcode.Size = New System.Drawing.Size(246, 22)
        Me.ctxtbankmicrcode.StyleController = Me.stccTextController
        Me.ctxtbankmicrcode.TabIndex = 42
        '
        'ctxtBankACNo
        '
        Me.ctxtBankACNo.Location = New System.Drawing.Point(464, 27)
        Me.ctxtBankACNo.Name = "ctxtBankACNo"
        Me.ctxtBankACNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBankACNo.Properties.MaxLength = 25
        Me.ctxtBankACNo.Size = New System.Drawing.Size(291, 22)
        Me.ctxtBankACNo.StyleController = Me.stccTextController
        Me.ctxtBankACNo.TabIndex = 41
        '
        'LabelControl36
        '
        Me.LabelControl36.Location = New System.Drawing.Point(368, 55)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(90, 16)
        Me.LabelControl36.StyleController = Me.stccTextController
        Me.LabelControl36.TabIndex = 3
        Me.LabelControl36.Text = "IFSC RTGS CD"
        '
        'LabelControl35
        '
        Me.LabelControl35.Location = New System.Drawing.Point(6, 55)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(59, 16)
        Me.LabelControl35.StyleController = Me.stccTextController
        Me.LabelControl35.TabIndex = 2
        Me.LabelControl35.Text = "MICR No."
        '
        'LabelControl34
        '
        Me.LabelControl34.Location = New System.Drawing.Point(368, 30)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(83, 16)
        Me.LabelControl34.StyleController = Me.stccTextController
        Me.LabelControl34.TabIndex = 1
        Me.LabelControl34.Text = "Bank A/C No."
        '
        'LabelControl33
        '
        Me.LabelControl33.Location = New System.Drawing.Point(5, 30)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(69, 16)
        Me.LabelControl33.StyleController = Me.stccTextController
        Me.LabelControl33.TabIndex = 0
        Me.LabelControl33.Text = "Bank Name"
        '
        'leBankName
        '
        Me.leBankName.Location = New System.Drawing.Point(106, 27)
        Me.leBankName.Name = "leBankName"
        Me.leBankName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBankName.Properties.NullText = ""
        Me.leBankName.Size = New System.Drawing.Size(246, 22)
        Me.leBankName.StyleController = Me.stccTextController
        Me.leBankName.TabIndex = 40
        '
        'LabelControl37
        '
        Me.LabelControl37.Location = New System.Drawing.Point(512, 96)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(113, 16)
        Me.LabelControl37.StyleController = Me.stccTextController
        Me.LabelControl37.TabIndex = 4
        Me.LabelControl37.Text = "Branch Back Office"
        '
        'LabelControl38
        '
        Me.LabelControl38.Location = New System.Drawing.Point(5, 96)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(76, 16)
        Me.LabelControl38.StyleController = Me.stccTextController
        Me.LabelControl38.TabIndex = 5
        Me.LabelControl38.Text = "Branch Zone"
        '
        'LabelControl39
        '
        Me.LabelControl39.Location = New System.Drawing.Point(256, 96)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(87, 16)
        Me.LabelControl39.StyleController = Me.stccTextController
        Me.LabelControl39.TabIndex = 6
        Me.LabelControl39.Text = "Branch Region"
        '
        'ctxtBranchZone
        '
        Me.ctxtBranchZone.Location = New System.Drawing.Point(106, 93)
        Me.ctxtBranchZone.Name = "ctxtBranchZone"
        Me.ctxtBranchZone.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchZone.Properties.MaxLength = 20
        Me.ctxtBranchZone.Size = New System.Drawing.Size(130, 22)
        Me.ctxtBranchZone.StyleController = Me.stccTextController
        Me.ctxtBranchZone.TabIndex = 36
        '
        'ctxtBranchRegion
        '
        Me.ctxtBranchRegion.Location = New System.Drawing.Point(370, 93)
        Me.ctxtBranchRegion.Name = "ctxtBranchRegion"
        Me.ctxtBranchRegion.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchRegion.Properties.MaxLength = 20
        Me.ctxtBranchRegion.Size = New System.Drawing.Size(130, 22)
        Me.ctxtBranchRegion.StyleController = Me.stccTextController
        Me.ctxtBranchRegion.TabIndex = 37
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.SimpleButton1)
        Me.GroupControl4.Controls.Add(Me.LabelControl40)
        Me.GroupControl4.Controls.Add(Me.LabelControl1)
        Me.GroupControl4.Controls.Add(Me.cmbOption)
        Me.GroupControl4.Controls.Add(Me.LabelControl2)
        Me.GroupControl4.Controls.Add(Me.LabelControl4)
        Me.GroupControl4.Controls.Add(Me.ctxtRemisierCode)
        Me.GroupControl4.Controls.Add(Me.ctxtBranchhead)
        Me.GroupControl4.Controls.Add(Me.LabelControl3)
        Me.GroupControl4.Controls.Add(Me.LabelControl5)
        Me.GroupControl4.Controls.Add(Me.ctxtParentBranch)
        Me.GroupControl4.Controls.Add(Me.ctxtRemisierName)
        Me.GroupControl4.Controls.Add(Me.leFirm)
        Me.GroupControl4.Location = New System.Drawing.Point(12, 31)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(763, 98)
        Me.GroupControl4.TabIndex = 0
        '
        'LabelControl40
        '
        Me.LabelControl40.Location = New System.Drawing.Point(400, 27)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(79, 16)
        Me.LabelControl40.StyleController = Me.stccTextController
        Me.LabelControl40.TabIndex = 7
        Me.LabelControl40.Text = "Firm Number"
        '
        'leFirm
        '
        Me.leFirm.Location = New System.Drawing.Point(499, 24)
        Me.leFirm.MenuManager = Me.brMainMenu
        Me.leFirm.Name = "leFirm"
        Me.leFirm.Properties.NullText = " "
        Me.leFirm.Size = New System.Drawing.Size(152, 20)
        Me.leFirm.TabIndex = 0
        '
        'GroupControl5
        '
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl5.AppearanceCaption.Options.UseFont = True
        Me.GroupControl5.Controls.Add(Me.cmbBranchBackOffice)
        Me.GroupControl5.Controls.Add(Me.cmbBranchStampDuty)
        Me.GroupControl5.Controls.Add(Me.LabelControl24)
        Me.GroupControl5.Controls.Add(Me.ctxtBranchRegion)
        Me.GroupControl5.Controls.Add(Me.ctxtBranchZone)
        Me.GroupControl5.Controls.Add(Me.ctxtBranchRef3)
        Me.GroupControl5.Controls.Add(Me.LabelControl37)
        Me.GroupControl5.Controls.Add(Me.LabelControl27)
        Me.GroupControl5.Controls.Add(Me.dtStartdate)
        Me.GroupControl5.Controls.Add(Me.ctxtRemisiernumber)
        Me.GroupControl5.Controls.Add(Me.LabelControl30)
        Me.GroupControl5.Controls.Add(Me.ctxtRemisierRef1)
        Me.GroupControl5.Controls.Add(Me.LabelControl29)
        Me.GroupControl5.Controls.Add(Me.LabelControl39)
        Me.GroupControl5.Controls.Add(Me.LabelControl26)
        Me.GroupControl5.Controls.Add(Me.ctxtRemisierRef2)
        Me.GroupControl5.Controls.Add(Me.LabelControl31)
        Me.GroupControl5.Controls.Add(Me.LabelControl32)
        Me.GroupControl5.Controls.Add(Me.LabelControl38)
        Me.GroupControl5.Controls.Add(Me.LabelControl25)
        Me.GroupControl5.Controls.Add(Me.LabelControl28)
        Me.GroupControl5.Controls.Add(Me.leHoliday1)
        Me.GroupControl5.Controls.Add(Me.leHoliday2)
        Me.GroupControl5.Controls.Add(Me.leStateName)
        Me.GroupControl5.Location = New System.Drawing.Point(12, 380)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(763, 119)
        Me.GroupControl5.TabIndex = 26
        Me.GroupControl5.Text = "Other Details"
        '
        'cmbBranchBackOffice
        '
        Me.cmbBranchBackOffice.Location = New System.Drawing.Point(636, 93)
        Me.cmbBranchBackOffice.Name = "cmbBranchBackOffice"
        Me.cmbBranchBackOffice.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchBackOffice.Properties.Items.AddRange(New Object() {"Branch", "Mumbai "})
        Me.cmbBranchBackOffice.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbBranchBackOffice.Size = New System.Drawing.Size(119, 22)
        Me.cmbBranchBackOffice.StyleController = Me.stccTextController
        Me.cmbBranchBackOffice.TabIndex = 38
        '
        'cmbBranchStampDuty
        '
        Me.cmbBranchStampDuty.Location = New System.Drawing.Point(636, 70)
        Me.cmbBranchStampDuty.Name = "cmbBranchStampDuty"
        Me.cmbBranchStampDuty.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchStampDuty.Properties.Items.AddRange(New Object() {"TAX21", "JK21", "UP21", "TAX3", "KAR21", "TAX21", "TAX25", "TAX30"})
        Me.cmbBranchStampDuty.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbBranchStampDuty.Size = New System.Drawing.Size(119, 22)
        Me.cmbBranchStampDuty.StyleController = Me.stccTextController
        Me.cmbBranchStampDuty.TabIndex = 35
        '
        'leHoliday1
        '
        Me.leHoliday1.Location = New System.Drawing.Point(106, 24)
        Me.leHoliday1.Name = "leHoliday1"
        Me.leHoliday1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leHoliday1.Properties.NullText = ""
        Me.leHoliday1.Properties.PopupSizeable = False
        Me.leHoliday1.Size = New System.Drawing.Size(130, 22)
        Me.leHoliday1.StyleController = Me.stccTextController
        Me.leHoliday1.TabIndex = 27
        '
        'leHoliday2
        '
        Me.leHoliday2.Location = New System.Drawing.Point(370, 24)
        Me.leHoliday2.Name = "leHoliday2"
        Me.leHoliday2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leHoliday2.Properties.NullText = ""
        Me.leHoliday2.Properties.PopupSizeable = False
        Me.leHoliday2.Size = New System.Drawing.Size(130, 22)
        Me.leHoliday2.StyleController = Me.stccTextController
        Me.leHoliday2.TabIndex = 28
        '
        'leStateName
        '
        Me.leStateName.Location = New System.Drawing.Point(106, 70)
        Me.leStateName.Name = "leStateName"
        Me.leStateName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStateName.Properties.NullText = ""
        Me.leStateName.Size = New System.Drawing.Size(130, 22)
        Me.leStateName.StyleController = Me.stccTextController
        Me.leStateName.TabIndex = 33
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(657, 72)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton1.TabIndex = 44
        Me.SimpleButton1.Text = "SimpleButton1"
        Me.SimpleButton1.Visible = False
        '
        'frmRemisierDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(781, 591)
        Me.Controls.Add(Me.GroupControl5)
        Me.Controls.Add(Me.GroupControl4)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmRemisierDetails"
        Me.Text = "Remisier Branch Details"
        CType(Me.cmbOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemisierCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtParentBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranchhead.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemisierName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.ctxtRemisierEmailId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemisierFaxNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemisierMobileNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemisierPhone2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemisierPhone1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemisierPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemisierAddLine3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemisierAddLine2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemisierAddLine1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.ctxtParentEmailId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtParentFaxNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtParentMobileNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtParentPhone2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtParentPhone1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtParentPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtParentAddLine3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtParentAddLine2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtParentAddLine1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtStartdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtStartdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemisierRef1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranchRef3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemisierRef2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemisiernumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRemisierbranchdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.ctxtifscrtgscd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbankmicrcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBankACNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranchZone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranchRegion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.GroupControl5.PerformLayout()
        CType(Me.cmbBranchBackOffice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchStampDuty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leHoliday1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leHoliday2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leStateName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
