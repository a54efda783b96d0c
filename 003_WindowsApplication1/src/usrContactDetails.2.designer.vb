<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrContactDetails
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkFamilyFlag = New DevExpress.XtraEditors.CheckEdit()
        Me.leRelationship = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkEconfirmation = New DevExpress.XtraEditors.CheckEdit()
        Me.leTypeOfServices = New DevExpress.XtraEditors.LookUpEdit()
        Me.leMobileRelation = New DevExpress.XtraEditors.LookUpEdit()
        Me.leEmailRelation = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtFaxNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRegNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMasterPan = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtOfficeNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtStdCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEmailId = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMobile = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblMobile = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkFamilyFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leRelationship.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEconfirmation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leTypeOfServices.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMobileRelation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leEmailRelation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFaxNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRegNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMasterPan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOfficeNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtStdCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMobile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.chkFamilyFlag)
        Me.LayoutControl1.Controls.Add(Me.leRelationship)
        Me.LayoutControl1.Controls.Add(Me.chkEconfirmation)
        Me.LayoutControl1.Controls.Add(Me.leTypeOfServices)
        Me.LayoutControl1.Controls.Add(Me.leMobileRelation)
        Me.LayoutControl1.Controls.Add(Me.leEmailRelation)
        Me.LayoutControl1.Controls.Add(Me.ctxtFaxNo)
        Me.LayoutControl1.Controls.Add(Me.ctxtRegNo)
        Me.LayoutControl1.Controls.Add(Me.ctxtMasterPan)
        Me.LayoutControl1.Controls.Add(Me.ctxtOfficeNo)
        Me.LayoutControl1.Controls.Add(Me.ctxtStdCode)
        Me.LayoutControl1.Controls.Add(Me.ctxtEmailId)
        Me.LayoutControl1.Controls.Add(Me.ctxtMobile)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(742, 235)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'chkFamilyFlag
        '
        Me.chkFamilyFlag.Location = New System.Drawing.Point(32, 164)
        Me.chkFamilyFlag.Name = "chkFamilyFlag"
        Me.chkFamilyFlag.Properties.Caption = "Family Flag"
        Me.chkFamilyFlag.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkFamilyFlag.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkFamilyFlag.Properties.ValueChecked = "Y"
        Me.chkFamilyFlag.Properties.ValueGrayed = "N"
        Me.chkFamilyFlag.Properties.ValueUnchecked = "N"
        Me.chkFamilyFlag.Size = New System.Drawing.Size(132, 19)
        Me.chkFamilyFlag.StyleController = Me.LayoutControl1
        Me.chkFamilyFlag.TabIndex = 22
        '
        'leRelationship
        '
        Me.leRelationship.Location = New System.Drawing.Point(147, 187)
        Me.leRelationship.Name = "leRelationship"
        Me.leRelationship.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leRelationship.Properties.NullText = ""
        Me.leRelationship.Size = New System.Drawing.Size(221, 20)
        Me.leRelationship.StyleController = Me.LayoutControl1
        Me.leRelationship.TabIndex = 21
        '
        'chkEconfirmation
        '
        Me.chkEconfirmation.Location = New System.Drawing.Point(24, 44)
        Me.chkEconfirmation.Name = "chkEconfirmation"
        Me.chkEconfirmation.Properties.Caption = "  E-Confirmation"
        Me.chkEconfirmation.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEconfirmation.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkEconfirmation.Properties.ValueChecked = CType(1S, Short)
        Me.chkEconfirmation.Properties.ValueGrayed = CType(0S, Short)
        Me.chkEconfirmation.Properties.ValueUnchecked = CType(0S, Short)
        Me.chkEconfirmation.Size = New System.Drawing.Size(140, 19)
        Me.chkEconfirmation.StyleController = Me.LayoutControl1
        Me.chkEconfirmation.TabIndex = 20
        '
        'leTypeOfServices
        '
        Me.leTypeOfServices.Location = New System.Drawing.Point(495, 44)
        Me.leTypeOfServices.Name = "leTypeOfServices"
        Me.leTypeOfServices.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leTypeOfServices.Properties.NullText = ""
        Me.leTypeOfServices.Size = New System.Drawing.Size(206, 20)
        Me.leTypeOfServices.StyleController = Me.LayoutControl1
        Me.leTypeOfServices.TabIndex = 19
        '
        'leMobileRelation
        '
        Me.leMobileRelation.Location = New System.Drawing.Point(495, 140)
        Me.leMobileRelation.Name = "leMobileRelation"
        Me.leMobileRelation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMobileRelation.Properties.NullText = ""
        Me.leMobileRelation.Size = New System.Drawing.Size(206, 20)
        Me.leMobileRelation.StyleController = Me.LayoutControl1
        Me.leMobileRelation.TabIndex = 18
        '
        'leEmailRelation
        '
        Me.leEmailRelation.Location = New System.Drawing.Point(495, 68)
        Me.leEmailRelation.Name = "leEmailRelation"
        Me.leEmailRelation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leEmailRelation.Properties.NullText = ""
        Me.leEmailRelation.Size = New System.Drawing.Size(206, 20)
        Me.leEmailRelation.StyleController = Me.LayoutControl1
        Me.leEmailRelation.TabIndex = 17
        '
        'ctxtFaxNo
        '
        Me.ctxtFaxNo.Location = New System.Drawing.Point(495, 116)
        Me.ctxtFaxNo.Name = "ctxtFaxNo"
        Me.ctxtFaxNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtFaxNo.Properties.Mask.EditMask = "f0"
        Me.ctxtFaxNo.Properties.MaxLength = 10
        Me.ctxtFaxNo.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtFaxNo.Size = New System.Drawing.Size(206, 20)
        Me.ctxtFaxNo.StyleController = Me.LayoutControl1
        Me.ctxtFaxNo.TabIndex = 12
        '
        'ctxtRegNo
        '
        Me.ctxtRegNo.Location = New System.Drawing.Point(495, 92)
        Me.ctxtRegNo.Name = "ctxtRegNo"
        Me.ctxtRegNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRegNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtRegNo.Properties.Mask.EditMask = "f0"
        Me.ctxtRegNo.Properties.MaxLength = 10
        Me.ctxtRegNo.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtRegNo.Size = New System.Drawing.Size(206, 20)
        Me.ctxtRegNo.StyleController = Me.LayoutControl1
        Me.ctxtRegNo.TabIndex = 11
        '
        'ctxtMasterPan
        '
        Me.ctxtMasterPan.Location = New System.Drawing.Point(495, 187)
        Me.ctxtMasterPan.Name = "ctxtMasterPan"
        Me.ctxtMasterPan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMasterPan.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.ctxtMasterPan.Properties.Mask.EditMask = "((\+\10)?[A-Z]{5,5})(\d{4})([A-Z]{1,1})"
        Me.ctxtMasterPan.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtMasterPan.Properties.MaxLength = 10
        Me.ctxtMasterPan.Size = New System.Drawing.Size(206, 20)
        Me.ctxtMasterPan.StyleController = Me.LayoutControl1
        Me.ctxtMasterPan.TabIndex = 8
        '
        'ctxtOfficeNo
        '
        Me.ctxtOfficeNo.Location = New System.Drawing.Point(147, 116)
        Me.ctxtOfficeNo.Name = "ctxtOfficeNo"
        Me.ctxtOfficeNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtOfficeNo.Properties.Mask.EditMask = "f0"
        Me.ctxtOfficeNo.Properties.MaxLength = 10
        Me.ctxtOfficeNo.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtOfficeNo.Size = New System.Drawing.Size(221, 20)
        Me.ctxtOfficeNo.StyleController = Me.LayoutControl1
        Me.ctxtOfficeNo.TabIndex = 7
        '
        'ctxtStdCode
        '
        Me.ctxtStdCode.Location = New System.Drawing.Point(147, 92)
        Me.ctxtStdCode.Name = "ctxtStdCode"
        Me.ctxtStdCode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtStdCode.Properties.Mask.EditMask = "f0"
        Me.ctxtStdCode.Properties.MaxLength = 4
        Me.ctxtStdCode.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtStdCode.Size = New System.Drawing.Size(221, 20)
        Me.ctxtStdCode.StyleController = Me.LayoutControl1
        Me.ctxtStdCode.TabIndex = 6
        '
        'ctxtEmailId
        '
        Me.ctxtEmailId.Location = New System.Drawing.Point(147, 68)
        Me.ctxtEmailId.Name = "ctxtEmailId"
        Me.ctxtEmailId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtEmailId.Properties.MaxLength = 80
        Me.ctxtEmailId.Properties.Tag = "!#$%^&*()+~`<>?':;,{}[]""|=/\"
        Me.ctxtEmailId.Size = New System.Drawing.Size(221, 20)
        Me.ctxtEmailId.StyleController = Me.LayoutControl1
        Me.ctxtEmailId.TabIndex = 5
        '
        'ctxtMobile
        '
        Me.ctxtMobile.Location = New System.Drawing.Point(147, 140)
        Me.ctxtMobile.Name = "ctxtMobile"
        Me.ctxtMobile.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtMobile.Properties.Mask.EditMask = "f0"
        Me.ctxtMobile.Properties.MaxLength = 12
        Me.ctxtMobile.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtMobile.Size = New System.Drawing.Size(221, 20)
        Me.ctxtMobile.StyleController = Me.LayoutControl1
        Me.ctxtMobile.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 8.25!)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(725, 251)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 221)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(705, 10)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 8.25!)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 8.25!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = " Contact Details "
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem14, Me.lblMobile, Me.LayoutControlItem15, Me.LayoutControlItem7, Me.LayoutControlItem1, Me.LayoutControlItem6, Me.LayoutControlItem5, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.LayoutControlItem10, Me.EmptySpaceItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(705, 221)
        Me.LayoutControlGroup2.Text = " Contact Details "
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtEmailId
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(348, 24)
        Me.LayoutControlItem2.Text = "  Email ID"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(120, 15)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtStdCode
        Me.LayoutControlItem3.CustomizationFormText = "  STD Code"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(348, 24)
        Me.LayoutControlItem3.Text = "  STD Code"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(120, 15)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtOfficeNo
        Me.LayoutControlItem4.CustomizationFormText = "  Office No."
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(348, 24)
        Me.LayoutControlItem4.Text = "  Office No."
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(120, 15)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtRegNo
        Me.LayoutControlItem8.CustomizationFormText = "  Reg. No."
        Me.LayoutControlItem8.Location = New System.Drawing.Point(348, 48)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(333, 24)
        Me.LayoutControlItem8.Text = "  Reg. No."
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(120, 15)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ctxtFaxNo
        Me.LayoutControlItem9.CustomizationFormText = "  Fax No."
        Me.LayoutControlItem9.Location = New System.Drawing.Point(348, 72)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(333, 24)
        Me.LayoutControlItem9.Text = "  Fax No."
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(120, 15)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.leEmailRelation
        Me.LayoutControlItem14.CustomizationFormText = "  Email Relation"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(348, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(333, 24)
        Me.LayoutControlItem14.Text = "  Email Relation"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(120, 15)
        '
        'lblMobile
        '
        Me.lblMobile.Control = Me.ctxtMobile
        Me.lblMobile.CustomizationFormText = "  Mobile"
        Me.lblMobile.Location = New System.Drawing.Point(0, 96)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.Size = New System.Drawing.Size(348, 24)
        Me.lblMobile.Text = "  Mobile"
        Me.lblMobile.TextSize = New System.Drawing.Size(120, 15)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.leMobileRelation
        Me.LayoutControlItem15.CustomizationFormText = "  Mobile Relation"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(348, 96)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(333, 24)
        Me.LayoutControlItem15.Text = "  Mobile Relation"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(120, 15)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.leTypeOfServices
        Me.LayoutControlItem7.CustomizationFormText = "  Type Of Services"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(348, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(333, 24)
        Me.LayoutControlItem7.Text = "  Type Of Services"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(120, 15)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkEconfirmation
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(144, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.leRelationship
        Me.LayoutControlItem6.CustomizationFormText = "  Master Relationship"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(348, 24)
        Me.LayoutControlItem6.Text = "  Master Relationship"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(120, 15)
        Me.LayoutControlItem6.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtMasterPan
        Me.LayoutControlItem5.CustomizationFormText = "  Master PAN"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(348, 143)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(333, 24)
        Me.LayoutControlItem5.Text = "  Master PAN"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(120, 15)
        Me.LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(144, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(204, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 167)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(681, 10)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.chkFamilyFlag
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(144, 23)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(144, 120)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(537, 23)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'usrContactDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "usrContactDetails"
        Me.Size = New System.Drawing.Size(742, 235)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkFamilyFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leRelationship.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEconfirmation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leTypeOfServices.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMobileRelation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leEmailRelation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFaxNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRegNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMasterPan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOfficeNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtStdCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMobile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
