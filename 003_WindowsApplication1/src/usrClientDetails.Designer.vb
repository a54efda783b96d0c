<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrClientDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ddpstockkradate = New DevExpress.XtraEditors.DateEdit()
        Me.lestockkrastatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.lestockkaf = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtNameasperpan = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPanNumber = New DevExpress.XtraEditors.TextEdit()
        Me.lefatherprefix = New DevExpress.XtraEditors.LookUpEdit()
        Me.lefatherspouse = New DevExpress.XtraEditors.LookUpEdit()
        Me.leGender = New DevExpress.XtraEditors.LookUpEdit()
        Me.lePrefix = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtMiddleName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLastName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFatherHusbandname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtOccupationOther = New DevExpress.XtraEditors.TextEdit()
        Me.leOccupation = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtNationalityOther = New DevExpress.XtraEditors.TextEdit()
        Me.leMaritalStatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.leNationality = New DevExpress.XtraEditors.LookUpEdit()
        Me.ddateofbirth = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtFirstName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMothersMaidenName = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ddpstockkradate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpstockkradate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lestockkrastatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lestockkaf.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNameasperpan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPanNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lefatherprefix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lefatherspouse.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leGender.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lePrefix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMiddleName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLastName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFatherHusbandname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOccupationOther.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leOccupation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNationalityOther.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMaritalStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNationality.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddateofbirth.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddateofbirth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFirstName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMothersMaidenName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ddpstockkradate)
        Me.LayoutControl1.Controls.Add(Me.lestockkrastatus)
        Me.LayoutControl1.Controls.Add(Me.lestockkaf)
        Me.LayoutControl1.Controls.Add(Me.ctxtNameasperpan)
        Me.LayoutControl1.Controls.Add(Me.ctxtPanNumber)
        Me.LayoutControl1.Controls.Add(Me.lefatherprefix)
        Me.LayoutControl1.Controls.Add(Me.lefatherspouse)
        Me.LayoutControl1.Controls.Add(Me.leGender)
        Me.LayoutControl1.Controls.Add(Me.lePrefix)
        Me.LayoutControl1.Controls.Add(Me.ctxtMiddleName)
        Me.LayoutControl1.Controls.Add(Me.ctxtLastName)
        Me.LayoutControl1.Controls.Add(Me.ctxtFatherHusbandname)
        Me.LayoutControl1.Controls.Add(Me.ctxtOccupationOther)
        Me.LayoutControl1.Controls.Add(Me.leOccupation)
        Me.LayoutControl1.Controls.Add(Me.ctxtNationalityOther)
        Me.LayoutControl1.Controls.Add(Me.leMaritalStatus)
        Me.LayoutControl1.Controls.Add(Me.leNationality)
        Me.LayoutControl1.Controls.Add(Me.ddateofbirth)
        Me.LayoutControl1.Controls.Add(Me.ctxtFirstName)
        Me.LayoutControl1.Controls.Add(Me.ctxtMothersMaidenName)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(722, 291)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ddpstockkradate
        '
        Me.ddpstockkradate.EditValue = Nothing
        Me.ddpstockkradate.Location = New System.Drawing.Point(483, 236)
        Me.ddpstockkradate.Name = "ddpstockkradate"
        Me.ddpstockkradate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpstockkradate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpstockkradate.Size = New System.Drawing.Size(215, 20)
        Me.ddpstockkradate.StyleController = Me.LayoutControl1
        Me.ddpstockkradate.TabIndex = 27
        '
        'lestockkrastatus
        '
        Me.lestockkrastatus.Location = New System.Drawing.Point(149, 236)
        Me.lestockkrastatus.Name = "lestockkrastatus"
        Me.lestockkrastatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lestockkrastatus.Properties.NullText = ""
        Me.lestockkrastatus.Size = New System.Drawing.Size(205, 20)
        Me.lestockkrastatus.StyleController = Me.LayoutControl1
        Me.lestockkrastatus.TabIndex = 26
        '
        'lestockkaf
        '
        Me.lestockkaf.Location = New System.Drawing.Point(483, 212)
        Me.lestockkaf.Name = "lestockkaf"
        Me.lestockkaf.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lestockkaf.Properties.NullText = ""
        Me.lestockkaf.Size = New System.Drawing.Size(215, 20)
        Me.lestockkaf.StyleController = Me.LayoutControl1
        Me.lestockkaf.TabIndex = 25
        '
        'ctxtNameasperpan
        '
        Me.ctxtNameasperpan.Location = New System.Drawing.Point(148, 212)
        Me.ctxtNameasperpan.Name = "ctxtNameasperpan"
        Me.ctxtNameasperpan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNameasperpan.Properties.Tag = "A"
        Me.ctxtNameasperpan.Size = New System.Drawing.Size(206, 20)
        Me.ctxtNameasperpan.StyleController = Me.LayoutControl1
        Me.ctxtNameasperpan.TabIndex = 24
        '
        'ctxtPanNumber
        '
        Me.ctxtPanNumber.Location = New System.Drawing.Point(483, 188)
        Me.ctxtPanNumber.Name = "ctxtPanNumber"
        Me.ctxtPanNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPanNumber.Properties.MaxLength = 10
        Me.ctxtPanNumber.Properties.Tag = ""
        Me.ctxtPanNumber.Size = New System.Drawing.Size(215, 20)
        Me.ctxtPanNumber.StyleController = Me.LayoutControl1
        Me.ctxtPanNumber.TabIndex = 23
        Me.ctxtPanNumber.Tag = "G"
        '
        'lefatherprefix
        '
        Me.lefatherprefix.Location = New System.Drawing.Point(255, 164)
        Me.lefatherprefix.Name = "lefatherprefix"
        Me.lefatherprefix.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefatherprefix.Properties.NullText = ""
        Me.lefatherprefix.Size = New System.Drawing.Size(100, 20)
        Me.lefatherprefix.StyleController = Me.LayoutControl1
        Me.lefatherprefix.TabIndex = 22
        '
        'lefatherspouse
        '
        Me.lefatherspouse.Location = New System.Drawing.Point(148, 164)
        Me.lefatherspouse.Name = "lefatherspouse"
        Me.lefatherspouse.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefatherspouse.Properties.NullText = ""
        Me.lefatherspouse.Size = New System.Drawing.Size(98, 20)
        Me.lefatherspouse.StyleController = Me.LayoutControl1
        Me.lefatherspouse.TabIndex = 21
        '
        'leGender
        '
        Me.leGender.Location = New System.Drawing.Point(482, 44)
        Me.leGender.Name = "leGender"
        Me.leGender.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leGender.Properties.NullText = ""
        Me.leGender.Size = New System.Drawing.Size(216, 20)
        Me.leGender.StyleController = Me.LayoutControl1
        Me.leGender.TabIndex = 20
        '
        'lePrefix
        '
        Me.lePrefix.Location = New System.Drawing.Point(148, 44)
        Me.lePrefix.Name = "lePrefix"
        Me.lePrefix.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lePrefix.Properties.NullText = ""
        Me.lePrefix.Size = New System.Drawing.Size(206, 20)
        Me.lePrefix.StyleController = Me.LayoutControl1
        Me.lePrefix.TabIndex = 19
        '
        'ctxtMiddleName
        '
        Me.ctxtMiddleName.Location = New System.Drawing.Point(322, 68)
        Me.ctxtMiddleName.Name = "ctxtMiddleName"
        Me.ctxtMiddleName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMiddleName.Properties.Tag = "A"
        Me.ctxtMiddleName.Size = New System.Drawing.Size(183, 20)
        Me.ctxtMiddleName.StyleController = Me.LayoutControl1
        Me.ctxtMiddleName.TabIndex = 18
        '
        'ctxtLastName
        '
        Me.ctxtLastName.Location = New System.Drawing.Point(514, 68)
        Me.ctxtLastName.Name = "ctxtLastName"
        Me.ctxtLastName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtLastName.Properties.Tag = "A"
        Me.ctxtLastName.Size = New System.Drawing.Size(184, 20)
        Me.ctxtLastName.StyleController = Me.LayoutControl1
        Me.ctxtLastName.TabIndex = 17
        '
        'ctxtFatherHusbandname
        '
        Me.ctxtFatherHusbandname.Location = New System.Drawing.Point(483, 164)
        Me.ctxtFatherHusbandname.Name = "ctxtFatherHusbandname"
        Me.ctxtFatherHusbandname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFatherHusbandname.Properties.Tag = "A"
        Me.ctxtFatherHusbandname.Size = New System.Drawing.Size(215, 20)
        Me.ctxtFatherHusbandname.StyleController = Me.LayoutControl1
        Me.ctxtFatherHusbandname.TabIndex = 12
        '
        'ctxtOccupationOther
        '
        Me.ctxtOccupationOther.Enabled = False
        Me.ctxtOccupationOther.Location = New System.Drawing.Point(483, 140)
        Me.ctxtOccupationOther.Name = "ctxtOccupationOther"
        Me.ctxtOccupationOther.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOccupationOther.Size = New System.Drawing.Size(215, 20)
        Me.ctxtOccupationOther.StyleController = Me.LayoutControl1
        Me.ctxtOccupationOther.TabIndex = 11
        '
        'leOccupation
        '
        Me.leOccupation.Location = New System.Drawing.Point(148, 140)
        Me.leOccupation.Name = "leOccupation"
        Me.leOccupation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leOccupation.Properties.NullText = ""
        Me.leOccupation.Size = New System.Drawing.Size(207, 20)
        Me.leOccupation.StyleController = Me.LayoutControl1
        Me.leOccupation.TabIndex = 10
        '
        'ctxtNationalityOther
        '
        Me.ctxtNationalityOther.Enabled = False
        Me.ctxtNationalityOther.Location = New System.Drawing.Point(483, 92)
        Me.ctxtNationalityOther.Name = "ctxtNationalityOther"
        Me.ctxtNationalityOther.Size = New System.Drawing.Size(215, 20)
        Me.ctxtNationalityOther.StyleController = Me.LayoutControl1
        Me.ctxtNationalityOther.TabIndex = 9
        '
        'leMaritalStatus
        '
        Me.leMaritalStatus.Location = New System.Drawing.Point(148, 116)
        Me.leMaritalStatus.Name = "leMaritalStatus"
        Me.leMaritalStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMaritalStatus.Properties.NullText = ""
        Me.leMaritalStatus.Size = New System.Drawing.Size(207, 20)
        Me.leMaritalStatus.StyleController = Me.LayoutControl1
        Me.leMaritalStatus.TabIndex = 8
        '
        'leNationality
        '
        Me.leNationality.Location = New System.Drawing.Point(148, 92)
        Me.leNationality.Name = "leNationality"
        Me.leNationality.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNationality.Properties.NullText = ""
        Me.leNationality.Size = New System.Drawing.Size(207, 20)
        Me.leNationality.StyleController = Me.LayoutControl1
        Me.leNationality.TabIndex = 7
        '
        'ddateofbirth
        '
        Me.ddateofbirth.EditValue = Nothing
        Me.ddateofbirth.Location = New System.Drawing.Point(483, 116)
        Me.ddateofbirth.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddateofbirth.Name = "ddateofbirth"
        Me.ddateofbirth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddateofbirth.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddateofbirth.Properties.CalendarTimeProperties.TouchUIMaxValue = New Date(9999, 12, 31, 0, 0, 0, 0)
        Me.ddateofbirth.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddateofbirth.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddateofbirth.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddateofbirth.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddateofbirth.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddateofbirth.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddateofbirth.Properties.MinValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.ddateofbirth.Size = New System.Drawing.Size(215, 20)
        Me.ddateofbirth.StyleController = Me.LayoutControl1
        Me.ddateofbirth.TabIndex = 6
        '
        'ctxtFirstName
        '
        Me.ctxtFirstName.Location = New System.Drawing.Point(148, 68)
        Me.ctxtFirstName.Name = "ctxtFirstName"
        Me.ctxtFirstName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFirstName.Properties.Tag = "A"
        Me.ctxtFirstName.Size = New System.Drawing.Size(165, 20)
        Me.ctxtFirstName.StyleController = Me.LayoutControl1
        Me.ctxtFirstName.TabIndex = 5
        '
        'ctxtMothersMaidenName
        '
        Me.ctxtMothersMaidenName.Location = New System.Drawing.Point(148, 188)
        Me.ctxtMothersMaidenName.Name = "ctxtMothersMaidenName"
        Me.ctxtMothersMaidenName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMothersMaidenName.Properties.Tag = "A"
        Me.ctxtMothersMaidenName.Size = New System.Drawing.Size(206, 20)
        Me.ctxtMothersMaidenName.StyleController = Me.LayoutControl1
        Me.ctxtMothersMaidenName.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(722, 291)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlItem1, Me.LayoutControlItem6, Me.LayoutControlItem3, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem9, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem20})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(702, 260)
        Me.LayoutControlGroup2.Text = "Personal Details"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtFirstName
        Me.LayoutControlItem2.CustomizationFormText = "First Name*"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(293, 24)
        Me.LayoutControlItem2.Text = "First Name*"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(121, 14)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.leMaritalStatus
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(335, 24)
        Me.LayoutControlItem5.Text = "Marital Status*"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(121, 14)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.leNationality
        Me.LayoutControlItem4.CustomizationFormText = "Nationality*"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(335, 24)
        Me.LayoutControlItem4.Text = "Nationality*"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(121, 14)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtMothersMaidenName
        Me.LayoutControlItem1.CustomizationFormText = "Mothers Maiden Name*"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(334, 24)
        Me.LayoutControlItem1.Text = "Mothers Maiden Name*"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(121, 14)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtNationalityOther
        Me.LayoutControlItem6.CustomizationFormText = "Please Specify*"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(335, 48)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(343, 24)
        Me.LayoutControlItem6.Text = "Please Specify*"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(121, 14)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ddateofbirth
        Me.LayoutControlItem3.CustomizationFormText = "Date of Birth*"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(335, 72)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(343, 24)
        Me.LayoutControlItem3.Text = "Date of Birth*"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(121, 14)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.leOccupation
        Me.LayoutControlItem7.CustomizationFormText = "Occupation*"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(335, 24)
        Me.LayoutControlItem7.Text = "Occupation*"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(121, 14)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtOccupationOther
        Me.LayoutControlItem8.CustomizationFormText = "Please Specify*"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(335, 96)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(343, 24)
        Me.LayoutControlItem8.Text = "Please Specify*"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(121, 14)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ctxtLastName
        Me.LayoutControlItem14.CustomizationFormText = " "
        Me.LayoutControlItem14.Location = New System.Drawing.Point(485, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(193, 24)
        Me.LayoutControlItem14.Text = " "
        Me.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(5, 13)
        Me.LayoutControlItem14.TextToControlDistance = 0
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.ctxtMiddleName
        Me.LayoutControlItem15.CustomizationFormText = " "
        Me.LayoutControlItem15.Location = New System.Drawing.Point(293, 24)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(192, 24)
        Me.LayoutControlItem15.Text = " "
        Me.LayoutControlItem15.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(5, 13)
        Me.LayoutControlItem15.TextToControlDistance = 0
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.lePrefix
        Me.LayoutControlItem16.CustomizationFormText = "Prefix*"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(334, 24)
        Me.LayoutControlItem16.Text = "Prefix*"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(121, 14)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.leGender
        Me.LayoutControlItem10.CustomizationFormText = "Gender*"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(334, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(344, 24)
        Me.LayoutControlItem10.Text = "Gender*"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(121, 14)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.lefatherspouse
        Me.LayoutControlItem11.CustomizationFormText = "Fathers Spouse*"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(226, 24)
        Me.LayoutControlItem11.Text = "Fathers Spouse*"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(121, 14)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ctxtFatherHusbandname
        Me.LayoutControlItem9.CustomizationFormText = "Fathers/ Husbands Name*"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(335, 120)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(343, 24)
        Me.LayoutControlItem9.Text = "Fathers/ Husbands Name*"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(121, 14)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.lefatherprefix
        Me.LayoutControlItem12.CustomizationFormText = " "
        Me.LayoutControlItem12.Location = New System.Drawing.Point(226, 120)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(109, 24)
        Me.LayoutControlItem12.Text = " "
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(5, 13)
        Me.LayoutControlItem12.TextToControlDistance = 0
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.ctxtPanNumber
        Me.LayoutControlItem13.CustomizationFormText = "PAN Number*"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(334, 144)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(344, 24)
        Me.LayoutControlItem13.Text = "PAN Number*"
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(120, 14)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.ctxtNameasperpan
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(334, 24)
        Me.LayoutControlItem17.Text = "Name as per Pan*"
        Me.LayoutControlItem17.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(100, 20)
        Me.LayoutControlItem17.TextToControlDistance = 16
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.lestockkaf
        Me.LayoutControlItem18.Location = New System.Drawing.Point(334, 168)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(344, 24)
        Me.LayoutControlItem18.Text = "Stock Keeping Authority (SKA)*"
        Me.LayoutControlItem18.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(117, 14)
        Me.LayoutControlItem18.TextToControlDistance = 0
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.lestockkrastatus
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 192)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(334, 24)
        Me.LayoutControlItem19.Text = "SKA Status*"
        Me.LayoutControlItem19.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(55, 20)
        Me.LayoutControlItem19.TextToControlDistance = 62
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ddpstockkradate
        Me.LayoutControlItem20.Location = New System.Drawing.Point(334, 192)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(344, 24)
        Me.LayoutControlItem20.Text = "SKA Registration Date*"
        Me.LayoutControlItem20.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem20.TextToControlDistance = 67
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 260)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(702, 11)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'stcTextController
        '
        Me.stcTextController.Appearance.BackColor = System.Drawing.Color.White
        Me.stcTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.Appearance.Options.UseBackColor = True
        Me.stcTextController.Appearance.Options.UseFont = True
        Me.stcTextController.Appearance.Options.UseForeColor = True
        Me.stcTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextController.AppearanceDisabled.Options.UseFont = True
        Me.stcTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDown.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextController.AppearanceFocused.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextController.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'usrClientDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "usrClientDetails"
        Me.Size = New System.Drawing.Size(722, 291)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ddpstockkradate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpstockkradate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lestockkrastatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lestockkaf.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNameasperpan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPanNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lefatherprefix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lefatherspouse.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leGender.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lePrefix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMiddleName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLastName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFatherHusbandname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOccupationOther.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leOccupation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNationalityOther.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMaritalStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNationality.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddateofbirth.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddateofbirth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFirstName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMothersMaidenName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents leMaritalStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leNationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddateofbirth As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtFirstName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMothersMaidenName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtNationalityOther As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leOccupation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtFatherHusbandname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtOccupationOther As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtMiddleName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLastName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lefatherspouse As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leGender As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lePrefix As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lefatherprefix As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtPanNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpstockkradate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lestockkrastatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lestockkaf As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtNameasperpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents stcTextController As DevExpress.XtraEditors.StyleController
End Class
