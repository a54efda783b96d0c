<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class usrAcEkycProfile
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
        Me.ctxtNameAsPerPan = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMName = New DevExpress.XtraEditors.TextEdit()
        Me.leOccupation = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtFName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtOtherOccupation = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNationalityOther = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMothersMaidenName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFatherHusbandName = New DevExpress.XtraEditors.TextEdit()
        Me.leKycNationality = New DevExpress.XtraEditors.LookUpEdit()
        Me.leGender = New DevExpress.XtraEditors.LookUpEdit()
        Me.leMaritalStatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.lefatherspouseprefix = New DevExpress.XtraEditors.LookUpEdit()
        Me.leFatherSpouseFlag = New DevExpress.XtraEditors.LookUpEdit()
        Me.leNamePrefix = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtResPhoneNumber = New DevExpress.XtraEditors.TextEdit()
        Me.leResidentialStatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.leNationality = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.leNationality1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.GrpCtrlProfileReject = New DevExpress.XtraEditors.GroupControl()
        Me.LayCtrlProfileReject = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtRejectRemarkProfile = New DevExpress.XtraEditors.TextEdit()
        Me.chkRejectprofile = New DevExpress.XtraEditors.CheckEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LatCtrlItemRemark = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtNameAsPerPan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leOccupation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOtherOccupation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNationalityOther.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMothersMaidenName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFatherHusbandName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leKycNationality.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leGender.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMaritalStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lefatherspouseprefix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFatherSpouseFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNamePrefix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtResPhoneNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leResidentialStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNationality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNationality1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpCtrlProfileReject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCtrlProfileReject.SuspendLayout()
        CType(Me.LayCtrlProfileReject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlProfileReject.SuspendLayout()
        CType(Me.ctxtRejectRemarkProfile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkRejectprofile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LatCtrlItemRemark, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupControl1.Size = New System.Drawing.Size(653, 359)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "GroupControl1"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ctxtNameAsPerPan)
        Me.LayoutControl1.Controls.Add(Me.ctxtLName)
        Me.LayoutControl1.Controls.Add(Me.ctxtMName)
        Me.LayoutControl1.Controls.Add(Me.leOccupation)
        Me.LayoutControl1.Controls.Add(Me.ctxtFName)
        Me.LayoutControl1.Controls.Add(Me.ctxtOtherOccupation)
        Me.LayoutControl1.Controls.Add(Me.ctxtNationalityOther)
        Me.LayoutControl1.Controls.Add(Me.ctxtMothersMaidenName)
        Me.LayoutControl1.Controls.Add(Me.ctxtFatherHusbandName)
        Me.LayoutControl1.Controls.Add(Me.leKycNationality)
        Me.LayoutControl1.Controls.Add(Me.leGender)
        Me.LayoutControl1.Controls.Add(Me.leMaritalStatus)
        Me.LayoutControl1.Controls.Add(Me.lefatherspouseprefix)
        Me.LayoutControl1.Controls.Add(Me.leFatherSpouseFlag)
        Me.LayoutControl1.Controls.Add(Me.leNamePrefix)
        Me.LayoutControl1.Controls.Add(Me.ctxtResPhoneNumber)
        Me.LayoutControl1.Controls.Add(Me.leResidentialStatus)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 25)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(649, 332)
        Me.LayoutControl1.TabIndex = 1
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtNameAsPerPan
        '
        Me.ctxtNameAsPerPan.Location = New System.Drawing.Point(152, 60)
        Me.ctxtNameAsPerPan.Name = "ctxtNameAsPerPan"
        Me.ctxtNameAsPerPan.Size = New System.Drawing.Size(485, 20)
        Me.ctxtNameAsPerPan.StyleController = Me.LayoutControl1
        Me.ctxtNameAsPerPan.TabIndex = 8
        '
        'ctxtLName
        '
        Me.ctxtLName.Location = New System.Drawing.Point(456, 36)
        Me.ctxtLName.Name = "ctxtLName"
        Me.ctxtLName.Size = New System.Drawing.Size(181, 20)
        Me.ctxtLName.StyleController = Me.LayoutControl1
        Me.ctxtLName.TabIndex = 7
        '
        'ctxtMName
        '
        Me.ctxtMName.Location = New System.Drawing.Point(309, 36)
        Me.ctxtMName.Name = "ctxtMName"
        Me.ctxtMName.Size = New System.Drawing.Size(143, 20)
        Me.ctxtMName.StyleController = Me.LayoutControl1
        Me.ctxtMName.TabIndex = 6
        '
        'leOccupation
        '
        Me.leOccupation.Location = New System.Drawing.Point(152, 204)
        Me.leOccupation.Name = "leOccupation"
        Me.leOccupation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leOccupation.Properties.NullText = ""
        Me.leOccupation.Size = New System.Drawing.Size(154, 20)
        Me.leOccupation.StyleController = Me.LayoutControl1
        Me.leOccupation.TabIndex = 4
        '
        'ctxtFName
        '
        Me.ctxtFName.Location = New System.Drawing.Point(152, 36)
        Me.ctxtFName.Name = "ctxtFName"
        Me.ctxtFName.Size = New System.Drawing.Size(153, 20)
        Me.ctxtFName.StyleController = Me.LayoutControl1
        Me.ctxtFName.TabIndex = 0
        '
        'ctxtOtherOccupation
        '
        Me.ctxtOtherOccupation.Location = New System.Drawing.Point(450, 204)
        Me.ctxtOtherOccupation.Name = "ctxtOtherOccupation"
        Me.ctxtOtherOccupation.Size = New System.Drawing.Size(187, 20)
        Me.ctxtOtherOccupation.StyleController = Me.LayoutControl1
        Me.ctxtOtherOccupation.TabIndex = 0
        '
        'ctxtNationalityOther
        '
        Me.ctxtNationalityOther.Location = New System.Drawing.Point(450, 180)
        Me.ctxtNationalityOther.Name = "ctxtNationalityOther"
        Me.ctxtNationalityOther.Size = New System.Drawing.Size(187, 20)
        Me.ctxtNationalityOther.StyleController = Me.LayoutControl1
        Me.ctxtNationalityOther.TabIndex = 0
        '
        'ctxtMothersMaidenName
        '
        Me.ctxtMothersMaidenName.Location = New System.Drawing.Point(152, 132)
        Me.ctxtMothersMaidenName.Name = "ctxtMothersMaidenName"
        Me.ctxtMothersMaidenName.Size = New System.Drawing.Size(485, 20)
        Me.ctxtMothersMaidenName.StyleController = Me.LayoutControl1
        Me.ctxtMothersMaidenName.TabIndex = 0
        '
        'ctxtFatherHusbandName
        '
        Me.ctxtFatherHusbandName.Location = New System.Drawing.Point(152, 108)
        Me.ctxtFatherHusbandName.Name = "ctxtFatherHusbandName"
        Me.ctxtFatherHusbandName.Size = New System.Drawing.Size(485, 20)
        Me.ctxtFatherHusbandName.StyleController = Me.LayoutControl1
        Me.ctxtFatherHusbandName.TabIndex = 0
        '
        'leKycNationality
        '
        Me.leKycNationality.Location = New System.Drawing.Point(152, 180)
        Me.leKycNationality.Name = "leKycNationality"
        Me.leKycNationality.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leKycNationality.Properties.NullText = ""
        Me.leKycNationality.Size = New System.Drawing.Size(154, 20)
        Me.leKycNationality.StyleController = Me.LayoutControl1
        Me.leKycNationality.TabIndex = 4
        '
        'leGender
        '
        Me.leGender.Location = New System.Drawing.Point(152, 156)
        Me.leGender.Name = "leGender"
        Me.leGender.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leGender.Properties.NullText = ""
        Me.leGender.Size = New System.Drawing.Size(485, 20)
        Me.leGender.StyleController = Me.LayoutControl1
        Me.leGender.TabIndex = 4
        '
        'leMaritalStatus
        '
        Me.leMaritalStatus.Location = New System.Drawing.Point(152, 228)
        Me.leMaritalStatus.Name = "leMaritalStatus"
        Me.leMaritalStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMaritalStatus.Properties.NullText = ""
        Me.leMaritalStatus.Size = New System.Drawing.Size(485, 20)
        Me.leMaritalStatus.StyleController = Me.LayoutControl1
        Me.leMaritalStatus.TabIndex = 4
        '
        'lefatherspouseprefix
        '
        Me.lefatherspouseprefix.Location = New System.Drawing.Point(449, 84)
        Me.lefatherspouseprefix.Name = "lefatherspouseprefix"
        Me.lefatherspouseprefix.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefatherspouseprefix.Properties.NullText = ""
        Me.lefatherspouseprefix.Size = New System.Drawing.Size(188, 20)
        Me.lefatherspouseprefix.StyleController = Me.LayoutControl1
        Me.lefatherspouseprefix.TabIndex = 4
        '
        'leFatherSpouseFlag
        '
        Me.leFatherSpouseFlag.Location = New System.Drawing.Point(152, 84)
        Me.leFatherSpouseFlag.Name = "leFatherSpouseFlag"
        Me.leFatherSpouseFlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFatherSpouseFlag.Properties.NullText = ""
        Me.leFatherSpouseFlag.Size = New System.Drawing.Size(153, 20)
        Me.leFatherSpouseFlag.StyleController = Me.LayoutControl1
        Me.leFatherSpouseFlag.TabIndex = 4
        '
        'leNamePrefix
        '
        Me.leNamePrefix.Location = New System.Drawing.Point(152, 12)
        Me.leNamePrefix.Name = "leNamePrefix"
        Me.leNamePrefix.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNamePrefix.Properties.NullText = ""
        Me.leNamePrefix.Size = New System.Drawing.Size(154, 20)
        Me.leNamePrefix.StyleController = Me.LayoutControl1
        Me.leNamePrefix.TabIndex = 4
        '
        'ctxtResPhoneNumber
        '
        Me.ctxtResPhoneNumber.Location = New System.Drawing.Point(152, 276)
        Me.ctxtResPhoneNumber.Name = "ctxtResPhoneNumber"
        Me.ctxtResPhoneNumber.Size = New System.Drawing.Size(485, 20)
        Me.ctxtResPhoneNumber.StyleController = Me.LayoutControl1
        Me.ctxtResPhoneNumber.TabIndex = 0
        '
        'leResidentialStatus
        '
        Me.leResidentialStatus.Location = New System.Drawing.Point(152, 252)
        Me.leResidentialStatus.Name = "leResidentialStatus"
        Me.leResidentialStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leResidentialStatus.Properties.NullText = ""
        Me.leResidentialStatus.Size = New System.Drawing.Size(485, 20)
        Me.leResidentialStatus.StyleController = Me.LayoutControl1
        Me.leResidentialStatus.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem8, Me.LayoutControlItem11, Me.LayoutControlItem13, Me.EmptySpaceItem1, Me.LayoutControlItem16, Me.LayoutControlItem7, Me.LayoutControlItem4, Me.LayoutControlItem15, Me.leNationality, Me.LayoutControlItem14, Me.LayoutControlItem3, Me.LayoutControlItem10, Me.LayoutControlItem2, Me.LayoutControlItem5, Me.leNationality1, Me.LayoutControlItem6, Me.LayoutControlItem9})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(649, 332)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtFName
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem14"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(297, 24)
        Me.LayoutControlItem1.Text = "First Name"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.leNamePrefix
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem3"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(298, 24)
        Me.LayoutControlItem8.Text = "Prefix"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ctxtMName
        Me.LayoutControlItem11.Location = New System.Drawing.Point(297, 24)
        Me.LayoutControlItem11.Name = "LayoutControlItem17"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(147, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.ctxtLName
        Me.LayoutControlItem13.Location = New System.Drawing.Point(444, 24)
        Me.LayoutControlItem13.Name = "LayoutControlItem12"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(185, 24)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(298, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(331, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.ctxtNameAsPerPan
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(629, 24)
        Me.LayoutControlItem16.Text = "Name As Per Pan"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.leFatherSpouseFlag
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem7.Name = "LayoutControlItem5"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(297, 24)
        Me.LayoutControlItem7.Text = "Father/Spouse"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtMothersMaidenName
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(629, 24)
        Me.LayoutControlItem4.Text = "Mother Maiden Name"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.leMaritalStatus
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 216)
        Me.LayoutControlItem15.Name = "LayoutControlItem17"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(629, 24)
        Me.LayoutControlItem15.Text = "Marital Status"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(129, 16)
        '
        'leNationality
        '
        Me.leNationality.Control = Me.leKycNationality
        Me.leNationality.CustomizationFormText = "LayoutControlItem3"
        Me.leNationality.Location = New System.Drawing.Point(0, 168)
        Me.leNationality.Name = "leNationality"
        Me.leNationality.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.leNationality.Size = New System.Drawing.Size(298, 24)
        Me.leNationality.Text = "Nationality"
        Me.leNationality.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.leGender
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem14.Name = "LayoutControlItem16"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(629, 24)
        Me.LayoutControlItem14.Text = "Gender"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtNationalityOther
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(298, 168)
        Me.LayoutControlItem3.Name = "LayoutControlItem4"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(331, 24)
        Me.LayoutControlItem3.Text = "Nationality Other"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.leOccupation
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 192)
        Me.LayoutControlItem10.Name = "LayoutControlItem16"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(298, 24)
        Me.LayoutControlItem10.Text = "Occupation Classification"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtOtherOccupation
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(298, 192)
        Me.LayoutControlItem2.Name = "LayoutControlItem1"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(331, 24)
        Me.LayoutControlItem2.Text = "Occupation Other"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtFatherHusbandName
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem5.Name = "LayoutControlItem6"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(629, 24)
        Me.LayoutControlItem5.Text = "Father/Spouse Name"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(129, 16)
        '
        'leNationality1
        '
        Me.leNationality1.Control = Me.leResidentialStatus
        Me.leNationality1.CustomizationFormText = "LayoutControlItem3"
        Me.leNationality1.Location = New System.Drawing.Point(0, 240)
        Me.leNationality1.Name = "LayoutControlItem13"
        Me.leNationality1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.leNationality1.Size = New System.Drawing.Size(629, 24)
        Me.leNationality1.Text = "Residential Status"
        Me.leNationality1.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.lefatherspouseprefix
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(297, 72)
        Me.LayoutControlItem6.Name = "LayoutControlItem7"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(332, 24)
        Me.LayoutControlItem6.Text = "Prefix"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(129, 16)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ctxtResPhoneNumber
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 264)
        Me.LayoutControlItem9.Name = "LayoutControlItem14"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(629, 48)
        Me.LayoutControlItem9.Text = "Residence No."
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(129, 16)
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
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 240)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(665, 73)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'GrpCtrlProfileReject
        '
        Me.GrpCtrlProfileReject.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.GrpCtrlProfileReject.AppearanceCaption.Options.UseFont = True
        Me.GrpCtrlProfileReject.Controls.Add(Me.LayCtrlProfileReject)
        Me.GrpCtrlProfileReject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpCtrlProfileReject.Enabled = False
        Me.GrpCtrlProfileReject.Location = New System.Drawing.Point(0, 359)
        Me.GrpCtrlProfileReject.Name = "GrpCtrlProfileReject"
        Me.GrpCtrlProfileReject.Size = New System.Drawing.Size(653, 84)
        Me.GrpCtrlProfileReject.TabIndex = 2
        Me.GrpCtrlProfileReject.Text = "Profile Rejection"
        '
        'LayCtrlProfileReject
        '
        Me.LayCtrlProfileReject.Appearance.Control.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LayCtrlProfileReject.Appearance.Control.Options.UseFont = True
        Me.LayCtrlProfileReject.Controls.Add(Me.ctxtRejectRemarkProfile)
        Me.LayCtrlProfileReject.Controls.Add(Me.chkRejectprofile)
        Me.LayCtrlProfileReject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlProfileReject.Location = New System.Drawing.Point(2, 25)
        Me.LayCtrlProfileReject.Name = "LayCtrlProfileReject"
        Me.LayCtrlProfileReject.Root = Me.Root
        Me.LayCtrlProfileReject.Size = New System.Drawing.Size(649, 57)
        Me.LayCtrlProfileReject.TabIndex = 0
        Me.LayCtrlProfileReject.Text = "LayoutControl1"
        '
        'ctxtRejectRemarkProfile
        '
        Me.ctxtRejectRemarkProfile.Location = New System.Drawing.Point(153, 12)
        Me.ctxtRejectRemarkProfile.Name = "ctxtRejectRemarkProfile"
        Me.ctxtRejectRemarkProfile.Size = New System.Drawing.Size(484, 24)
        Me.ctxtRejectRemarkProfile.StyleController = Me.LayCtrlProfileReject
        Me.ctxtRejectRemarkProfile.TabIndex = 5
        '
        'chkRejectprofile
        '
        Me.chkRejectprofile.Location = New System.Drawing.Point(20, 12)
        Me.chkRejectprofile.Name = "chkRejectprofile"
        Me.chkRejectprofile.Properties.Caption = "Reject"
        Me.chkRejectprofile.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkRejectprofile.Size = New System.Drawing.Size(65, 22)
        Me.chkRejectprofile.StyleController = Me.LayCtrlProfileReject
        Me.chkRejectprofile.TabIndex = 4
        '
        'Root
        '
        Me.Root.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Root.AppearanceGroup.Options.UseFont = True
        Me.Root.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Root.AppearanceItemCaption.Options.UseFont = True
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem12, Me.LatCtrlItemRemark})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(649, 57)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.chkRejectprofile
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem179"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(77, 37)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LatCtrlItemRemark
        '
        Me.LatCtrlItemRemark.Control = Me.ctxtRejectRemarkProfile
        Me.LatCtrlItemRemark.Location = New System.Drawing.Point(77, 0)
        Me.LatCtrlItemRemark.Name = "LatCtrlItemRemark"
        Me.LatCtrlItemRemark.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LatCtrlItemRemark.Size = New System.Drawing.Size(552, 37)
        Me.LatCtrlItemRemark.Text = "Reason"
        Me.LatCtrlItemRemark.TextSize = New System.Drawing.Size(53, 18)
        '
        'usrAcEkycProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GrpCtrlProfileReject)
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "usrAcEkycProfile"
        Me.Size = New System.Drawing.Size(653, 443)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtNameAsPerPan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leOccupation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOtherOccupation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNationalityOther.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMothersMaidenName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFatherHusbandName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leKycNationality.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leGender.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMaritalStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lefatherspouseprefix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFatherSpouseFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNamePrefix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtResPhoneNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leResidentialStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNationality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNationality1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpCtrlProfileReject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCtrlProfileReject.ResumeLayout(False)
        CType(Me.LayCtrlProfileReject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlProfileReject.ResumeLayout(False)
        CType(Me.ctxtRejectRemarkProfile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkRejectprofile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LatCtrlItemRemark, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtNameAsPerPan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leOccupation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtFName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtOtherOccupation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNationalityOther As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMothersMaidenName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatherHusbandName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leKycNationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leGender As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leMaritalStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefatherspouseprefix As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatherSpouseFlag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leNamePrefix As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leNationality As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtResPhoneNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leResidentialStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leNationality1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents GrpCtrlProfileReject As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayCtrlProfileReject As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtRejectRemarkProfile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkRejectprofile As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LatCtrlItemRemark As DevExpress.XtraLayout.LayoutControlItem
End Class
