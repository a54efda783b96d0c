Partial Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'cTxtFAX.Properties
        '
        Me.cTxtFAX.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtFAX.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtFAX.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtFAX.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtFAX.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFAX.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtFAX.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtFAX.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtFAX.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtFAX.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtFAX.Properties.MaxLength = 10
        Me.cTxtFAX.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtFAX.Size = New System.Drawing.Size(228, 24)
        Me.cTxtFAX.StyleController = Me.LayoutControl1
        Me.cTxtFAX.TabIndex = 13
        '
        'cTxtMobileNo
        '
        Me.cTxtMobileNo.Location = New System.Drawing.Point(154, 317)
        Me.cTxtMobileNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cTxtMobileNo.MenuManager = Me.LDBarManager
        Me.cTxtMobileNo.Name = "cTxtMobileNo"
        Me.cTxtMobileNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtMobileNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMobileNo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtMobileNo.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtMobileNo.Properties.Appearance.Options.UseFont = True
        Me.cTxtMobileNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtMobileNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtMobileNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMobileNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtMobileNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtMobileNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtMobileNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtMobileNo.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtMobileNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMobileNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtMobileNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtMobileNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtMobileNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtMobileNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtMobileNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMobileNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtMobileNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtMobileNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtMobileNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtMobileNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtMobileNo.Properties.MaxLength = 10
        Me.cTxtMobileNo.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtMobileNo.Size = New System.Drawing.Size(206, 24)
        Me.cTxtMobileNo.StyleController = Me.LayoutControl1
        Me.cTxtMobileNo.TabIndex = 14
        '
        'cTxtPinCode
        '
        Me.cTxtPinCode.Location = New System.Drawing.Point(154, 289)
        Me.cTxtPinCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cTxtPinCode.MenuManager = Me.LDBarManager
        Me.cTxtPinCode.Name = "cTxtPinCode"
        Me.cTxtPinCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtPinCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtPinCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtPinCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtPinCode.Properties.MaxLength = 6
        Me.cTxtPinCode.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtPinCode.Size = New System.Drawing.Size(206, 24)
        Me.cTxtPinCode.StyleController = Me.LayoutControl1
        Me.cTxtPinCode.TabIndex = 12
        '
        'cTxtAddress1
        '
        Me.cTxtAddress1.Location = New System.Drawing.Point(154, 177)
        Me.cTxtAddress1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cTxtAddress1.MenuManager = Me.LDBarManager
        Me.cTxtAddress1.Name = "cTxtAddress1"
        Me.cTxtAddress1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress1.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress1.Properties.MaxLength = 45
        Me.cTxtAddress1.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'"
        Me.cTxtAddress1.Size = New System.Drawing.Size(390, 24)
        Me.cTxtAddress1.StyleController = Me.LayoutControl1
        Me.cTxtAddress1.TabIndex = 7
        '
        'cTxtContactPerson2
        '
        Me.cTxtContactPerson2.Location = New System.Drawing.Point(154, 149)
        Me.cTxtContactPerson2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cTxtContactPerson2.MenuManager = Me.LDBarManager
        Me.cTxtContactPerson2.Name = "cTxtContactPerson2"
        Me.cTxtContactPerson2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtContactPerson2.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtContactPerson2.Properties.Appearance.Options.UseFont = True
        Me.cTxtContactPerson2.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtContactPerson2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson2.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContactPerson2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtContactPerson2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtContactPerson2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtContactPerson2.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtContactPerson2.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtContactPerson2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtContactPerson2.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtContactPerson2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtContactPerson2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson2.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson2.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContactPerson2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtContactPerson2.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtContactPerson2.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtContactPerson2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtContactPerson2.Properties.MaxLength = 30
        Me.cTxtContactPerson2.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'"
        Me.cTxtContactPerson2.Size = New System.Drawing.Size(390, 24)
        Me.cTxtContactPerson2.StyleController = Me.LayoutControl1
        Me.cTxtContactPerson2.TabIndex = 6
        '
        'cCtxtDpName
        '
        Me.cCtxtDpName.Location = New System.Drawing.Point(154, 65)
        Me.cCtxtDpName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cCtxtDpName.MenuManager = Me.LDBarManager
        Me.cCtxtDpName.Name = "cCtxtDpName"
        Me.cCtxtDpName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cCtxtDpName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCtxtDpName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cCtxtDpName.Properties.Appearance.Options.UseBackColor = True
        Me.cCtxtDpName.Properties.Appearance.Options.UseFont = True
        Me.cCtxtDpName.Properties.Appearance.Options.UseForeColor = True
        Me.cCtxtDpName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cCtxtDpName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCtxtDpName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cCtxtDpName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cCtxtDpName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cCtxtDpName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cCtxtDpName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cCtxtDpName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCtxtDpName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cCtxtDpName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cCtxtDpName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cCtxtDpName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cCtxtDpName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cCtxtDpName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCtxtDpName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cCtxtDpName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cCtxtDpName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cCtxtDpName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cCtxtDpName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cCtxtDpName.Properties.MaxLength = 30
        Me.cCtxtDpName.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'"
        Me.cCtxtDpName.Size = New System.Drawing.Size(390, 24)
        Me.cCtxtDpName.StyleController = Me.LayoutControl1
        Me.cCtxtDpName.TabIndex = 2
        '
        'GroupControl1
        '
        Me.GroupControl1.Location = New System.Drawing.Point(131, 15)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(392, 272)
        Me.GroupControl1.TabIndex = 4
        Me.GroupControl1.Text = "GroupControl1"
        '
        'CmbFirmName
        '
        Me.CmbFirmName.Location = New System.Drawing.Point(154, 37)
        Me.CmbFirmName.MenuManager = Me.LDBarManager
        Me.CmbFirmName.Name = "CmbFirmName"
        Me.CmbFirmName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbFirmName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbFirmName.Properties.Appearance.Options.UseBackColor = True
        Me.CmbFirmName.Properties.Appearance.Options.UseFont = True
        Me.CmbFirmName.Properties.Appearance.Options.UseForeColor = True
        Me.CmbFirmName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbFirmName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbFirmName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbFirmName.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbFirmName.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmName.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbFirmName.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbFirmName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbFirmName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbFirmName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbFirmName.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbFirmName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbFirmName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbFirmName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbFirmName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbFirmName.Size = New System.Drawing.Size(336, 24)
        Me.CmbFirmName.StyleController = Me.LayoutControl1
        Me.CmbFirmName.TabIndex = 57
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.GroupControl1
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(440, 225)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem35
        '
        Me.LayoutControlItem35.Control = Me.GridControl1
        Me.LayoutControlItem35.CustomizationFormText = "LayoutControlItem35"
        Me.LayoutControlItem35.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Size = New System.Drawing.Size(210, 99)
        Me.LayoutControlItem35.Text = "LayoutControlItem35"
        Me.LayoutControlItem35.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem35.TextToControlDistance = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(742, 383)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem8, Me.LayoutControlItem12, Me.LayoutControlItem16, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem4, Me.LayoutControlItem21, Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem9, Me.EmptySpaceItem1, Me.LayoutControlItem10, Me.EmptySpaceItem2, Me.LayoutControlItem11, Me.LayoutControlItem3, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem25, Me.LayoutControlItem26, Me.LayoutControlItem28, Me.LayoutControlItem29, Me.LayoutControlItem30, Me.LayoutControlItem31, Me.LayoutControlItem33, Me.LayoutControlItem32, Me.LayoutControlGroup3, Me.LayoutControlItem36, Me.LayoutControlItem37, Me.LayoutControlItem38, Me.cCboDepositoryw, Me.LayoutControlItem17, Me.LayoutControlItem2, Me.LayoutControlItem7})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(742, 383)
        Me.LayoutControlGroup2.Text = "Depository Details"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cCtxtDpName
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(140, 28)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(394, 28)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtContactPerson2
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(140, 112)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(394, 28)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cTxtAddress1
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(140, 140)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(394, 28)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.cTxtPinCode
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(140, 252)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(210, 28)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cTxtMobileNo
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(140, 280)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(210, 28)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.cTxtFAX
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(486, 252)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(232, 28)
        Me.LayoutControlItem18.Text = "LayoutControlItem18"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.cTxtPagerNo
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(486, 280)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(232, 28)
        Me.LayoutControlItem19.Text = "LayoutControlItem19"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cTxtContactPerson1
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(140, 84)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(394, 28)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.LabelControl2
        Me.LayoutControlItem21.CustomizationFormText = "LayoutControlItem21"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(140, 28)
        Me.LayoutControlItem21.Text = "LayoutControlItem21"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextToControlDistance = 0
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.LabelControl4
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 112)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(140, 28)
        Me.LayoutControlItem23.Text = "LayoutControlItem23"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextToControlDistance = 0
        Me.LayoutControlItem23.TextVisible = False
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.LabelControl5
        Me.LayoutControlItem24.CustomizationFormText = "LayoutControlItem24"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(140, 28)
        Me.LayoutControlItem24.Text = "LayoutControlItem24"
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextToControlDistance = 0
        Me.LayoutControlItem24.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cTxtAddress2
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(140, 168)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(578, 28)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 168)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(140, 28)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtAddress3
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(140, 196)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(578, 28)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 196)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(140, 28)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.LabelControl6
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(140, 28)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.LabelControl1
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 224)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(140, 28)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
    End Sub

End Class
