Partial Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PnlHeading = New DevExpress.XtraEditors.PanelControl
        Me.LblHeader2 = New DevExpress.XtraEditors.LabelControl
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LblHeader1 = New DevExpress.XtraEditors.LabelControl
        Me.lblVersionNumber = New DevExpress.XtraEditors.LabelControl
        Me.lblVersion = New DevExpress.XtraEditors.LabelControl
        Me.lblsiteaddr = New DevExpress.XtraEditors.LabelControl
        Me.lblCopyright = New DevExpress.XtraEditors.LabelControl
        Me.cbDriveList = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.lblApex = New DevExpress.XtraEditors.LabelControl
        Me.tabctrlLogin = New DevExpress.XtraTab.XtraTabControl
        Me.tbpageLogin = New DevExpress.XtraTab.XtraTabPage
        Me.PnlLoginInfo = New DevExpress.XtraEditors.PanelControl
        Me.CtrlUCLoginType = New UCLoginType1
        Me.lblFirm = New DevExpress.XtraEditors.LabelControl
        Me.leldfirmname = New DevExpress.XtraEditors.LookUpEdit
        Me.lblLoginType = New DevExpress.XtraEditors.LabelControl
        Me.cTxtPassword = New DevExpress.XtraEditors.TextEdit
        Me.lblPassword = New DevExpress.XtraEditors.LabelControl
        Me.lblUser = New DevExpress.XtraEditors.LabelControl
        Me.ctxtUser = New DevExpress.XtraEditors.TextEdit
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl
        Me.btnConnect = New DevExpress.XtraEditors.SimpleButton
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton
        Me.PanelControl10 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl9 = New DevExpress.XtraEditors.PanelControl
        Me.picImageApex = New DevExpress.XtraEditors.PictureEdit
        Me.PanelControl8 = New DevExpress.XtraEditors.PanelControl
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.lblReleaseDate = New DevExpress.XtraEditors.LabelControl
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl
        Me.picCopyRight = New DevExpress.XtraEditors.PictureEdit
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl
        Me.tbpageDisclaimer = New DevExpress.XtraTab.XtraTabPage
        Me.richeditSecurity = New DevExpress.XtraRichEdit.RichEditControl
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.butAccept = New DevExpress.XtraEditors.SimpleButton
        Me.butReject = New DevExpress.XtraEditors.SimpleButton
        Me.chkReadCondition = New DevExpress.XtraEditors.CheckEdit
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PnlHeading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlHeading.SuspendLayout()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbDriveList.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabctrlLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabctrlLogin.SuspendLayout()
        Me.tbpageLogin.SuspendLayout()
        CType(Me.PnlLoginInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlLoginInfo.SuspendLayout()
        CType(Me.leldfirmname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.PanelControl10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageApex.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl8.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.picCopyRight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        Me.tbpageDisclaimer.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.chkReadCondition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageSize = New System.Drawing.Size(20, 20)
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "UsernameHS.jpg")
        Me.ImageCollection.Images.SetKeyName(1, "ConnectHS.jpg")
        Me.ImageCollection.Images.SetKeyName(2, "ExitHS.jpg")
        '
        'PnlHeading
        '
        Me.PnlHeading.Appearance.BackColor = System.Drawing.Color.MediumOrchid
        Me.PnlHeading.Appearance.BackColor2 = System.Drawing.Color.White
        Me.PnlHeading.Appearance.ForeColor = System.Drawing.Color.Black
        Me.PnlHeading.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.PnlHeading.Appearance.Options.UseBackColor = True
        Me.PnlHeading.Appearance.Options.UseForeColor = True
        Me.PnlHeading.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PnlHeading.Controls.Add(Me.LblHeader2)
        Me.PnlHeading.Controls.Add(Me.LblHeader1)
        Me.PnlHeading.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlHeading.Location = New System.Drawing.Point(0, 0)
        Me.PnlHeading.Margin = New System.Windows.Forms.Padding(2)
        Me.PnlHeading.Name = "PnlHeading"
        Me.PnlHeading.Size = New System.Drawing.Size(402, 61)
        Me.PnlHeading.TabIndex = 33
        '
        'LblHeader2
        '
        Me.LblHeader2.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHeader2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LblHeader2.Appearance.Options.UseFont = True
        Me.LblHeader2.Appearance.Options.UseForeColor = True
        Me.LblHeader2.Location = New System.Drawing.Point(92, 36)
        Me.LblHeader2.Margin = New System.Windows.Forms.Padding(2)
        Me.LblHeader2.Name = "LblHeader2"
        Me.LblHeader2.Size = New System.Drawing.Size(164, 16)
        Me.LblHeader2.StyleController = Me.StyleController
        Me.LblHeader2.TabIndex = 3
        Me.LblHeader2.Text = "System Control Dan Catatan"
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'LblHeader1
        '
        Me.LblHeader1.Appearance.Font = New System.Drawing.Font("Tahoma", 16.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHeader1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LblHeader1.Appearance.Options.UseFont = True
        Me.LblHeader1.Appearance.Options.UseForeColor = True
        Me.LblHeader1.Location = New System.Drawing.Point(60, 5)
        Me.LblHeader1.Margin = New System.Windows.Forms.Padding(2)
        Me.LblHeader1.Name = "LblHeader1"
        Me.LblHeader1.Size = New System.Drawing.Size(294, 26)
        Me.LblHeader1.TabIndex = 0
        Me.LblHeader1.Text = "BRIMELIN-Control Center Modul"
        '
        'lblVersionNumber
        '
        Me.lblVersionNumber.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersionNumber.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVersionNumber.Appearance.Options.UseFont = True
        Me.lblVersionNumber.Appearance.Options.UseForeColor = True
        Me.lblVersionNumber.Location = New System.Drawing.Point(274, 72)
        Me.lblVersionNumber.Margin = New System.Windows.Forms.Padding(2)
        Me.lblVersionNumber.Name = "lblVersionNumber"
        Me.lblVersionNumber.Size = New System.Drawing.Size(29, 13)
        Me.lblVersionNumber.TabIndex = 2
        Me.lblVersionNumber.Text = "1.2.3"
        '
        'lblVersion
        '
        Me.lblVersion.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Appearance.Options.UseFont = True
        Me.lblVersion.Appearance.Options.UseForeColor = True
        Me.lblVersion.Location = New System.Drawing.Point(226, 72)
        Me.lblVersion.Margin = New System.Windows.Forms.Padding(2)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(42, 13)
        Me.lblVersion.StyleController = Me.StyleController
        Me.lblVersion.TabIndex = 111
        Me.lblVersion.Text = "Version :"
        '
        'lblsiteaddr
        '
        Me.lblsiteaddr.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsiteaddr.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblsiteaddr.Appearance.Options.UseFont = True
        Me.lblsiteaddr.Appearance.Options.UseForeColor = True
        Me.lblsiteaddr.Location = New System.Drawing.Point(237, 33)
        Me.lblsiteaddr.Margin = New System.Windows.Forms.Padding(2)
        Me.lblsiteaddr.Name = "lblsiteaddr"
        Me.lblsiteaddr.Size = New System.Drawing.Size(124, 13)
        Me.lblsiteaddr.StyleController = Me.StyleController
        Me.lblsiteaddr.TabIndex = 36
        Me.lblsiteaddr.Text = "Jalan Merdeka 11 Jakarta"
        '
        'lblCopyright
        '
        Me.lblCopyright.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.Appearance.Options.UseFont = True
        Me.lblCopyright.Location = New System.Drawing.Point(16, 7)
        Me.lblCopyright.Margin = New System.Windows.Forms.Padding(2)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(44, 13)
        Me.lblCopyright.StyleController = Me.StyleController
        Me.lblCopyright.TabIndex = 37
        Me.lblCopyright.Text = "Copyright"
        '
        'cbDriveList
        '
        Me.cbDriveList.CausesValidation = False
        Me.cbDriveList.Enabled = False
        Me.cbDriveList.Location = New System.Drawing.Point(167, 271)
        Me.cbDriveList.Margin = New System.Windows.Forms.Padding(2)
        Me.cbDriveList.Name = "cbDriveList"
        Me.cbDriveList.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbDriveList.Size = New System.Drawing.Size(42, 20)
        Me.cbDriveList.StyleController = Me.StyleController
        Me.cbDriveList.TabIndex = 40
        '
        'Timer1
        '
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(196, 9)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(189, 20)
        Me.LabelControl1.StyleController = Me.StyleController
        Me.LabelControl1.TabIndex = 112
        Me.LabelControl1.Text = "Lembaga Debitor Keluarga"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(16, 21)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(110, 13)
        Me.LabelControl2.StyleController = Me.StyleController
        Me.LabelControl2.TabIndex = 113
        Me.LabelControl2.Text = "KEPALA PENTADBIR"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(16, 33)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(167, 13)
        Me.LabelControl3.StyleController = Me.StyleController
        Me.LabelControl3.TabIndex = 114
        Me.LabelControl3.Text = "Soft, Implement, Training"
        '
        'lblApex
        '
        Me.lblApex.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApex.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblApex.Appearance.Options.UseFont = True
        Me.lblApex.Appearance.Options.UseForeColor = True
        Me.lblApex.Location = New System.Drawing.Point(16, 9)
        Me.lblApex.Margin = New System.Windows.Forms.Padding(2)
        Me.lblApex.Name = "lblApex"
        Me.lblApex.Size = New System.Drawing.Size(127, 13)
        Me.lblApex.StyleController = Me.StyleController
        Me.lblApex.TabIndex = 1
        Me.lblApex.Text = "Advance Plus Expert Net"
        '
        'tabctrlLogin
        '
        Me.tabctrlLogin.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.tabctrlLogin.Appearance.Options.UseBackColor = True
        Me.tabctrlLogin.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tabctrlLogin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabctrlLogin.Location = New System.Drawing.Point(0, 0)
        Me.tabctrlLogin.Margin = New System.Windows.Forms.Padding(2)
        Me.tabctrlLogin.Name = "tabctrlLogin"
        Me.tabctrlLogin.SelectedTabPage = Me.tbpageLogin
        Me.tabctrlLogin.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabctrlLogin.Size = New System.Drawing.Size(404, 328)
        Me.tabctrlLogin.TabIndex = 0
        Me.tabctrlLogin.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpageLogin, Me.tbpageDisclaimer})
        '
        'tbpageLogin
        '
        Me.tbpageLogin.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tbpageLogin.Appearance.PageClient.Options.UseBackColor = True
        Me.tbpageLogin.Controls.Add(Me.PnlLoginInfo)
        Me.tbpageLogin.Controls.Add(Me.PanelControl6)
        Me.tbpageLogin.Controls.Add(Me.PanelControl10)
        Me.tbpageLogin.Controls.Add(Me.lblVersion)
        Me.tbpageLogin.Controls.Add(Me.PanelControl7)
        Me.tbpageLogin.Controls.Add(Me.lblVersionNumber)
        Me.tbpageLogin.Controls.Add(Me.PanelControl4)
        Me.tbpageLogin.Controls.Add(Me.PanelControl3)
        Me.tbpageLogin.Controls.Add(Me.PnlHeading)
        Me.tbpageLogin.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpageLogin.Name = "tbpageLogin"
        Me.tbpageLogin.Size = New System.Drawing.Size(402, 326)
        Me.tbpageLogin.Text = "."
        '
        'PnlLoginInfo
        '
        Me.PnlLoginInfo.Appearance.BackColor = System.Drawing.Color.Gray
        Me.PnlLoginInfo.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PnlLoginInfo.Appearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PnlLoginInfo.Appearance.Options.UseBackColor = True
        Me.PnlLoginInfo.Appearance.Options.UseBorderColor = True
        Me.PnlLoginInfo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.PnlLoginInfo.Controls.Add(Me.CtrlUCLoginType)
        Me.PnlLoginInfo.Controls.Add(Me.lblFirm)
        Me.PnlLoginInfo.Controls.Add(Me.leldfirmname)
        Me.PnlLoginInfo.Controls.Add(Me.lblLoginType)
        Me.PnlLoginInfo.Controls.Add(Me.cTxtPassword)
        Me.PnlLoginInfo.Controls.Add(Me.lblPassword)
        Me.PnlLoginInfo.Controls.Add(Me.lblUser)
        Me.PnlLoginInfo.Controls.Add(Me.ctxtUser)
        Me.PnlLoginInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlLoginInfo.Location = New System.Drawing.Point(176, 89)
        Me.PnlLoginInfo.Margin = New System.Windows.Forms.Padding(2)
        Me.PnlLoginInfo.Name = "PnlLoginInfo"
        Me.PnlLoginInfo.Size = New System.Drawing.Size(216, 151)
        Me.PnlLoginInfo.TabIndex = 0
        '
        'CtrlUCLoginType
        '
        Me.CtrlUCLoginType.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CtrlUCLoginType.Location = New System.Drawing.Point(121, 79)
        Me.CtrlUCLoginType.LoginType = 0
        Me.CtrlUCLoginType.Margin = New System.Windows.Forms.Padding(2)
        Me.CtrlUCLoginType.Name = "CtrlUCLoginType"
        Me.CtrlUCLoginType.ReadOnly_Type = False
        Me.CtrlUCLoginType.ServiceUri = "http://localhost/CCMService.svc"
        Me.CtrlUCLoginType.Size = New System.Drawing.Size(85, 19)
        Me.CtrlUCLoginType.TabIndex = 2
        '
        'lblFirm
        '
        Me.lblFirm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFirm.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirm.Appearance.Options.UseFont = True
        Me.lblFirm.Location = New System.Drawing.Point(10, 106)
        Me.lblFirm.Margin = New System.Windows.Forms.Padding(2)
        Me.lblFirm.Name = "lblFirm"
        Me.lblFirm.Size = New System.Drawing.Size(23, 13)
        Me.lblFirm.StyleController = Me.StyleController
        Me.lblFirm.TabIndex = 14
        Me.lblFirm.Text = "Firm"
        '
        'leldfirmname
        '
        Me.leldfirmname.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.leldfirmname.Location = New System.Drawing.Point(121, 102)
        Me.leldfirmname.Margin = New System.Windows.Forms.Padding(2)
        Me.leldfirmname.Name = "leldfirmname"
        Me.leldfirmname.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.leldfirmname.Properties.Appearance.Options.UseFont = True
        Me.leldfirmname.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldfirmname.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leldfirmname.Properties.NullText = ""
        Me.leldfirmname.Size = New System.Drawing.Size(85, 22)
        Me.leldfirmname.TabIndex = 3
        '
        'lblLoginType
        '
        Me.lblLoginType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblLoginType.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoginType.Appearance.Options.UseFont = True
        Me.lblLoginType.Location = New System.Drawing.Point(10, 84)
        Me.lblLoginType.Margin = New System.Windows.Forms.Padding(2)
        Me.lblLoginType.Name = "lblLoginType"
        Me.lblLoginType.Size = New System.Drawing.Size(62, 13)
        Me.lblLoginType.StyleController = Me.StyleController
        Me.lblLoginType.TabIndex = 12
        Me.lblLoginType.Text = "Login Type"
        '
        'cTxtPassword
        '
        Me.cTxtPassword.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cTxtPassword.EnterMoveNextControl = True
        Me.cTxtPassword.Location = New System.Drawing.Point(121, 55)
        Me.cTxtPassword.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtPassword.Name = "cTxtPassword"
        Me.cTxtPassword.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPassword.Properties.Appearance.Options.UseFont = True
        Me.cTxtPassword.Properties.AppearanceFocused.BackColor = System.Drawing.Color.LavenderBlush
        Me.cTxtPassword.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPassword.Properties.MaxLength = 15
        Me.cTxtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.cTxtPassword.Properties.ValidateOnEnterKey = True
        Me.cTxtPassword.Size = New System.Drawing.Size(85, 22)
        Me.cTxtPassword.StyleController = Me.StyleController
        Me.cTxtPassword.TabIndex = 1
        '
        'lblPassword
        '
        Me.lblPassword.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPassword.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Appearance.Options.UseFont = True
        Me.lblPassword.Location = New System.Drawing.Point(10, 60)
        Me.lblPassword.Margin = New System.Windows.Forms.Padding(2)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(54, 13)
        Me.lblPassword.StyleController = Me.StyleController
        Me.lblPassword.TabIndex = 10
        Me.lblPassword.Text = "Password"
        '
        'lblUser
        '
        Me.lblUser.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUser.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.Appearance.Options.UseFont = True
        Me.lblUser.Location = New System.Drawing.Point(10, 36)
        Me.lblUser.Margin = New System.Windows.Forms.Padding(2)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(26, 13)
        Me.lblUser.StyleController = Me.StyleController
        Me.lblUser.TabIndex = 8
        Me.lblUser.Text = "User"
        '
        'ctxtUser
        '
        Me.ctxtUser.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ctxtUser.EnterMoveNextControl = True
        Me.ctxtUser.Location = New System.Drawing.Point(121, 31)
        Me.ctxtUser.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtUser.Name = "ctxtUser"
        Me.ctxtUser.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtUser.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUser.Properties.Appearance.Options.UseFont = True
        Me.ctxtUser.Properties.AppearanceFocused.BackColor = System.Drawing.Color.LavenderBlush
        Me.ctxtUser.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUser.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ctxtUser.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtUser.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUser.Properties.MaxLength = 15
        Me.ctxtUser.Properties.ValidateOnEnterKey = True
        Me.ctxtUser.Size = New System.Drawing.Size(85, 22)
        Me.ctxtUser.StyleController = Me.StyleController
        Me.ctxtUser.TabIndex = 0
        '
        'PanelControl6
        '
        Me.PanelControl6.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl6.Appearance.Options.UseBackColor = True
        Me.PanelControl6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl6.Controls.Add(Me.btnConnect)
        Me.PanelControl6.Controls.Add(Me.btnExit)
        Me.PanelControl6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl6.Location = New System.Drawing.Point(176, 240)
        Me.PanelControl6.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(216, 33)
        Me.PanelControl6.TabIndex = 1
        '
        'btnConnect
        '
        Me.btnConnect.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnect.Appearance.Options.UseFont = True
        Me.btnConnect.ImageOptions.ImageIndex = 1
        Me.btnConnect.ImageOptions.ImageList = Me.ImageCollection
        Me.btnConnect.Location = New System.Drawing.Point(3, 5)
        Me.btnConnect.Margin = New System.Windows.Forms.Padding(2)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(82, 23)
        Me.btnConnect.StyleController = Me.StyleController
        Me.btnConnect.TabIndex = 0
        Me.btnConnect.Text = "&Connect"
        '
        'btnExit
        '
        Me.btnExit.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Appearance.Options.UseFont = True
        Me.btnExit.ImageOptions.ImageIndex = 2
        Me.btnExit.ImageOptions.ImageList = Me.ImageCollection
        Me.btnExit.Location = New System.Drawing.Point(88, 5)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 23)
        Me.btnExit.StyleController = Me.StyleController
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "E&xit"
        '
        'PanelControl10
        '
        Me.PanelControl10.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl10.Appearance.Options.UseBackColor = True
        Me.PanelControl10.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl10.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl10.Location = New System.Drawing.Point(392, 89)
        Me.PanelControl10.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl10.Name = "PanelControl10"
        Me.PanelControl10.Size = New System.Drawing.Size(10, 184)
        Me.PanelControl10.TabIndex = 137
        '
        'PanelControl7
        '
        Me.PanelControl7.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl7.Appearance.Options.UseBackColor = True
        Me.PanelControl7.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl7.Controls.Add(Me.PanelControl9)
        Me.PanelControl7.Controls.Add(Me.picImageApex)
        Me.PanelControl7.Controls.Add(Me.PanelControl8)
        Me.PanelControl7.Controls.Add(Me.PanelControl5)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl7.Location = New System.Drawing.Point(0, 89)
        Me.PanelControl7.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(176, 184)
        Me.PanelControl7.TabIndex = 126
        '
        'PanelControl9
        '
        Me.PanelControl9.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl9.Appearance.Options.UseBackColor = True
        Me.PanelControl9.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl9.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl9.Location = New System.Drawing.Point(161, 0)
        Me.PanelControl9.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl9.Name = "PanelControl9"
        Me.PanelControl9.Size = New System.Drawing.Size(15, 151)
        Me.PanelControl9.TabIndex = 135
        '
        'picImageApex
        '
        Me.picImageApex.Cursor = System.Windows.Forms.Cursors.Default
        Me.picImageApex.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picImageApex.EditValue = resources.GetObject("picImageApex.EditValue")
        Me.picImageApex.Location = New System.Drawing.Point(15, 0)
        Me.picImageApex.Margin = New System.Windows.Forms.Padding(2)
        Me.picImageApex.Name = "picImageApex"
        Me.picImageApex.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picImageApex.Properties.Appearance.Options.UseBackColor = True
        Me.picImageApex.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picImageApex.Properties.ShowMenu = False
        Me.picImageApex.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.picImageApex.Size = New System.Drawing.Size(161, 151)
        Me.picImageApex.TabIndex = 132
        '
        'PanelControl8
        '
        Me.PanelControl8.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl8.Appearance.Options.UseBackColor = True
        Me.PanelControl8.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl8.Controls.Add(Me.LabelControl5)
        Me.PanelControl8.Controls.Add(Me.lblReleaseDate)
        Me.PanelControl8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl8.Location = New System.Drawing.Point(15, 151)
        Me.PanelControl8.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl8.Name = "PanelControl8"
        Me.PanelControl8.Size = New System.Drawing.Size(161, 33)
        Me.PanelControl8.TabIndex = 134
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(1, 11)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(ReleaseLabelWidth, 13)
        Me.LabelControl5.StyleController = Me.StyleController
        Me.LabelControl5.TabIndex = 113
        Me.LabelControl5.Text = "Release"
        '
        'lblReleaseDate
        '
        Me.lblReleaseDate.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReleaseDate.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblReleaseDate.Appearance.Options.UseFont = True
        Me.lblReleaseDate.Appearance.Options.UseForeColor = True
        Me.lblReleaseDate.Location = New System.Drawing.Point(79, 11)
        Me.lblReleaseDate.Margin = New System.Windows.Forms.Padding(2)
        Me.lblReleaseDate.Name = "lblReleaseDate"
        Me.lblReleaseDate.Size = New System.Drawing.Size(41, 13)
        Me.lblReleaseDate.TabIndex = 112
        Me.lblReleaseDate.Text = "4.2.5"
        '
        'PanelControl5
        '
        Me.PanelControl5.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl5.Appearance.Options.UseBackColor = True
        Me.PanelControl5.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl5.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(15, 184)
        Me.PanelControl5.TabIndex = 128
        '
        'PanelControl4
        '
        Me.PanelControl4.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl4.Appearance.Options.UseBackColor = True
        Me.PanelControl4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl4.Controls.Add(Me.lblCopyright)
        Me.PanelControl4.Controls.Add(Me.LabelControl2)
        Me.PanelControl4.Controls.Add(Me.picCopyRight)
        Me.PanelControl4.Controls.Add(Me.lblsiteaddr)
        Me.PanelControl4.Controls.Add(Me.LabelControl3)
        Me.PanelControl4.Controls.Add(Me.LabelControl1)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl4.Location = New System.Drawing.Point(0, 273)
        Me.PanelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(402, 53)
        Me.PanelControl4.TabIndex = 121
        '
        'picCopyRight
        '
        Me.picCopyRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCopyRight.EditValue = resources.GetObject("picCopyRight.EditValue")
        Me.picCopyRight.Location = New System.Drawing.Point(68, 5)
        Me.picCopyRight.Margin = New System.Windows.Forms.Padding(2)
        Me.picCopyRight.Name = "picCopyRight"
        Me.picCopyRight.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picCopyRight.Size = New System.Drawing.Size(19, 16)
        Me.picCopyRight.TabIndex = 38
        '
        'PanelControl3
        '
        Me.PanelControl3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl3.Appearance.Options.UseBackColor = True
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.lblApex)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(0, 61)
        Me.PanelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(402, 28)
        Me.PanelControl3.TabIndex = 117
        '
        'tbpageDisclaimer
        '
        Me.tbpageDisclaimer.Controls.Add(Me.richeditSecurity)
        Me.tbpageDisclaimer.Controls.Add(Me.PanelControl2)
        Me.tbpageDisclaimer.Controls.Add(Me.chkReadCondition)
        Me.tbpageDisclaimer.Controls.Add(Me.PanelControl1)
        Me.tbpageDisclaimer.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpageDisclaimer.Name = "tbpageDisclaimer"
        Me.tbpageDisclaimer.Size = New System.Drawing.Size(402, 326)
        Me.tbpageDisclaimer.Text = "Disclaimer"
        '
        'richeditSecurity
        '
        Me.richeditSecurity.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.richeditSecurity.Appearance.Text.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.richeditSecurity.Appearance.Text.Options.UseFont = True
        Me.richeditSecurity.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.richeditSecurity.Dock = System.Windows.Forms.DockStyle.Top
        Me.richeditSecurity.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.richeditSecurity.Location = New System.Drawing.Point(0, 32)
        Me.richeditSecurity.Margin = New System.Windows.Forms.Padding(2)
        Me.richeditSecurity.Name = "richeditSecurity"
        Me.richeditSecurity.ReadOnly = True
        Me.richeditSecurity.Size = New System.Drawing.Size(402, 194)
        Me.richeditSecurity.TabIndex = 5
        Me.richeditSecurity.TabStop = False
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.butAccept)
        Me.PanelControl2.Controls.Add(Me.butReject)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 293)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(402, 33)
        Me.PanelControl2.TabIndex = 2
        '
        'butAccept
        '
        Me.butAccept.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAccept.Appearance.Options.UseFont = True
        Me.butAccept.Location = New System.Drawing.Point(86, 5)
        Me.butAccept.Margin = New System.Windows.Forms.Padding(2)
        Me.butAccept.Name = "butAccept"
        Me.butAccept.Size = New System.Drawing.Size(83, 23)
        Me.butAccept.StyleController = Me.StyleController
        Me.butAccept.TabIndex = 0
        Me.butAccept.Text = "&Accept"
        '
        'butReject
        '
        Me.butReject.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butReject.Appearance.Options.UseFont = True
        Me.butReject.ImageOptions.ImageIndex = 1
        Me.butReject.Location = New System.Drawing.Point(185, 5)
        Me.butReject.Margin = New System.Windows.Forms.Padding(2)
        Me.butReject.Name = "butReject"
        Me.butReject.Size = New System.Drawing.Size(83, 23)
        Me.butReject.StyleController = Me.StyleController
        Me.butReject.TabIndex = 1
        Me.butReject.Text = "&Reject"
        '
        'chkReadCondition
        '
        Me.chkReadCondition.Location = New System.Drawing.Point(16, 233)
        Me.chkReadCondition.Margin = New System.Windows.Forms.Padding(2)
        Me.chkReadCondition.Name = "chkReadCondition"
        Me.chkReadCondition.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReadCondition.Properties.Appearance.Options.UseFont = True
        Me.chkReadCondition.Properties.Caption = "I have read and agree to all terms and conditions"
        Me.chkReadCondition.Size = New System.Drawing.Size(334, 20)
        Me.chkReadCondition.TabIndex = 1
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(402, 32)
        Me.PanelControl1.TabIndex = 0
        '
        'LabelControl4
        '
        Me.LabelControl4.AllowHtmlString = True
        Me.LabelControl4.Location = New System.Drawing.Point(86, 7)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(189, 23)
        Me.LabelControl4.TabIndex = 0
        Me.LabelControl4.Text = "DISCLAIMER"
        '
        'frmLogin
        '
        Me.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseFont = True
        Me.Appearance.Options.UseForeColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(404, 328)
        Me.ControlBox = False
        Me.Controls.Add(Me.tabctrlLogin)
        Me.Controls.Add(Me.cbDriveList)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Icon = CType(resources.GetObject("frmLogin.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WELCOME"
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PnlHeading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlHeading.ResumeLayout(False)
        Me.PnlHeading.PerformLayout()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbDriveList.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabctrlLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabctrlLogin.ResumeLayout(False)
        Me.tbpageLogin.ResumeLayout(False)
        Me.tbpageLogin.PerformLayout()
        CType(Me.PnlLoginInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlLoginInfo.ResumeLayout(False)
        Me.PnlLoginInfo.PerformLayout()
        CType(Me.leldfirmname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        CType(Me.PanelControl10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageApex.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl8.ResumeLayout(False)
        Me.PanelControl8.PerformLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.picCopyRight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        Me.tbpageDisclaimer.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.chkReadCondition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
