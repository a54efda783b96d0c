Partial Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()


        'cTxtEmailID
        '
        Me.cTxtEmailID.TabIndex = 14
        Me.cTxtEmailID.ToolTip = "Enter Email-ID"
        Me.cTxtEmailID.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'cTxtFaxNo
        '
        Me.cTxtFaxNo.Location = New System.Drawing.Point(513, 142)
        Me.cTxtFaxNo.MenuManager = Me.LDBarManager
        Me.cTxtFaxNo.Name = "cTxtFaxNo"
        Me.cTxtFaxNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFaxNo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtFaxNo.Properties.Appearance.Options.UseFont = True
        Me.cTxtFaxNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtFaxNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtFaxNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFaxNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtFaxNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtFaxNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtFaxNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtFaxNo.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtFaxNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFaxNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtFaxNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtFaxNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtFaxNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtFaxNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtFaxNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFaxNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtFaxNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtFaxNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtFaxNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtFaxNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtFaxNo.Properties.MaxLength = 25
        Me.cTxtFaxNo.Properties.Tag = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtFaxNo.Size = New System.Drawing.Size(162, 24)
        Me.cTxtFaxNo.StyleController = Me.LayoutControl3
        Me.cTxtFaxNo.TabIndex = 13
        Me.cTxtFaxNo.ToolTip = "Enter FAX Number"
        Me.cTxtFaxNo.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'cTxtTelephone
        '
        Me.cTxtTelephone.Location = New System.Drawing.Point(166, 142)
        Me.cTxtTelephone.MenuManager = Me.LDBarManager
        Me.cTxtTelephone.Name = "cTxtTelephone"
        Me.cTxtTelephone.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephone.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelephone.Properties.Appearance.Options.UseFont = True
        Me.cTxtTelephone.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTelephone.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTelephone.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephone.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelephone.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTelephone.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTelephone.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTelephone.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTelephone.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephone.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelephone.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTelephone.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTelephone.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTelephone.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTelephone.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephone.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelephone.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTelephone.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTelephone.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTelephone.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtTelephone.Properties.MaxLength = 25
        Me.cTxtTelephone.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtTelephone.Size = New System.Drawing.Size(239, 24)
        Me.cTxtTelephone.StyleController = Me.LayoutControl3
        Me.cTxtTelephone.TabIndex = 12
        Me.cTxtTelephone.ToolTip = "Enter Telephone No. with ISD and STD No."
        Me.cTxtTelephone.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'cTxtAddress3
        '
        Me.cTxtAddress3.Location = New System.Drawing.Point(166, 58)
        Me.cTxtAddress3.MenuManager = Me.LDBarManager
        Me.cTxtAddress3.Name = "cTxtAddress3"
        Me.cTxtAddress3.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress3.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress3.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress3.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress3.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress3.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress3.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress3.Properties.MaxLength = 50
        Me.cTxtAddress3.Size = New System.Drawing.Size(509, 24)
        Me.cTxtAddress3.StyleController = Me.LayoutControl3
        Me.cTxtAddress3.TabIndex = 6
        Me.cTxtAddress3.ToolTip = "Enter Locality"
        Me.cTxtAddress3.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'cTxtPinCode
        '
        Me.cTxtPinCode.Location = New System.Drawing.Point(513, 86)
        Me.cTxtPinCode.MenuManager = Me.LDBarManager
        Me.cTxtPinCode.Name = "cTxtPinCode"
        Me.cTxtPinCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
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
        Me.cTxtPinCode.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtPinCode.Size = New System.Drawing.Size(162, 24)
        Me.cTxtPinCode.StyleController = Me.LayoutControl3
        Me.cTxtPinCode.TabIndex = 8
        Me.cTxtPinCode.ToolTip = "Enter Pincode"
        Me.cTxtPinCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'cTxtAddress1
        '
        Me.cTxtAddress1.Location = New System.Drawing.Point(166, 2)
        Me.cTxtAddress1.MenuManager = Me.LDBarManager
        Me.cTxtAddress1.Name = "cTxtAddress1"
        Me.cTxtAddress1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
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
        Me.cTxtAddress1.Properties.MaxLength = 50
        Me.cTxtAddress1.Size = New System.Drawing.Size(509, 24)
        Me.cTxtAddress1.StyleController = Me.LayoutControl3
        Me.cTxtAddress1.TabIndex = 4
        Me.cTxtAddress1.ToolTip = "Enter House No.,Name of the Building"
        Me.cTxtAddress1.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup5"
        Me.LayoutControlGroup5.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup5.GroupBordersVisible = False
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.LayoutControlItem29, Me.LayoutControlItem44, Me.EmptySpaceItem3, Me.EmptySpaceItem8, Me.LayoutControlItem14, Me.LayoutControlItem51, Me.LayoutControlItem52, Me.EmptySpaceItem9, Me.EmptySpaceItem10, Me.LayoutControlItem53, Me.LayoutControlItem54, Me.LayoutControlItem55, Me.LayoutControlItem56, Me.LayoutControlItem57, Me.LayoutControlItem58, Me.LayoutControlItem59, Me.LayoutControlItem60, Me.LeState, Me.LayoutControlItem13})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "Root"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(677, 280)
        Me.LayoutControlGroup5.Text = "Root"
        Me.LayoutControlGroup5.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.cTxtAddress1
        Me.LayoutControlItem8.CustomizationFormText = "Address                          :"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(164, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(513, 28)
        Me.LayoutControlItem8.Text = "Address                          :"
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem11.Control = Me.cTxtPinCode
        Me.LayoutControlItem11.CustomizationFormText = "PinCode"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(511, 84)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(166, 28)
        Me.LayoutControlItem11.Text = "PinCode"
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.cTxtAddress3
        Me.LayoutControlItem12.CustomizationFormText = "                                      :"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(164, 56)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(513, 28)
        Me.LayoutControlItem12.Text = "                                      :"
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem15.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem15.Control = Me.cTxtTelephone
        Me.LayoutControlItem15.CustomizationFormText = "Telephone"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(164, 140)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(243, 28)
        Me.LayoutControlItem15.Text = "Telephone"
        Me.LayoutControlItem15.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem16.Control = Me.cTxtFaxNo
        Me.LayoutControlItem16.CustomizationFormText = "Fax No"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(511, 140)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(166, 28)
        Me.LayoutControlItem16.Text = "Fax No"
        Me.LayoutControlItem16.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem17.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem17.Control = Me.cTxtEmailID
        Me.LayoutControlItem17.CustomizationFormText = "E-Mail"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(164, 168)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(513, 28)
        Me.LayoutControlItem17.Text = "E-Mail"
        Me.LayoutControlItem17.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem18.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem18.Control = Me.cTxtDesignation
        Me.LayoutControlItem18.CustomizationFormText = "Designation"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(164, 224)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(513, 28)
        Me.LayoutControlItem18.Text = "Designation"
        Me.LayoutControlItem18.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem29.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem29.Control = Me.cTxtContactPerson
        Me.LayoutControlItem29.CustomizationFormText = "Contact Person"
        Me.LayoutControlItem29.Location = New System.Drawing.Point(164, 196)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(513, 28)
        Me.LayoutControlItem29.Text = "Contact Person"
        Me.LayoutControlItem29.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem29.TextToControlDistance = 0
        Me.LayoutControlItem29.TextVisible = False
        '
        'LayoutControlItem44
        '
        Me.LayoutControlItem44.Control = Me.cTxtAddress2
        Me.LayoutControlItem44.CustomizationFormText = "                                      :"
        Me.LayoutControlItem44.Location = New System.Drawing.Point(164, 28)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Size = New System.Drawing.Size(513, 28)
        Me.LayoutControlItem44.Text = "                                      :"
        Me.LayoutControlItem44.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem44.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem44.TextToControlDistance = 0
        Me.LayoutControlItem44.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(408, 252)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(269, 28)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.CustomizationFormText = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(407, 112)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(270, 28)
        Me.EmptySpaceItem8.Text = "EmptySpaceItem8"
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem14.Control = Me.CboConnectionMode
        Me.LayoutControlItem14.CustomizationFormText = "Connection Mode"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(164, 252)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(244, 28)
        Me.LayoutControlItem14.Text = "Connection Mode"
        Me.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem51
        '
        Me.LayoutControlItem51.Control = Me.LabelControl5
        Me.LayoutControlItem51.CustomizationFormText = "LayoutControlItem51"
        Me.LayoutControlItem51.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem51.Name = "LayoutControlItem51"
        Me.LayoutControlItem51.Size = New System.Drawing.Size(164, 28)
        Me.LayoutControlItem51.Text = "LayoutControlItem51"
        Me.LayoutControlItem51.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem51.TextToControlDistance = 0
        Me.LayoutControlItem51.TextVisible = False
        '
        'LayoutControlItem52
        '
        Me.LayoutControlItem52.Control = Me.LabelControl6
        Me.LayoutControlItem52.CustomizationFormText = "LayoutControlItem52"
        Me.LayoutControlItem52.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem52.Name = "LayoutControlItem52"
        Me.LayoutControlItem52.Size = New System.Drawing.Size(164, 28)
        Me.LayoutControlItem52.Text = "LayoutControlItem52"
        Me.LayoutControlItem52.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem52.TextToControlDistance = 0
        Me.LayoutControlItem52.TextVisible = False
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.CustomizationFormText = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(0, 28)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(164, 28)
        Me.EmptySpaceItem9.Text = "EmptySpaceItem9"
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.AllowHotTrack = False
        Me.EmptySpaceItem10.CustomizationFormText = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(0, 56)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(164, 28)
        Me.EmptySpaceItem10.Text = "EmptySpaceItem10"
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem53
        '
        Me.LayoutControlItem53.Control = Me.LabelControl7
        Me.LayoutControlItem53.CustomizationFormText = "LayoutControlItem53"
        Me.LayoutControlItem53.Location = New System.Drawing.Point(407, 84)
        Me.LayoutControlItem53.Name = "LayoutControlItem53"
        Me.LayoutControlItem53.Size = New System.Drawing.Size(104, 28)
        Me.LayoutControlItem53.Text = "LayoutControlItem53"
        Me.LayoutControlItem53.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem53.TextToControlDistance = 0
        Me.LayoutControlItem53.TextVisible = False
        '
        'LayoutControlItem54
        '
        Me.LayoutControlItem54.Control = Me.LabelControl8
        Me.LayoutControlItem54.CustomizationFormText = "LayoutControlItem54"
        Me.LayoutControlItem54.Location = New System.Drawing.Point(0, 112)
        Me.LayoutControlItem54.Name = "LayoutControlItem54"
        Me.LayoutControlItem54.Size = New System.Drawing.Size(164, 28)
        Me.LayoutControlItem54.Text = "LayoutControlItem54"
        Me.LayoutControlItem54.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem54.TextToControlDistance = 0
        Me.LayoutControlItem54.TextVisible = False
        '
        'LayoutControlItem55
        '
        Me.LayoutControlItem55.Control = Me.LabelControl9
        Me.LayoutControlItem55.CustomizationFormText = "LayoutControlItem55"
        Me.LayoutControlItem55.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControlItem55.Name = "LayoutControlItem55"
        Me.LayoutControlItem55.Size = New System.Drawing.Size(164, 28)
        Me.LayoutControlItem55.Text = "LayoutControlItem55"
        Me.LayoutControlItem55.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem55.TextToControlDistance = 0
        Me.LayoutControlItem55.TextVisible = False
        '
        'LayoutControlItem56
        '
        Me.LayoutControlItem56.Control = Me.LabelControl10
        Me.LayoutControlItem56.CustomizationFormText = "LayoutControlItem56"
        Me.LayoutControlItem56.Location = New System.Drawing.Point(407, 140)
        Me.LayoutControlItem56.Name = "LayoutControlItem56"
        Me.LayoutControlItem56.Size = New System.Drawing.Size(104, 28)
        Me.LayoutControlItem56.Text = "LayoutControlItem56"
        Me.LayoutControlItem56.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem56.TextToControlDistance = 0
        Me.LayoutControlItem56.TextVisible = False
        '
        'LayoutControlItem57
        '
        Me.LayoutControlItem57.Control = Me.LabelControl11
        Me.LayoutControlItem57.CustomizationFormText = "LayoutControlItem57"
        Me.LayoutControlItem57.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem57.Name = "LayoutControlItem57"
        Me.LayoutControlItem57.Size = New System.Drawing.Size(164, 28)
        Me.LayoutControlItem57.Text = "LayoutControlItem57"
        Me.LayoutControlItem57.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem57.TextToControlDistance = 0
        Me.LayoutControlItem57.TextVisible = False
        '
        'LayoutControlItem58
        '
        Me.LayoutControlItem58.Control = Me.LabelControl12
        Me.LayoutControlItem58.CustomizationFormText = "LayoutControlItem58"
        Me.LayoutControlItem58.Location = New System.Drawing.Point(0, 196)
        Me.LayoutControlItem58.Name = "LayoutControlItem58"
        Me.LayoutControlItem58.Size = New System.Drawing.Size(164, 28)
        Me.LayoutControlItem58.Text = "LayoutControlItem58"
        Me.LayoutControlItem58.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem58.TextToControlDistance = 0
        Me.LayoutControlItem58.TextVisible = False
        '
        'LayoutControlItem59
        '
        Me.LayoutControlItem59.Control = Me.LabelControl13
        Me.LayoutControlItem59.CustomizationFormText = "LayoutControlItem59"
        Me.LayoutControlItem59.Location = New System.Drawing.Point(0, 224)
        Me.LayoutControlItem59.Name = "LayoutControlItem59"
        Me.LayoutControlItem59.Size = New System.Drawing.Size(164, 28)
        Me.LayoutControlItem59.Text = "LayoutControlItem59"
        Me.LayoutControlItem59.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem59.TextToControlDistance = 0
        Me.LayoutControlItem59.TextVisible = False
        '
        'LayoutControlItem60
        '
        Me.LayoutControlItem60.Control = Me.LabelControl14
        Me.LayoutControlItem60.CustomizationFormText = "LayoutControlItem60"
        Me.LayoutControlItem60.Location = New System.Drawing.Point(0, 252)
        Me.LayoutControlItem60.Name = "LayoutControlItem60"
        Me.LayoutControlItem60.Size = New System.Drawing.Size(164, 28)
        Me.LayoutControlItem60.Text = "LayoutControlItem60"
        Me.LayoutControlItem60.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem60.TextToControlDistance = 0
        Me.LayoutControlItem60.TextVisible = False
        '
        'LeState
        '
        Me.LeState.Control = Me.LeCTCLState
        Me.LeState.CustomizationFormText = "LayoutControlItem24"
        Me.LeState.Location = New System.Drawing.Point(164, 112)
        Me.LeState.Name = "LeState"
        Me.LeState.Size = New System.Drawing.Size(243, 28)
        Me.LeState.Text = "LeState"
        Me.LeState.TextSize = New System.Drawing.Size(0, 0)
        Me.LeState.TextToControlDistance = 0
        Me.LeState.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.LeCity
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(164, 84)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
    End Sub

End Class
