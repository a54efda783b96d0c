Option Compare Text

Partial Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        'cTxtAPDPermntPincode
        '
        Me.cTxtAPDPermntPincode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAPDPermntPincode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAPDPermntPincode.Properties.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.cTxtAPDPermntPincode.Properties.MaxLength = 6
        Me.cTxtAPDPermntPincode.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtAPDPermntPincode.Size = New System.Drawing.Size(162, 24)
        Me.cTxtAPDPermntPincode.StyleController = Me.LayoutControl4
        Me.cTxtAPDPermntPincode.TabIndex = 31
        Me.cTxtAPDPermntPincode.ToolTip = "Enter Pincode"
        Me.cTxtAPDPermntPincode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtPermanentAdd2
        '
        Me.cTxtPermanentAdd2.Location = New System.Drawing.Point(146, 226)
        Me.cTxtPermanentAdd2.MenuManager = Me.LDBarManager
        Me.cTxtPermanentAdd2.Name = "cTxtPermanentAdd2"
        Me.cTxtPermanentAdd2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPermanentAdd2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtPermanentAdd2.Properties.Appearance.Options.UseFont = True
        Me.cTxtPermanentAdd2.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtPermanentAdd2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtPermanentAdd2.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPermanentAdd2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPermanentAdd2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtPermanentAdd2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtPermanentAdd2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtPermanentAdd2.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtPermanentAdd2.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPermanentAdd2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtPermanentAdd2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPermanentAdd2.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtPermanentAdd2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtPermanentAdd2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtPermanentAdd2.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPermanentAdd2.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPermanentAdd2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtPermanentAdd2.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtPermanentAdd2.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtPermanentAdd2.Properties.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.cTxtPermanentAdd2.Properties.MaxLength = 50
        Me.cTxtPermanentAdd2.Size = New System.Drawing.Size(527, 24)
        Me.cTxtPermanentAdd2.StyleController = Me.LayoutControl4
        Me.cTxtPermanentAdd2.TabIndex = 28
        Me.cTxtPermanentAdd2.ToolTip = "Enter Approved Person Permanent Address"
        Me.cTxtPermanentAdd2.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtAPDPermanentAdd3
        '
        Me.cTxtAPDPermanentAdd3.Location = New System.Drawing.Point(146, 254)
        Me.cTxtAPDPermanentAdd3.MenuManager = Me.LDBarManager
        Me.cTxtAPDPermanentAdd3.Name = "cTxtAPDPermanentAdd3"
        Me.cTxtAPDPermanentAdd3.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPermanentAdd3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPDPermanentAdd3.Properties.Appearance.Options.UseFont = True
        Me.cTxtAPDPermanentAdd3.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAPDPermanentAdd3.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAPDPermanentAdd3.Properties.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.cTxtAPDPermanentAdd3.Properties.MaxLength = 50
        Me.cTxtAPDPermanentAdd3.Size = New System.Drawing.Size(527, 24)
        Me.cTxtAPDPermanentAdd3.StyleController = Me.LayoutControl4
        Me.cTxtAPDPermanentAdd3.TabIndex = 29
        Me.cTxtAPDPermanentAdd3.ToolTip = "Enter Approved Person Permanent Address"
        Me.cTxtAPDPermanentAdd3.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtAPDPincode
        '
        Me.cTxtAPDPincode.Location = New System.Drawing.Point(506, 170)
        Me.cTxtAPDPincode.MenuManager = Me.LDBarManager
        Me.cTxtAPDPincode.Name = "cTxtAPDPincode"
        Me.cTxtAPDPincode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPincode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPDPincode.Properties.Appearance.Options.UseFont = True
        Me.cTxtAPDPincode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAPDPincode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAPDPincode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPincode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPDPincode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAPDPincode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAPDPincode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAPDPincode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAPDPincode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPincode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPDPincode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAPDPincode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAPDPincode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAPDPincode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAPDPincode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPincode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPDPincode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAPDPincode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAPDPincode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAPDPincode.Properties.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.cTxtAPDPincode.Properties.MaxLength = 6
        Me.cTxtAPDPincode.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtAPDPincode.Size = New System.Drawing.Size(167, 24)
        Me.cTxtAPDPincode.StyleController = Me.LayoutControl4
        Me.cTxtAPDPincode.TabIndex = 26
        Me.cTxtAPDPincode.ToolTip = "Enter Pincode"
        Me.cTxtAPDPincode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtAPSCity
        '
        Me.cTxtAPSCity.Location = New System.Drawing.Point(146, 170)
        Me.cTxtAPSCity.MenuManager = Me.LDBarManager
        Me.cTxtAPSCity.Name = "cTxtAPSCity"
        Me.cTxtAPSCity.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSCity.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPSCity.Properties.Appearance.Options.UseFont = True
        Me.cTxtAPSCity.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAPSCity.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAPSCity.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSCity.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPSCity.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAPSCity.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAPSCity.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAPSCity.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAPSCity.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSCity.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPSCity.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAPSCity.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAPSCity.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAPSCity.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAPSCity.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSCity.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPSCity.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAPSCity.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAPSCity.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAPSCity.Properties.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.cTxtAPSCity.Properties.MaxLength = 50
        Me.cTxtAPSCity.Size = New System.Drawing.Size(244, 24)
        Me.cTxtAPSCity.StyleController = Me.LayoutControl4
        Me.cTxtAPSCity.TabIndex = 25
        Me.cTxtAPSCity.ToolTip = "Enter Name of the City"
        Me.cTxtAPSCity.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtAPDPermanentAdd1
        '
        Me.cTxtAPDPermanentAdd1.Location = New System.Drawing.Point(146, 198)
        Me.cTxtAPDPermanentAdd1.MenuManager = Me.LDBarManager
        Me.cTxtAPDPermanentAdd1.Name = "cTxtAPDPermanentAdd1"
        Me.cTxtAPDPermanentAdd1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPermanentAdd1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPDPermanentAdd1.Properties.Appearance.Options.UseFont = True
        Me.cTxtAPDPermanentAdd1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAPDPermanentAdd1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAPDPermanentAdd1.Properties.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.cTxtAPDPermanentAdd1.Properties.MaxLength = 50
        Me.cTxtAPDPermanentAdd1.Size = New System.Drawing.Size(527, 24)
        Me.cTxtAPDPermanentAdd1.StyleController = Me.LayoutControl4
        Me.cTxtAPDPermanentAdd1.TabIndex = 27
        Me.cTxtAPDPermanentAdd1.ToolTip = "Enter Approved Person Permanent Address"
        Me.cTxtAPDPermanentAdd1.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtAPSAdderess1
        '
        Me.cTxtAPSAdderess1.Location = New System.Drawing.Point(146, 114)
        Me.cTxtAPSAdderess1.MenuManager = Me.LDBarManager
        Me.cTxtAPSAdderess1.Name = "cTxtAPSAdderess1"
        Me.cTxtAPSAdderess1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSAdderess1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPSAdderess1.Properties.Appearance.Options.UseFont = True
        Me.cTxtAPSAdderess1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAPSAdderess1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAPSAdderess1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSAdderess1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPSAdderess1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAPSAdderess1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAPSAdderess1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAPSAdderess1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAPSAdderess1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSAdderess1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPSAdderess1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAPSAdderess1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAPSAdderess1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAPSAdderess1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAPSAdderess1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSAdderess1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPSAdderess1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAPSAdderess1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAPSAdderess1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAPSAdderess1.Properties.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.cTxtAPSAdderess1.Properties.MaxLength = 50
        Me.cTxtAPSAdderess1.Size = New System.Drawing.Size(527, 24)
        Me.cTxtAPSAdderess1.StyleController = Me.LayoutControl4
        Me.cTxtAPSAdderess1.TabIndex = 22
        Me.cTxtAPSAdderess1.ToolTip = "Enter Approved Person Residential Address"
        Me.cTxtAPSAdderess1.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtAPSAddress2
        '
        Me.cTxtAPSAddress2.Location = New System.Drawing.Point(146, 142)
        Me.cTxtAPSAddress2.MenuManager = Me.LDBarManager
        Me.cTxtAPSAddress2.Name = "cTxtAPSAddress2"
        Me.cTxtAPSAddress2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSAddress2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPSAddress2.Properties.Appearance.Options.UseFont = True
        Me.cTxtAPSAddress2.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAPSAddress2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAPSAddress2.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSAddress2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPSAddress2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAPSAddress2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAPSAddress2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAPSAddress2.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAPSAddress2.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSAddress2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPSAddress2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAPSAddress2.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAPSAddress2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAPSAddress2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAPSAddress2.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSAddress2.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPSAddress2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAPSAddress2.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAPSAddress2.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAPSAddress2.Properties.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.cTxtAPSAddress2.Properties.MaxLength = 50
        Me.cTxtAPSAddress2.Size = New System.Drawing.Size(527, 24)
        Me.cTxtAPSAddress2.StyleController = Me.LayoutControl4
        Me.cTxtAPSAddress2.TabIndex = 23
        Me.cTxtAPSAddress2.ToolTip = "Enter Approved Person Residential Address"
        Me.cTxtAPSAddress2.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtAPSResidential
        '
        Me.cTxtAPSResidential.Location = New System.Drawing.Point(146, 86)
        Me.cTxtAPSResidential.MenuManager = Me.LDBarManager
        Me.cTxtAPSResidential.Name = "cTxtAPSResidential"
        Me.cTxtAPSResidential.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSResidential.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPSResidential.Properties.Appearance.Options.UseFont = True
        Me.cTxtAPSResidential.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAPSResidential.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAPSResidential.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSResidential.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPSResidential.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAPSResidential.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAPSResidential.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAPSResidential.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAPSResidential.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSResidential.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPSResidential.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAPSResidential.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAPSResidential.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAPSResidential.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAPSResidential.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSResidential.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPSResidential.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAPSResidential.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAPSResidential.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAPSResidential.Properties.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.cTxtAPSResidential.Properties.MaxLength = 50
        Me.cTxtAPSResidential.Size = New System.Drawing.Size(527, 24)
        Me.cTxtAPSResidential.StyleController = Me.LayoutControl4
        Me.cTxtAPSResidential.TabIndex = 21
        Me.cTxtAPSResidential.ToolTip = "Enter Approved Person Residential Address"
        Me.cTxtAPSResidential.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtAPSFatherName
        '
        Me.cTxtAPSFatherName.Location = New System.Drawing.Point(146, 30)
        Me.cTxtAPSFatherName.MenuManager = Me.LDBarManager
        Me.cTxtAPSFatherName.Name = "cTxtAPSFatherName"
        Me.cTxtAPSFatherName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSFatherName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPSFatherName.Properties.Appearance.Options.UseFont = True
        Me.cTxtAPSFatherName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAPSFatherName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAPSFatherName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSFatherName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPSFatherName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAPSFatherName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAPSFatherName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAPSFatherName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAPSFatherName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSFatherName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPSFatherName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAPSFatherName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAPSFatherName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAPSFatherName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAPSFatherName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSFatherName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPSFatherName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAPSFatherName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAPSFatherName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAPSFatherName.Properties.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.cTxtAPSFatherName.Properties.MaxLength = 50
        Me.cTxtAPSFatherName.Size = New System.Drawing.Size(527, 24)
        Me.cTxtAPSFatherName.StyleController = Me.LayoutControl4
        Me.cTxtAPSFatherName.TabIndex = 19
        Me.cTxtAPSFatherName.ToolTip = "Enter Approved Person Father Name"
        Me.cTxtAPSFatherName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtAPSName
        '
        Me.cTxtAPSName.Location = New System.Drawing.Point(146, 2)
        Me.cTxtAPSName.MenuManager = Me.LDBarManager
        Me.cTxtAPSName.Name = "cTxtAPSName"
        Me.cTxtAPSName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPSName.Properties.Appearance.Options.UseFont = True
        Me.cTxtAPSName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAPSName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAPSName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPSName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAPSName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAPSName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAPSName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAPSName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPSName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAPSName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAPSName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAPSName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAPSName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPSName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPSName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAPSName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAPSName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAPSName.Properties.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.cTxtAPSName.Properties.MaxLength = 50
        Me.cTxtAPSName.Size = New System.Drawing.Size(527, 24)
        Me.cTxtAPSName.StyleController = Me.LayoutControl4
        Me.cTxtAPSName.TabIndex = 18
        Me.cTxtAPSName.ToolTip = "Enter name of the Approved Person"
        Me.cTxtAPSName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtAPDPermCity
        '
        Me.cTxtAPDPermCity.Location = New System.Drawing.Point(146, 282)
        Me.cTxtAPDPermCity.MenuManager = Me.LDBarManager
        Me.cTxtAPDPermCity.Name = "cTxtAPDPermCity"
        Me.cTxtAPDPermCity.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPermCity.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPDPermCity.Properties.Appearance.Options.UseFont = True
        Me.cTxtAPDPermCity.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAPDPermCity.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAPDPermCity.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPermCity.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPDPermCity.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAPDPermCity.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAPDPermCity.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAPDPermCity.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAPDPermCity.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPermCity.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAPDPermCity.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAPDPermCity.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAPDPermCity.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAPDPermCity.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAPDPermCity.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAPDPermCity.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAPDPermCity.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAPDPermCity.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAPDPermCity.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAPDPermCity.Properties.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.cTxtAPDPermCity.Properties.MaxLength = 50
        Me.cTxtAPDPermCity.Size = New System.Drawing.Size(244, 24)
        Me.cTxtAPDPermCity.StyleController = Me.LayoutControl4
        Me.cTxtAPDPermCity.TabIndex = 30
        Me.cTxtAPDPermCity.ToolTip = "Enter Name of the City"
        Me.cTxtAPDPermCity.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CustomizationFormText = "LayoutControlGroup6"
        Me.LayoutControlGroup6.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup6.GroupBordersVisible = False
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem23, Me.LayoutControlItem25, Me.LayoutControlItem26, Me.LayoutControlItem27, Me.LayoutControlItem28, Me.LayoutControlItem9, Me.LayoutControlItem45, Me.LayoutControlItem46, Me.LayoutControlItem47, Me.EmptySpaceItem4, Me.LayoutControlItem49, Me.EmptySpaceItem5, Me.EmptySpaceItem7, Me.LayoutControlItem61, Me.LayoutControlItem62, Me.LayoutControlItem63, Me.LayoutControlItem64, Me.LayoutControlItem65, Me.LayoutControlItem66, Me.LayoutControlItem67, Me.LayoutControlItem68, Me.LayoutControlItem69, Me.LayoutControlItem70, Me.LayoutControlItem71})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = "Root"
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(675, 336)
        Me.LayoutControlGroup6.Text = "Root"
        Me.LayoutControlGroup6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.cTxtAPDPermCity
        Me.LayoutControlItem7.CustomizationFormText = "City"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(144, 280)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(248, 56)
        Me.LayoutControlItem7.Text = "City"
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem20.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem20.Control = Me.cTxtAPSName
        Me.LayoutControlItem20.CustomizationFormText = "Name"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(144, 0)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(531, 28)
        Me.LayoutControlItem20.Text = "Name"
        Me.LayoutControlItem20.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextToControlDistance = 0
        Me.LayoutControlItem20.TextVisible = False
        '
    End Sub

End Class
