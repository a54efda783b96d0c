Partial Class frmProfileSetting
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProfileSetting))
        Me.imgProfileSetting = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.gcNSDL = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtNSDLConnectionString = New DevExpress.XtraEditors.TextEdit()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblNSDLConnectionString = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNSDLPassword = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNSDLUserName = New DevExpress.XtraEditors.TextEdit()
        Me.lblNSDLPassword = New DevExpress.XtraEditors.LabelControl()
        Me.lblNSDLUserName = New DevExpress.XtraEditors.LabelControl()
        Me.gcCDSL = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtCDSLConnectionString = New DevExpress.XtraEditors.TextEdit()
        Me.lblCDSLConnectionString = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCDSLPassword = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCDSLUsername = New DevExpress.XtraEditors.TextEdit()
        Me.lblCDSLPassword = New DevExpress.XtraEditors.LabelControl()
        Me.lblCDSLUsername = New DevExpress.XtraEditors.LabelControl()
        Me.gcLd = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtLDConnectionString = New DevExpress.XtraEditors.TextEdit()
        Me.lblLDConnectionString = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtLDPassword = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLdUsername = New DevExpress.XtraEditors.TextEdit()
        Me.lblLDPassword = New DevExpress.XtraEditors.LabelControl()
        Me.lblLdUserName = New DevExpress.XtraEditors.LabelControl()
        Me.lblDisplaySlabforJobbingBrokerage = New DevExpress.XtraEditors.LabelControl()
        Me.lblNoofCheck = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtDisplaySlab = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtNoofCheckers = New DevExpress.XtraEditors.TextEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.imgProfileSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcNSDL.SuspendLayout()
        CType(Me.ctxtNSDLConnectionString.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNSDLPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNSDLUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcCDSL.SuspendLayout()
        CType(Me.ctxtCDSLConnectionString.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCDSLPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCDSLUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcLd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcLd.SuspendLayout()
        CType(Me.ctxtLDConnectionString.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLDPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLdUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDisplaySlab.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtNoofCheckers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgProfileSetting
        '
        Me.imgProfileSetting.ImageStream = CType(resources.GetObject("imgProfileSetting.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgProfileSetting.InsertGalleryImage("add_16x16.png", "images/actions/add_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/add_16x16.png"), 0)
        Me.imgProfileSetting.Images.SetKeyName(0, "add_16x16.png")
        Me.imgProfileSetting.InsertGalleryImage("delete_16x16.png", "images/actions/delete_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/delete_16x16.png"), 1)
        Me.imgProfileSetting.Images.SetKeyName(1, "delete_16x16.png")
        Me.imgProfileSetting.InsertGalleryImage("find_16x16.png", "images/actions/find_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/find_16x16.png"), 2)
        Me.imgProfileSetting.Images.SetKeyName(2, "find_16x16.png")
        Me.imgProfileSetting.InsertGalleryImage("view_16x16.png", "images/actions/view_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/view_16x16.png"), 3)
        Me.imgProfileSetting.Images.SetKeyName(3, "view_16x16.png")
        Me.imgProfileSetting.Images.SetKeyName(4, "barbutton_save.PNG")
        Me.imgProfileSetting.Images.SetKeyName(5, "barbutton_close.PNG")
        Me.imgProfileSetting.Images.SetKeyName(6, "copy2.png")
        Me.imgProfileSetting.Images.SetKeyName(7, "insert_16x16.png")
        '
        'ToolTipController
        '
        Me.ToolTipController.ImageList = Me.imgProfileSetting
        Me.ToolTipController.InitialDelay = 1
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.RoundRadius = 9
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.BottomCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'gcNSDL
        '
        Me.gcNSDL.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.gcNSDL.Appearance.Options.UseForeColor = True
        Me.gcNSDL.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcNSDL.AppearanceCaption.Options.UseFont = True
        Me.gcNSDL.Controls.Add(Me.ctxtNSDLConnectionString)
        Me.gcNSDL.Controls.Add(Me.lblNSDLConnectionString)
        Me.gcNSDL.Controls.Add(Me.ctxtNSDLPassword)
        Me.gcNSDL.Controls.Add(Me.ctxtNSDLUserName)
        Me.gcNSDL.Controls.Add(Me.lblNSDLPassword)
        Me.gcNSDL.Controls.Add(Me.lblNSDLUserName)
        Me.gcNSDL.Location = New System.Drawing.Point(6, 216)
        Me.gcNSDL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcNSDL.Name = "gcNSDL"
        Me.gcNSDL.Size = New System.Drawing.Size(253, 100)
        Me.gcNSDL.TabIndex = 2
        Me.gcNSDL.Text = "NSDL"
        '
        'ctxtNSDLConnectionString
        '
        Me.ctxtNSDLConnectionString.Location = New System.Drawing.Point(132, 74)
        Me.ctxtNSDLConnectionString.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtNSDLConnectionString.Name = "ctxtNSDLConnectionString"
        Me.ctxtNSDLConnectionString.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNSDLConnectionString.Properties.MaxLength = 30
        Me.ctxtNSDLConnectionString.Size = New System.Drawing.Size(111, 22)
        Me.ctxtNSDLConnectionString.StyleController = Me.stccLabelController
        Me.ctxtNSDLConnectionString.TabIndex = 5
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'lblNSDLConnectionString
        '
        Me.lblNSDLConnectionString.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblNSDLConnectionString.Appearance.Options.UseForeColor = True
        Me.lblNSDLConnectionString.Location = New System.Drawing.Point(11, 77)
        Me.lblNSDLConnectionString.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblNSDLConnectionString.Name = "lblNSDLConnectionString"
        Me.lblNSDLConnectionString.Size = New System.Drawing.Size(110, 16)
        Me.lblNSDLConnectionString.StyleController = Me.stccLabelController
        Me.lblNSDLConnectionString.TabIndex = 2
        Me.lblNSDLConnectionString.Text = "Connection String"
        '
        'ctxtNSDLPassword
        '
        Me.ctxtNSDLPassword.Location = New System.Drawing.Point(132, 50)
        Me.ctxtNSDLPassword.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtNSDLPassword.Name = "ctxtNSDLPassword"
        Me.ctxtNSDLPassword.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNSDLPassword.Properties.MaxLength = 6
        Me.ctxtNSDLPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtNSDLPassword.Size = New System.Drawing.Size(111, 22)
        Me.ctxtNSDLPassword.StyleController = Me.stccLabelController
        Me.ctxtNSDLPassword.TabIndex = 4
        '
        'ctxtNSDLUserName
        '
        Me.ctxtNSDLUserName.Location = New System.Drawing.Point(132, 26)
        Me.ctxtNSDLUserName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtNSDLUserName.Name = "ctxtNSDLUserName"
        Me.ctxtNSDLUserName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtNSDLUserName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNSDLUserName.Properties.EditFormat.FormatString = "{0:0}"
        Me.ctxtNSDLUserName.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtNSDLUserName.Properties.MaxLength = 8
        Me.ctxtNSDLUserName.Size = New System.Drawing.Size(111, 22)
        Me.ctxtNSDLUserName.StyleController = Me.stccLabelController
        Me.ctxtNSDLUserName.TabIndex = 3
        '
        'lblNSDLPassword
        '
        Me.lblNSDLPassword.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblNSDLPassword.Appearance.Options.UseForeColor = True
        Me.lblNSDLPassword.Location = New System.Drawing.Point(11, 53)
        Me.lblNSDLPassword.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblNSDLPassword.Name = "lblNSDLPassword"
        Me.lblNSDLPassword.Size = New System.Drawing.Size(57, 16)
        Me.lblNSDLPassword.StyleController = Me.stccLabelController
        Me.lblNSDLPassword.TabIndex = 1
        Me.lblNSDLPassword.Text = "Password"
        '
        'lblNSDLUserName
        '
        Me.lblNSDLUserName.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblNSDLUserName.Appearance.Options.UseForeColor = True
        Me.lblNSDLUserName.Location = New System.Drawing.Point(11, 29)
        Me.lblNSDLUserName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblNSDLUserName.Name = "lblNSDLUserName"
        Me.lblNSDLUserName.Size = New System.Drawing.Size(67, 16)
        Me.lblNSDLUserName.StyleController = Me.stccLabelController
        Me.lblNSDLUserName.TabIndex = 0
        Me.lblNSDLUserName.Text = "User Name"
        '
        'gcCDSL
        '
        Me.gcCDSL.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.gcCDSL.Appearance.Options.UseForeColor = True
        Me.gcCDSL.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcCDSL.AppearanceCaption.Options.UseFont = True
        Me.gcCDSL.Controls.Add(Me.ctxtCDSLConnectionString)
        Me.gcCDSL.Controls.Add(Me.lblCDSLConnectionString)
        Me.gcCDSL.Controls.Add(Me.ctxtCDSLPassword)
        Me.gcCDSL.Controls.Add(Me.ctxtCDSLUsername)
        Me.gcCDSL.Controls.Add(Me.lblCDSLPassword)
        Me.gcCDSL.Controls.Add(Me.lblCDSLUsername)
        Me.gcCDSL.Location = New System.Drawing.Point(6, 112)
        Me.gcCDSL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcCDSL.Name = "gcCDSL"
        Me.gcCDSL.Size = New System.Drawing.Size(253, 100)
        Me.gcCDSL.TabIndex = 1
        Me.gcCDSL.Text = "CDSL"
        '
        'ctxtCDSLConnectionString
        '
        Me.ctxtCDSLConnectionString.Location = New System.Drawing.Point(132, 74)
        Me.ctxtCDSLConnectionString.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCDSLConnectionString.Name = "ctxtCDSLConnectionString"
        Me.ctxtCDSLConnectionString.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCDSLConnectionString.Properties.MaxLength = 30
        Me.ctxtCDSLConnectionString.Size = New System.Drawing.Size(111, 22)
        Me.ctxtCDSLConnectionString.StyleController = Me.stccLabelController
        Me.ctxtCDSLConnectionString.TabIndex = 5
        '
        'lblCDSLConnectionString
        '
        Me.lblCDSLConnectionString.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblCDSLConnectionString.Appearance.Options.UseForeColor = True
        Me.lblCDSLConnectionString.Location = New System.Drawing.Point(11, 77)
        Me.lblCDSLConnectionString.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblCDSLConnectionString.Name = "lblCDSLConnectionString"
        Me.lblCDSLConnectionString.Size = New System.Drawing.Size(110, 16)
        Me.lblCDSLConnectionString.StyleController = Me.stccLabelController
        Me.lblCDSLConnectionString.TabIndex = 2
        Me.lblCDSLConnectionString.Text = "Connection String"
        '
        'ctxtCDSLPassword
        '
        Me.ctxtCDSLPassword.Location = New System.Drawing.Point(132, 50)
        Me.ctxtCDSLPassword.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCDSLPassword.Name = "ctxtCDSLPassword"
        Me.ctxtCDSLPassword.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCDSLPassword.Properties.MaxLength = 6
        Me.ctxtCDSLPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtCDSLPassword.Size = New System.Drawing.Size(111, 22)
        Me.ctxtCDSLPassword.StyleController = Me.stccLabelController
        Me.ctxtCDSLPassword.TabIndex = 4
        '
        'ctxtCDSLUsername
        '
        Me.ctxtCDSLUsername.Location = New System.Drawing.Point(132, 26)
        Me.ctxtCDSLUsername.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCDSLUsername.Name = "ctxtCDSLUsername"
        Me.ctxtCDSLUsername.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtCDSLUsername.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCDSLUsername.Properties.EditFormat.FormatString = "{0:0}"
        Me.ctxtCDSLUsername.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtCDSLUsername.Properties.MaxLength = 6
        Me.ctxtCDSLUsername.Size = New System.Drawing.Size(111, 22)
        Me.ctxtCDSLUsername.StyleController = Me.stccLabelController
        Me.ctxtCDSLUsername.TabIndex = 3
        '
        'lblCDSLPassword
        '
        Me.lblCDSLPassword.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblCDSLPassword.Appearance.Options.UseForeColor = True
        Me.lblCDSLPassword.Location = New System.Drawing.Point(11, 53)
        Me.lblCDSLPassword.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblCDSLPassword.Name = "lblCDSLPassword"
        Me.lblCDSLPassword.Size = New System.Drawing.Size(57, 16)
        Me.lblCDSLPassword.StyleController = Me.stccLabelController
        Me.lblCDSLPassword.TabIndex = 1
        Me.lblCDSLPassword.Text = "Password"
        '
        'lblCDSLUsername
        '
        Me.lblCDSLUsername.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblCDSLUsername.Appearance.Options.UseForeColor = True
        Me.lblCDSLUsername.Location = New System.Drawing.Point(11, 29)
        Me.lblCDSLUsername.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblCDSLUsername.Name = "lblCDSLUsername"
        Me.lblCDSLUsername.Size = New System.Drawing.Size(67, 16)
        Me.lblCDSLUsername.StyleController = Me.stccLabelController
        Me.lblCDSLUsername.TabIndex = 0
        Me.lblCDSLUsername.Text = "User Name"
        '
        'gcLd
        '
        Me.gcLd.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcLd.AppearanceCaption.Options.UseFont = True
        Me.gcLd.Controls.Add(Me.ctxtLDConnectionString)
        Me.gcLd.Controls.Add(Me.lblLDConnectionString)
        Me.gcLd.Controls.Add(Me.ctxtLDPassword)
        Me.gcLd.Controls.Add(Me.ctxtLdUsername)
        Me.gcLd.Controls.Add(Me.lblLDPassword)
        Me.gcLd.Controls.Add(Me.lblLdUserName)
        Me.gcLd.Location = New System.Drawing.Point(6, 8)
        Me.gcLd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcLd.Name = "gcLd"
        Me.gcLd.Size = New System.Drawing.Size(253, 100)
        Me.gcLd.TabIndex = 0
        Me.gcLd.Text = "LD"
        '
        'ctxtLDConnectionString
        '
        Me.ctxtLDConnectionString.Location = New System.Drawing.Point(132, 74)
        Me.ctxtLDConnectionString.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtLDConnectionString.Name = "ctxtLDConnectionString"
        Me.ctxtLDConnectionString.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtLDConnectionString.Properties.MaxLength = 30
        Me.ctxtLDConnectionString.Size = New System.Drawing.Size(111, 22)
        Me.ctxtLDConnectionString.StyleController = Me.stccLabelController
        Me.ctxtLDConnectionString.TabIndex = 5
        '
        'lblLDConnectionString
        '
        Me.lblLDConnectionString.Location = New System.Drawing.Point(11, 77)
        Me.lblLDConnectionString.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblLDConnectionString.Name = "lblLDConnectionString"
        Me.lblLDConnectionString.Size = New System.Drawing.Size(110, 16)
        Me.lblLDConnectionString.StyleController = Me.stccLabelController
        Me.lblLDConnectionString.TabIndex = 2
        Me.lblLDConnectionString.Text = "Connection String"
        '
        'ctxtLDPassword
        '
        Me.ctxtLDPassword.Location = New System.Drawing.Point(132, 50)
        Me.ctxtLDPassword.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtLDPassword.Name = "ctxtLDPassword"
        Me.ctxtLDPassword.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtLDPassword.Properties.MaxLength = 8
        Me.ctxtLDPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtLDPassword.Size = New System.Drawing.Size(111, 22)
        Me.ctxtLDPassword.StyleController = Me.stccLabelController
        Me.ctxtLDPassword.TabIndex = 4
        '
        'ctxtLdUsername
        '
        Me.ctxtLdUsername.Location = New System.Drawing.Point(132, 26)
        Me.ctxtLdUsername.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtLdUsername.Name = "ctxtLdUsername"
        Me.ctxtLdUsername.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtLdUsername.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtLdUsername.Properties.EditFormat.FormatString = "{0:0}"
        Me.ctxtLdUsername.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtLdUsername.Properties.MaxLength = 10
        Me.ctxtLdUsername.Size = New System.Drawing.Size(111, 22)
        Me.ctxtLdUsername.StyleController = Me.stccLabelController
        Me.ctxtLdUsername.TabIndex = 3
        Me.ctxtLdUsername.ToolTipController = Me.ToolTipController
        '
        'lblLDPassword
        '
        Me.lblLDPassword.Location = New System.Drawing.Point(11, 53)
        Me.lblLDPassword.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblLDPassword.Name = "lblLDPassword"
        Me.lblLDPassword.Size = New System.Drawing.Size(57, 16)
        Me.lblLDPassword.StyleController = Me.stccLabelController
        Me.lblLDPassword.TabIndex = 1
        Me.lblLDPassword.Text = "Password"
        '
        'lblLdUserName
        '
        Me.lblLdUserName.Location = New System.Drawing.Point(11, 29)
        Me.lblLdUserName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblLdUserName.Name = "lblLdUserName"
        Me.lblLdUserName.Size = New System.Drawing.Size(67, 16)
        Me.lblLdUserName.StyleController = Me.stccLabelController
        Me.lblLdUserName.TabIndex = 0
        Me.lblLdUserName.Text = "User Name"
        '
        'lblDisplaySlabforJobbingBrokerage
        '
        Me.lblDisplaySlabforJobbingBrokerage.Location = New System.Drawing.Point(5, 41)
        Me.lblDisplaySlabforJobbingBrokerage.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDisplaySlabforJobbingBrokerage.Name = "lblDisplaySlabforJobbingBrokerage"
        Me.lblDisplaySlabforJobbingBrokerage.Size = New System.Drawing.Size(208, 16)
        Me.lblDisplaySlabforJobbingBrokerage.StyleController = Me.stccLabelController
        Me.lblDisplaySlabforJobbingBrokerage.TabIndex = 3
        Me.lblDisplaySlabforJobbingBrokerage.Text = "Display Slab for Jobbing Brokerage"
        '
        'lblNoofCheck
        '
        Me.lblNoofCheck.Location = New System.Drawing.Point(5, 62)
        Me.lblNoofCheck.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblNoofCheck.Name = "lblNoofCheck"
        Me.lblNoofCheck.Size = New System.Drawing.Size(92, 16)
        Me.lblNoofCheck.StyleController = Me.stccLabelController
        Me.lblNoofCheck.TabIndex = 4
        Me.lblNoofCheck.Text = "No. of Checkers"
        '
        'ctxtDisplaySlab
        '
        Me.ctxtDisplaySlab.Location = New System.Drawing.Point(219, 38)
        Me.ctxtDisplaySlab.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtDisplaySlab.Name = "ctxtDisplaySlab"
        Me.ctxtDisplaySlab.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtDisplaySlab.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDisplaySlab.Properties.Appearance.Options.UseFont = True
        Me.ctxtDisplaySlab.Properties.AutoHeight = False
        Me.ctxtDisplaySlab.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDisplaySlab.Properties.EditFormat.FormatString = "{0:0}"
        Me.ctxtDisplaySlab.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtDisplaySlab.Properties.MaxLength = 1
        Me.ctxtDisplaySlab.Size = New System.Drawing.Size(21, 20)
        Me.ctxtDisplaySlab.TabIndex = 5
        '
        'ntxtNoofCheckers
        '
        Me.ntxtNoofCheckers.Location = New System.Drawing.Point(219, 61)
        Me.ntxtNoofCheckers.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtNoofCheckers.Name = "ntxtNoofCheckers"
        Me.ntxtNoofCheckers.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ntxtNoofCheckers.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtNoofCheckers.Properties.Appearance.Options.UseFont = True
        Me.ntxtNoofCheckers.Properties.AutoHeight = False
        Me.ntxtNoofCheckers.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtNoofCheckers.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtNoofCheckers.Properties.EditFormat.FormatString = "{0:0}"
        Me.ntxtNoofCheckers.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ntxtNoofCheckers.Properties.MaxLength = 3
        Me.ntxtNoofCheckers.Size = New System.Drawing.Size(21, 20)
        Me.ntxtNoofCheckers.TabIndex = 6
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarMainMenu})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.imgProfileSetting
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = "Main Menu"
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.BarMainMenu.OptionsBar.DrawDragBorder = False
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.OptionsBar.UseWholeRow = True
        Me.BarMainMenu.Text = "Main Menu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(539, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 361)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(539, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 332)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(539, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 332)
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.lblDisplaySlabforJobbingBrokerage)
        Me.GroupControl1.Controls.Add(Me.ntxtNoofCheckers)
        Me.GroupControl1.Controls.Add(Me.lblNoofCheck)
        Me.GroupControl1.Controls.Add(Me.ctxtDisplaySlab)
        Me.GroupControl1.Location = New System.Drawing.Point(264, 8)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(253, 100)
        Me.GroupControl1.TabIndex = 11
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.gcLd)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Controls.Add(Me.gcCDSL)
        Me.PanelControl1.Controls.Add(Me.gcNSDL)
        Me.PanelControl1.Location = New System.Drawing.Point(5, 31)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(525, 325)
        Me.PanelControl1.TabIndex = 16
        '
        'frmProfileSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 361)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmProfileSetting"
        Me.Text = "Profile Setting"
        CType(Me.imgProfileSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcNSDL.ResumeLayout(False)
        Me.gcNSDL.PerformLayout()
        CType(Me.ctxtNSDLConnectionString.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNSDLPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNSDLUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcCDSL.ResumeLayout(False)
        Me.gcCDSL.PerformLayout()
        CType(Me.ctxtCDSLConnectionString.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCDSLPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCDSLUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcLd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLd.ResumeLayout(False)
        Me.gcLd.PerformLayout()
        CType(Me.ctxtLDConnectionString.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLDPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLdUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDisplaySlab.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtNoofCheckers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
