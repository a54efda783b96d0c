<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class usrEkycbasickyc
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.lenomauthmode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtAnnualIncome = New DevExpress.XtraEditors.TextEdit()
        Me.leOccupation = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtFullName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtOtherOccupation = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNationalityOther = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMothersName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFatherHusbandName = New DevExpress.XtraEditors.TextEdit()
        Me.leKycNationality = New DevExpress.XtraEditors.LookUpEdit()
        Me.leResidentialStatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.leGender = New DevExpress.XtraEditors.LookUpEdit()
        Me.leMaritalStatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.lefatherspouseprefix = New DevExpress.XtraEditors.LookUpEdit()
        Me.leFatherSpouseFlag = New DevExpress.XtraEditors.LookUpEdit()
        Me.leMotherPrefix = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.leNationality = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.lenomauthmode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAnnualIncome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leOccupation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFullName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOtherOccupation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNationalityOther.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMothersName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFatherHusbandName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leKycNationality.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leResidentialStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leGender.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMaritalStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lefatherspouseprefix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFatherSpouseFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMotherPrefix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNationality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LayoutControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(674, 396)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Customer Basic Information (Other than OSV)"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.lenomauthmode)
        Me.LayoutControl1.Controls.Add(Me.ctxtAnnualIncome)
        Me.LayoutControl1.Controls.Add(Me.leOccupation)
        Me.LayoutControl1.Controls.Add(Me.ctxtFullName)
        Me.LayoutControl1.Controls.Add(Me.ctxtOtherOccupation)
        Me.LayoutControl1.Controls.Add(Me.ctxtNationalityOther)
        Me.LayoutControl1.Controls.Add(Me.ctxtMothersName)
        Me.LayoutControl1.Controls.Add(Me.ctxtFatherHusbandName)
        Me.LayoutControl1.Controls.Add(Me.leKycNationality)
        Me.LayoutControl1.Controls.Add(Me.leResidentialStatus)
        Me.LayoutControl1.Controls.Add(Me.leGender)
        Me.LayoutControl1.Controls.Add(Me.leMaritalStatus)
        Me.LayoutControl1.Controls.Add(Me.lefatherspouseprefix)
        Me.LayoutControl1.Controls.Add(Me.leFatherSpouseFlag)
        Me.LayoutControl1.Controls.Add(Me.leMotherPrefix)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(670, 363)
        Me.LayoutControl1.StyleController = Me.StyleController1
        Me.LayoutControl1.TabIndex = 1
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'lenomauthmode
        '
        Me.lenomauthmode.Location = New System.Drawing.Point(161, 324)
        Me.lenomauthmode.Name = "lenomauthmode"
        Me.lenomauthmode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lenomauthmode.Properties.NullText = ""
        Me.lenomauthmode.Size = New System.Drawing.Size(497, 22)
        Me.lenomauthmode.StyleController = Me.LayoutControl1
        Me.lenomauthmode.TabIndex = 6
        '
        'ctxtAnnualIncome
        '
        Me.ctxtAnnualIncome.Location = New System.Drawing.Point(161, 116)
        Me.ctxtAnnualIncome.Name = "ctxtAnnualIncome"
        Me.ctxtAnnualIncome.Size = New System.Drawing.Size(497, 22)
        Me.ctxtAnnualIncome.StyleController = Me.LayoutControl1
        Me.ctxtAnnualIncome.TabIndex = 5
        '
        'leOccupation
        '
        Me.leOccupation.Location = New System.Drawing.Point(161, 38)
        Me.leOccupation.Name = "leOccupation"
        Me.leOccupation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leOccupation.Properties.NullText = ""
        Me.leOccupation.Size = New System.Drawing.Size(497, 22)
        Me.leOccupation.StyleController = Me.LayoutControl1
        Me.leOccupation.TabIndex = 4
        '
        'ctxtFullName
        '
        Me.ctxtFullName.Location = New System.Drawing.Point(161, 12)
        Me.ctxtFullName.Name = "ctxtFullName"
        Me.ctxtFullName.Size = New System.Drawing.Size(497, 22)
        Me.ctxtFullName.StyleController = Me.LayoutControl1
        Me.ctxtFullName.TabIndex = 0
        '
        'ctxtOtherOccupation
        '
        Me.ctxtOtherOccupation.Location = New System.Drawing.Point(161, 64)
        Me.ctxtOtherOccupation.Name = "ctxtOtherOccupation"
        Me.ctxtOtherOccupation.Size = New System.Drawing.Size(497, 22)
        Me.ctxtOtherOccupation.StyleController = Me.LayoutControl1
        Me.ctxtOtherOccupation.TabIndex = 0
        '
        'ctxtNationalityOther
        '
        Me.ctxtNationalityOther.Location = New System.Drawing.Point(161, 246)
        Me.ctxtNationalityOther.Name = "ctxtNationalityOther"
        Me.ctxtNationalityOther.Size = New System.Drawing.Size(497, 22)
        Me.ctxtNationalityOther.StyleController = Me.LayoutControl1
        Me.ctxtNationalityOther.TabIndex = 0
        '
        'ctxtMothersName
        '
        Me.ctxtMothersName.Location = New System.Drawing.Point(412, 194)
        Me.ctxtMothersName.Name = "ctxtMothersName"
        Me.ctxtMothersName.Size = New System.Drawing.Size(246, 22)
        Me.ctxtMothersName.StyleController = Me.LayoutControl1
        Me.ctxtMothersName.TabIndex = 0
        '
        'ctxtFatherHusbandName
        '
        Me.ctxtFatherHusbandName.Location = New System.Drawing.Point(412, 168)
        Me.ctxtFatherHusbandName.Name = "ctxtFatherHusbandName"
        Me.ctxtFatherHusbandName.Size = New System.Drawing.Size(246, 22)
        Me.ctxtFatherHusbandName.StyleController = Me.LayoutControl1
        Me.ctxtFatherHusbandName.TabIndex = 0
        '
        'leKycNationality
        '
        Me.leKycNationality.Location = New System.Drawing.Point(161, 220)
        Me.leKycNationality.Name = "leKycNationality"
        Me.leKycNationality.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leKycNationality.Properties.NullText = ""
        Me.leKycNationality.Size = New System.Drawing.Size(497, 22)
        Me.leKycNationality.StyleController = Me.LayoutControl1
        Me.leKycNationality.TabIndex = 4
        '
        'leResidentialStatus
        '
        Me.leResidentialStatus.Location = New System.Drawing.Point(161, 90)
        Me.leResidentialStatus.Name = "leResidentialStatus"
        Me.leResidentialStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leResidentialStatus.Properties.NullText = ""
        Me.leResidentialStatus.Size = New System.Drawing.Size(497, 22)
        Me.leResidentialStatus.StyleController = Me.LayoutControl1
        Me.leResidentialStatus.TabIndex = 4
        '
        'leGender
        '
        Me.leGender.Location = New System.Drawing.Point(161, 272)
        Me.leGender.Name = "leGender"
        Me.leGender.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leGender.Properties.NullText = ""
        Me.leGender.Size = New System.Drawing.Size(497, 22)
        Me.leGender.StyleController = Me.LayoutControl1
        Me.leGender.TabIndex = 4
        '
        'leMaritalStatus
        '
        Me.leMaritalStatus.Location = New System.Drawing.Point(161, 298)
        Me.leMaritalStatus.Name = "leMaritalStatus"
        Me.leMaritalStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMaritalStatus.Properties.NullText = ""
        Me.leMaritalStatus.Size = New System.Drawing.Size(497, 22)
        Me.leMaritalStatus.StyleController = Me.LayoutControl1
        Me.leMaritalStatus.TabIndex = 4
        '
        'lefatherspouseprefix
        '
        Me.lefatherspouseprefix.Location = New System.Drawing.Point(161, 168)
        Me.lefatherspouseprefix.Name = "lefatherspouseprefix"
        Me.lefatherspouseprefix.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefatherspouseprefix.Properties.NullText = ""
        Me.lefatherspouseprefix.Size = New System.Drawing.Size(98, 22)
        Me.lefatherspouseprefix.StyleController = Me.LayoutControl1
        Me.lefatherspouseprefix.TabIndex = 4
        '
        'leFatherSpouseFlag
        '
        Me.leFatherSpouseFlag.Location = New System.Drawing.Point(161, 142)
        Me.leFatherSpouseFlag.Name = "leFatherSpouseFlag"
        Me.leFatherSpouseFlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFatherSpouseFlag.Properties.NullText = ""
        Me.leFatherSpouseFlag.Size = New System.Drawing.Size(497, 22)
        Me.leFatherSpouseFlag.StyleController = Me.LayoutControl1
        Me.leFatherSpouseFlag.TabIndex = 4
        '
        'leMotherPrefix
        '
        Me.leMotherPrefix.Location = New System.Drawing.Point(161, 194)
        Me.leMotherPrefix.Name = "leMotherPrefix"
        Me.leMotherPrefix.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMotherPrefix.Properties.NullText = ""
        Me.leMotherPrefix.Size = New System.Drawing.Size(98, 22)
        Me.leMotherPrefix.StyleController = Me.LayoutControl1
        Me.leMotherPrefix.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.leNationality, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem12, Me.LayoutControlItem3, Me.LayoutControlItem6, Me.LayoutControlItem5, Me.LayoutControlItem8, Me.LayoutControlItem4, Me.LayoutControlItem7, Me.LayoutControlItem10, Me.LayoutControlItem2, Me.LayoutControlItem9, Me.LayoutControlItem11})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(670, 363)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtFullName
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(650, 26)
        Me.LayoutControlItem1.Text = "Full Name"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(129, 16)
        '
        'leNationality
        '
        Me.leNationality.Control = Me.leKycNationality
        Me.leNationality.CustomizationFormText = "LayoutControlItem10"
        Me.leNationality.Location = New System.Drawing.Point(0, 208)
        Me.leNationality.Name = "leNationality"
        Me.leNationality.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.leNationality.Size = New System.Drawing.Size(650, 26)
        Me.leNationality.Text = "Nationality"
        Me.leNationality.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.leGender
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 260)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(650, 26)
        Me.LayoutControlItem14.Text = "Gender"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.leMaritalStatus
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 286)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(650, 26)
        Me.LayoutControlItem15.Text = "Marital Status"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.leResidentialStatus
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(650, 26)
        Me.LayoutControlItem12.Text = "Residential Status"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtNationalityOther
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 234)
        Me.LayoutControlItem3.Name = "xyz3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(650, 26)
        Me.LayoutControlItem3.Text = "Nationality Other"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.lefatherspouseprefix
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(251, 26)
        Me.LayoutControlItem6.Text = "Father Spouse Relation"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtFatherHusbandName
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(251, 156)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(399, 26)
        Me.LayoutControlItem5.Text = "Father's/Spouse Name"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.leMotherPrefix
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 182)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(251, 26)
        Me.LayoutControlItem8.Text = "Father Spouse Relation"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtMothersName
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(251, 182)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(399, 26)
        Me.LayoutControlItem4.Text = "Mother's Name"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.leFatherSpouseFlag
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 130)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(650, 26)
        Me.LayoutControlItem7.Text = "Father/Spouse Flag"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.leOccupation
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(650, 26)
        Me.LayoutControlItem10.Text = "Occupation"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtOtherOccupation
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(650, 26)
        Me.LayoutControlItem2.Text = "Other Occupation"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ctxtAnnualIncome
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(650, 26)
        Me.LayoutControlItem9.Text = "Annual Income Range"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.lenomauthmode
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(650, 31)
        Me.LayoutControlItem11.Text = "Nature of Occupation"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(129, 16)
        Me.LayoutControlItem11.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'usrEkycbasickyc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "usrEkycbasickyc"
        Me.Size = New System.Drawing.Size(674, 444)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.lenomauthmode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAnnualIncome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leOccupation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFullName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOtherOccupation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNationalityOther.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMothersName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFatherHusbandName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leKycNationality.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leResidentialStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leGender.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMaritalStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lefatherspouseprefix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFatherSpouseFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMotherPrefix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNationality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtFullName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leOccupation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtOtherOccupation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNationalityOther As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMothersName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatherHusbandName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leKycNationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leNationality As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leResidentialStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leGender As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leMaritalStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lefatherspouseprefix As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatherSpouseFlag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents leMotherPrefix As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtAnnualIncome As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lenomauthmode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
End Class
