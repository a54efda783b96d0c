Partial Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()

        '
        'cTxtTelPhoneNo2
        '
        Me.cTxtTelPhoneNo2.Location = New System.Drawing.Point(340, 345)
        Me.cTxtTelPhoneNo2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cTxtTelPhoneNo2.MenuManager = Me.LDBarManager
        Me.cTxtTelPhoneNo2.Name = "cTxtTelPhoneNo2"
        Me.cTxtTelPhoneNo2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTelPhoneNo2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelPhoneNo2.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTelPhoneNo2.Properties.Appearance.Options.UseFont = True
        Me.cTxtTelPhoneNo2.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTelPhoneNo2.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelPhoneNo2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTelPhoneNo2.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelPhoneNo2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTelPhoneNo2.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo2.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelPhoneNo2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTelPhoneNo2.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtTelPhoneNo2.Properties.MaxLength = 10
        Me.cTxtTelPhoneNo2.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtTelPhoneNo2.Size = New System.Drawing.Size(156, 24)
        Me.cTxtTelPhoneNo2.StyleController = Me.LayoutControl1
        Me.cTxtTelPhoneNo2.TabIndex = 17
        '
        'cTxtTelPhoneNo3
        '
        Me.cTxtTelPhoneNo3.Location = New System.Drawing.Point(500, 345)
        Me.cTxtTelPhoneNo3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cTxtTelPhoneNo3.MenuManager = Me.LDBarManager
        Me.cTxtTelPhoneNo3.Name = "cTxtTelPhoneNo3"
        Me.cTxtTelPhoneNo3.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTelPhoneNo3.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelPhoneNo3.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTelPhoneNo3.Properties.Appearance.Options.UseFont = True
        Me.cTxtTelPhoneNo3.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTelPhoneNo3.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelPhoneNo3.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTelPhoneNo3.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo3.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelPhoneNo3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTelPhoneNo3.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo3.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelPhoneNo3.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTelPhoneNo3.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtTelPhoneNo3.Properties.MaxLength = 10
        Me.cTxtTelPhoneNo3.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtTelPhoneNo3.Size = New System.Drawing.Size(228, 24)
        Me.cTxtTelPhoneNo3.StyleController = Me.LayoutControl1
        Me.cTxtTelPhoneNo3.TabIndex = 18
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl13.Location = New System.Drawing.Point(14, 345)
        Me.LabelControl13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl13.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl13.StyleController = Me.LayoutControl1
        Me.LabelControl13.TabIndex = 47
        Me.LabelControl13.Text = "  Telephone No"
        '
        'ctxtInternalCode
        '
        Me.ctxtInternalCode.Enabled = False
        Me.ctxtInternalCode.Location = New System.Drawing.Point(494, 37)
        Me.ctxtInternalCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtInternalCode.MenuManager = Me.LDBarManager
        Me.ctxtInternalCode.Name = "ctxtInternalCode"
        Me.ctxtInternalCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ctxtInternalCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtInternalCode.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.ctxtInternalCode.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtInternalCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtInternalCode.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtInternalCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ctxtInternalCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtInternalCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ctxtInternalCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ctxtInternalCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtInternalCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtInternalCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ctxtInternalCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtInternalCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ctxtInternalCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ctxtInternalCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtInternalCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ctxtInternalCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ctxtInternalCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtInternalCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ctxtInternalCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ctxtInternalCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtInternalCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ctxtInternalCode.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtInternalCode.Size = New System.Drawing.Size(50, 24)
        Me.ctxtInternalCode.StyleController = Me.LayoutControl1
        Me.ctxtInternalCode.TabIndex = 53
        Me.ctxtInternalCode.Visible = False
        '
        'cTxtTelephoneNo1
        '
        Me.cTxtTelephoneNo1.Location = New System.Drawing.Point(154, 345)
        Me.cTxtTelephoneNo1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cTxtTelephoneNo1.MenuManager = Me.LDBarManager
        Me.cTxtTelephoneNo1.Name = "cTxtTelephoneNo1"
        Me.cTxtTelephoneNo1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTelephoneNo1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNo1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelephoneNo1.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTelephoneNo1.Properties.Appearance.Options.UseFont = True
        Me.cTxtTelephoneNo1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTelephoneNo1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTelephoneNo1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNo1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelephoneNo1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTelephoneNo1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTelephoneNo1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTelephoneNo1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTelephoneNo1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNo1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelephoneNo1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTelephoneNo1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTelephoneNo1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTelephoneNo1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTelephoneNo1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNo1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelephoneNo1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTelephoneNo1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTelephoneNo1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTelephoneNo1.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtTelephoneNo1.Properties.MaxLength = 13
        Me.cTxtTelephoneNo1.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtTelephoneNo1.Size = New System.Drawing.Size(182, 24)
        Me.cTxtTelephoneNo1.StyleController = Me.LayoutControl1
        Me.cTxtTelephoneNo1.TabIndex = 16
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl11.Location = New System.Drawing.Point(370, 317)
        Me.LabelControl11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl11.Size = New System.Drawing.Size(126, 20)
        Me.LabelControl11.StyleController = Me.LayoutControl1
        Me.LabelControl11.TabIndex = 44
        Me.LabelControl11.Text = " Pager No"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl10.Location = New System.Drawing.Point(14, 317)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl10.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl10.StyleController = Me.LayoutControl1
        Me.LabelControl10.TabIndex = 43
        Me.LabelControl10.Text = "  Mobile No"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl9.Location = New System.Drawing.Point(370, 289)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl9.Size = New System.Drawing.Size(126, 20)
        Me.LabelControl9.StyleController = Me.LayoutControl1
        Me.LabelControl9.TabIndex = 42
        Me.LabelControl9.Text = " Fax"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Location = New System.Drawing.Point(14, 289)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl8.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl8.StyleController = Me.LayoutControl1
        Me.LabelControl8.TabIndex = 41
        Me.LabelControl8.Text = "  Pincode"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl7.Location = New System.Drawing.Point(370, 261)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl7.Size = New System.Drawing.Size(126, 20)
        Me.LabelControl7.StyleController = Me.LayoutControl1
        Me.LabelControl7.TabIndex = 40
        Me.LabelControl7.Text = " State"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(14, 261)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 39
        Me.LabelControl1.Text = "  City"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Location = New System.Drawing.Point(14, 65)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl6.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl6.StyleController = Me.LayoutControl1
        Me.LabelControl6.TabIndex = 38
        Me.LabelControl6.Text = "  DP Name"
        '
        'ctxtAddress3
        '
        Me.ctxtAddress3.Location = New System.Drawing.Point(154, 233)
        Me.ctxtAddress3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAddress3.MenuManager = Me.LDBarManager
        Me.ctxtAddress3.Name = "ctxtAddress3"
        Me.ctxtAddress3.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ctxtAddress3.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ctxtAddress3.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtAddress3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAddress3.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtAddress3.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ctxtAddress3.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ctxtAddress3.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ctxtAddress3.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtAddress3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtAddress3.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ctxtAddress3.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress3.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ctxtAddress3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ctxtAddress3.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtAddress3.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ctxtAddress3.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ctxtAddress3.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress3.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ctxtAddress3.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ctxtAddress3.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtAddress3.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ctxtAddress3.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtAddress3.Properties.MaxLength = 45
        Me.ctxtAddress3.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'"
        Me.ctxtAddress3.Size = New System.Drawing.Size(574, 24)
        Me.ctxtAddress3.StyleController = Me.LayoutControl1
        Me.ctxtAddress3.TabIndex = 9
        '
        'cTxtAddress2
        '
        Me.cTxtAddress2.Location = New System.Drawing.Point(154, 205)
        Me.cTxtAddress2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cTxtAddress2.MenuManager = Me.LDBarManager
        Me.cTxtAddress2.Name = "cTxtAddress2"
        Me.cTxtAddress2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress2.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress2.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress2.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtAddress2.Properties.MaxLength = 45
        Me.cTxtAddress2.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'"
        Me.cTxtAddress2.Size = New System.Drawing.Size(574, 24)
        Me.cTxtAddress2.StyleController = Me.LayoutControl1
        Me.cTxtAddress2.TabIndex = 8
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.Location = New System.Drawing.Point(14, 177)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl5.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 35
        Me.LabelControl5.Text = "  H.O.Address"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Location = New System.Drawing.Point(14, 149)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl4.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 34
        Me.LabelControl4.Text = "  Contact Person 2"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(14, 121)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 33
        Me.LabelControl2.Text = "  Contact Person 1"
        '
        'cTxtContactPerson1
        '
        Me.cTxtContactPerson1.Location = New System.Drawing.Point(154, 121)
        Me.cTxtContactPerson1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cTxtContactPerson1.MenuManager = Me.LDBarManager
        Me.cTxtContactPerson1.Name = "cTxtContactPerson1"
        Me.cTxtContactPerson1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtContactPerson1.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtContactPerson1.Properties.Appearance.Options.UseFont = True
        Me.cTxtContactPerson1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtContactPerson1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContactPerson1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtContactPerson1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtContactPerson1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtContactPerson1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtContactPerson1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtContactPerson1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtContactPerson1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtContactPerson1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtContactPerson1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContactPerson1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtContactPerson1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtContactPerson1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtContactPerson1.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtContactPerson1.Properties.MaxLength = 30
        Me.cTxtContactPerson1.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'"
        Me.cTxtContactPerson1.Size = New System.Drawing.Size(390, 24)
        Me.cTxtContactPerson1.StyleController = Me.LayoutControl1
        Me.cTxtContactPerson1.TabIndex = 5
        '
        'cTxtPagerNo
        '
        Me.cTxtPagerNo.Location = New System.Drawing.Point(500, 317)
        Me.cTxtPagerNo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cTxtPagerNo.MenuManager = Me.LDBarManager
        Me.cTxtPagerNo.Name = "cTxtPagerNo"
        Me.cTxtPagerNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtPagerNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPagerNo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtPagerNo.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtPagerNo.Properties.Appearance.Options.UseFont = True
        Me.cTxtPagerNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtPagerNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtPagerNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPagerNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPagerNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtPagerNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtPagerNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtPagerNo.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtPagerNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPagerNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtPagerNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPagerNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtPagerNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtPagerNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtPagerNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPagerNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPagerNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtPagerNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtPagerNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtPagerNo.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtPagerNo.Properties.MaxLength = 12
        Me.cTxtPagerNo.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]"
        Me.cTxtPagerNo.Size = New System.Drawing.Size(228, 24)
        Me.cTxtPagerNo.StyleController = Me.LayoutControl1
        Me.cTxtPagerNo.TabIndex = 15
        '
        'cTxtFAX
        '
        Me.cTxtFAX.Location = New System.Drawing.Point(500, 289)
        Me.cTxtFAX.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cTxtFAX.MenuManager = Me.LDBarManager
        Me.cTxtFAX.Name = "cTxtFAX"
        Me.cTxtFAX.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtFAX.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFAX.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtFAX.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtFAX.Properties.Appearance.Options.UseFont = True
        Me.cTxtFAX.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtFAX.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtFAX.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFAX.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtFAX.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtFAX.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtFAX.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtFAX.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtFAX.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFAX.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black

    End Sub

End Class
