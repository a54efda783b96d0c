<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin0
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin0))
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PnlHeading = New DevExpress.XtraEditors.PanelControl()
        Me.LblHeader2 = New DevExpress.XtraEditors.LabelControl()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LblHeader1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblVersionNumber = New DevExpress.XtraEditors.LabelControl()
        Me.lblVersion = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtUser = New DevExpress.XtraEditors.TextEdit()
        Me.lblPassword = New DevExpress.XtraEditors.LabelControl()
        Me.lblUser = New DevExpress.XtraEditors.LabelControl()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnConnect = New DevExpress.XtraEditors.SimpleButton()
        Me.lblsiteaddr = New DevExpress.XtraEditors.LabelControl()
        Me.lblCopyright = New DevExpress.XtraEditors.LabelControl()
        Me.cbDriveList = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PnlLoginInfo = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblApex = New DevExpress.XtraEditors.LabelControl()
        Me.tabctrlLogin = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpageDisclaimer = New DevExpress.XtraTab.XtraTabPage()
        Me.richeditSecurity = New DevExpress.XtraRichEdit.RichEditControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.butAccept = New DevExpress.XtraEditors.SimpleButton()
        Me.butReject = New DevExpress.XtraEditors.SimpleButton()
        Me.chkReadCondition = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.tbpageLogin = New DevExpress.XtraTab.XtraTabPage()
        Me.picImageApex = New DevExpress.XtraEditors.PictureEdit()
        Me.picCopyRight = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PnlHeading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlHeading.SuspendLayout()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbDriveList.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PnlLoginInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlLoginInfo.SuspendLayout()
        CType(Me.tabctrlLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabctrlLogin.SuspendLayout()
        Me.tbpageDisclaimer.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.chkReadCondition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.tbpageLogin.SuspendLayout()
        CType(Me.picImageApex.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopyRight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageSize = New System.Drawing.Size(20, 20)
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "key.ico")
        Me.ImageCollection.Images.SetKeyName(1, "ok.ico")
        Me.ImageCollection.Images.SetKeyName(2, "exit.ico")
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
        Me.PnlHeading.Location = New System.Drawing.Point(13, 6)
        Me.PnlHeading.Name = "PnlHeading"
        Me.PnlHeading.Size = New System.Drawing.Size(452, 79)
        Me.PnlHeading.TabIndex = 33
        '
        'LblHeader2
        '
        Me.LblHeader2.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHeader2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LblHeader2.Location = New System.Drawing.Point(122, 46)
        Me.LblHeader2.Name = "LblHeader2"
        Me.LblHeader2.Size = New System.Drawing.Size(206, 20)
        Me.LblHeader2.StyleController = Me.StyleController
        Me.LblHeader2.TabIndex = 3
        Me.LblHeader2.Text = "Life Sciences CCM System"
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
        Me.LblHeader1.Appearance.Font = New System.Drawing.Font("Times New Roman", 16.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHeader1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LblHeader1.Location = New System.Drawing.Point(80, 7)
        Me.LblHeader1.Name = "LblHeader1"
        Me.LblHeader1.Size = New System.Drawing.Size(293, 33)
        Me.LblHeader1.TabIndex = 0
        Me.LblHeader1.Text = "Chemistry Control Module"
        '
        'lblVersionNumber
        '
        Me.lblVersionNumber.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersionNumber.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVersionNumber.Location = New System.Drawing.Point(342, 90)
        Me.lblVersionNumber.Name = "lblVersionNumber"
        Me.lblVersionNumber.Size = New System.Drawing.Size(32, 16)
        Me.lblVersionNumber.TabIndex = 2
        Me.lblVersionNumber.Text = "1.0.0"
        '
        'lblVersion
        '
        Me.lblVersion.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Location = New System.Drawing.Point(277, 90)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(52, 16)
        Me.lblVersion.StyleController = Me.StyleController
        Me.lblVersion.TabIndex = 111
        Me.lblVersion.Text = "Version: "
        '
        'cTxtPassword
        '
        Me.cTxtPassword.EnterMoveNextControl = True
        Me.cTxtPassword.Location = New System.Drawing.Point(101, 57)
        Me.cTxtPassword.Name = "cTxtPassword"
        Me.cTxtPassword.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPassword.Properties.Appearance.Options.UseFont = True
        Me.cTxtPassword.Properties.AppearanceFocused.BackColor = System.Drawing.Color.LavenderBlush
        Me.cTxtPassword.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPassword.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.cTxtPassword.Properties.MaxLength = 10
        Me.cTxtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.cTxtPassword.Properties.ValidateOnEnterKey = True
        Me.cTxtPassword.Size = New System.Drawing.Size(113, 24)
        Me.cTxtPassword.StyleController = Me.StyleController
        Me.cTxtPassword.TabIndex = 1
        '
        'ctxtUser
        '
        Me.ctxtUser.EnterMoveNextControl = True
        Me.ctxtUser.Location = New System.Drawing.Point(101, 28)
        Me.ctxtUser.Name = "ctxtUser"
        Me.ctxtUser.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtUser.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUser.Properties.Appearance.Options.UseFont = True
        Me.ctxtUser.Properties.AppearanceFocused.BackColor = System.Drawing.Color.LavenderBlush
        Me.ctxtUser.Properties.AppearanceFocused.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUser.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ctxtUser.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtUser.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUser.Properties.MaxLength = 15
        Me.ctxtUser.Properties.ValidateOnEnterKey = True
        Me.ctxtUser.Size = New System.Drawing.Size(113, 24)
        Me.ctxtUser.StyleController = Me.StyleController
        Me.ctxtUser.TabIndex = 0
        '
        'lblPassword
        '
        Me.lblPassword.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(20, 59)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(63, 16)
        Me.lblPassword.StyleController = Me.StyleController
        Me.lblPassword.TabIndex = 10
        Me.lblPassword.Text = "Password"
        '
        'lblUser
        '
        Me.lblUser.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.Location = New System.Drawing.Point(20, 30)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(31, 16)
        Me.lblUser.StyleController = Me.StyleController
        Me.lblUser.TabIndex = 8
        Me.lblUser.Text = "User"
        '
        'btnExit
        '
        Me.btnExit.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Appearance.Options.UseFont = True
        Me.btnExit.ImageIndex = 2
        Me.btnExit.ImageList = Me.ImageCollection
        Me.btnExit.Location = New System.Drawing.Point(350, 221)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(114, 29)
        Me.btnExit.StyleController = Me.StyleController
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Exit"
        '
        'btnConnect
        '
        Me.btnConnect.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnect.Appearance.Options.UseFont = True
        Me.btnConnect.ImageIndex = 1
        Me.btnConnect.ImageList = Me.ImageCollection
        Me.btnConnect.Location = New System.Drawing.Point(226, 221)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(114, 29)
        Me.btnConnect.StyleController = Me.StyleController
        Me.btnConnect.TabIndex = 1
        Me.btnConnect.Text = "Connect"
        '
        'lblsiteaddr
        '
        Me.lblsiteaddr.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsiteaddr.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblsiteaddr.Location = New System.Drawing.Point(313, 290)
        Me.lblsiteaddr.Name = "lblsiteaddr"
        Me.lblsiteaddr.Size = New System.Drawing.Size(149, 16)
        Me.lblsiteaddr.StyleController = Me.StyleController
        Me.lblsiteaddr.TabIndex = 36
        Me.lblsiteaddr.Text = "Site Server Address . 126"
        '
        'lblCopyright
        '
        Me.lblCopyright.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.Location = New System.Drawing.Point(13, 256)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(63, 18)
        Me.lblCopyright.StyleController = Me.StyleController
        Me.lblCopyright.TabIndex = 37
        Me.lblCopyright.Text = "Copyright"
        '
        'cbDriveList
        '
        Me.cbDriveList.CausesValidation = False
        Me.cbDriveList.Enabled = False
        Me.cbDriveList.Location = New System.Drawing.Point(223, 348)
        Me.cbDriveList.Name = "cbDriveList"
        Me.cbDriveList.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbDriveList.Size = New System.Drawing.Size(56, 24)
        Me.cbDriveList.StyleController = Me.StyleController
        Me.cbDriveList.TabIndex = 40
        '
        'Timer1
        '
        '
        'PnlLoginInfo
        '
        Me.PnlLoginInfo.Appearance.BackColor = System.Drawing.Color.Gray
        Me.PnlLoginInfo.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PnlLoginInfo.Appearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PnlLoginInfo.Appearance.Options.UseBackColor = True
        Me.PnlLoginInfo.Appearance.Options.UseBorderColor = True
        Me.PnlLoginInfo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.PnlLoginInfo.Controls.Add(Me.cTxtPassword)
        Me.PnlLoginInfo.Controls.Add(Me.lblPassword)
        Me.PnlLoginInfo.Controls.Add(Me.lblUser)
        Me.PnlLoginInfo.Controls.Add(Me.ctxtUser)
        Me.PnlLoginInfo.Location = New System.Drawing.Point(226, 112)
        Me.PnlLoginInfo.Name = "PnlLoginInfo"
        Me.PnlLoginInfo.Size = New System.Drawing.Size(238, 103)
        Me.PnlLoginInfo.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl1.Location = New System.Drawing.Point(259, 260)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(203, 24)
        Me.LabelControl1.StyleController = Me.StyleController
        Me.LabelControl1.TabIndex = 112
        Me.LabelControl1.Text = "Life Sciences Solution"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelControl2.Location = New System.Drawing.Point(13, 274)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(135, 16)
        Me.LabelControl2.StyleController = Me.StyleController
        Me.LabelControl2.TabIndex = 113
        Me.LabelControl2.Text = "This Application is for:"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Location = New System.Drawing.Point(13, 290)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(199, 16)
        Me.LabelControl3.StyleController = Me.StyleController
        Me.LabelControl3.TabIndex = 114
        Me.LabelControl3.Text = "For LD CCM system use only"
        '
        'lblApex
        '
        Me.lblApex.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApex.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblApex.Location = New System.Drawing.Point(13, 90)
        Me.lblApex.Name = "lblApex"
        Me.lblApex.Size = New System.Drawing.Size(156, 16)
        Me.lblApex.StyleController = Me.StyleController
        Me.lblApex.TabIndex = 1
        Me.lblApex.Text = "Copyright 2012 Sample Systems Ltd"
        '
        'tabctrlLogin
        '
        Me.tabctrlLogin.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.tabctrlLogin.Appearance.Options.UseBackColor = True
        Me.tabctrlLogin.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tabctrlLogin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabctrlLogin.Location = New System.Drawing.Point(0, 0)
        Me.tabctrlLogin.Name = "tabctrlLogin"
        Me.tabctrlLogin.SelectedTabPage = Me.tbpageLogin
        Me.tabctrlLogin.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabctrlLogin.Size = New System.Drawing.Size(485, 331)
        Me.tabctrlLogin.TabIndex = 0
        Me.tabctrlLogin.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpageLogin, Me.tbpageDisclaimer})
        '
        'tbpageDisclaimer
        '
        Me.tbpageDisclaimer.Controls.Add(Me.richeditSecurity)
        Me.tbpageDisclaimer.Controls.Add(Me.PanelControl2)
        Me.tbpageDisclaimer.Controls.Add(Me.chkReadCondition)
        Me.tbpageDisclaimer.Controls.Add(Me.PanelControl1)
        Me.tbpageDisclaimer.Name = "tbpageDisclaimer"
        Me.tbpageDisclaimer.Size = New System.Drawing.Size(479, 325)
        Me.tbpageDisclaimer.Text = "Security Disclaimer"
        '
        'richeditSecurity
        '
        Me.richeditSecurity.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.richeditSecurity.Appearance.Text.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.richeditSecurity.Appearance.Text.Options.UseFont = True
        Me.richeditSecurity.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.richeditSecurity.Dock = System.Windows.Forms.DockStyle.Top
        Me.richeditSecurity.Location = New System.Drawing.Point(0, 41)
        Me.richeditSecurity.Name = "richeditSecurity"
        Me.richeditSecurity.Options.Fields.UseCurrentCultureDateTimeFormat = False
        Me.richeditSecurity.Options.MailMerge.KeepLastParagraph = False
        Me.richeditSecurity.ReadOnly = True
        Me.richeditSecurity.Size = New System.Drawing.Size(479, 209)
        Me.richeditSecurity.TabIndex = 5
        Me.richeditSecurity.TabStop = False
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.butAccept)
        Me.PanelControl2.Controls.Add(Me.butReject)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 282)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(479, 43)
        Me.PanelControl2.TabIndex = 2
        '
        'butAccept
        '
        Me.butAccept.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAccept.Appearance.Options.UseFont = True
        Me.butAccept.Location = New System.Drawing.Point(114, 7)
        Me.butAccept.Name = "butAccept"
        Me.butAccept.Size = New System.Drawing.Size(111, 29)
        Me.butAccept.StyleController = Me.StyleController
        Me.butAccept.TabIndex = 0
        Me.butAccept.Text = "Accept"
        '
        'butReject
        '
        Me.butReject.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butReject.Appearance.Options.UseFont = True
        Me.butReject.ImageIndex = 1
        Me.butReject.Location = New System.Drawing.Point(247, 7)
        Me.butReject.Name = "butReject"
        Me.butReject.Size = New System.Drawing.Size(111, 29)
        Me.butReject.StyleController = Me.StyleController
        Me.butReject.TabIndex = 1
        Me.butReject.Text = "Reject"
        '
        'chkReadCondition
        '
        Me.chkReadCondition.Location = New System.Drawing.Point(22, 252)
        Me.chkReadCondition.Name = "chkReadCondition"
        Me.chkReadCondition.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReadCondition.Properties.Appearance.Options.UseFont = True
        Me.chkReadCondition.Properties.Caption = "I have read the disclaimer, and accept the terms and conditions. "
        Me.chkReadCondition.Size = New System.Drawing.Size(446, 20)
        Me.chkReadCondition.TabIndex = 1
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(479, 41)
        Me.PanelControl1.TabIndex = 0
        '
        'LabelControl4
        '
        Me.LabelControl4.AllowHtmlString = True
        Me.LabelControl4.Location = New System.Drawing.Point(115, 9)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(237, 28)
        Me.LabelControl4.TabIndex = 0
        Me.LabelControl4.Text = "<size=+15>DISCLAIMER</size>."
        '
        'tbpageLogin
        '
        Me.tbpageLogin.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tbpageLogin.Appearance.PageClient.Options.UseBackColor = True
        Me.tbpageLogin.Controls.Add(Me.PnlHeading)
        Me.tbpageLogin.Controls.Add(Me.LabelControl3)
        Me.tbpageLogin.Controls.Add(Me.btnConnect)
        Me.tbpageLogin.Controls.Add(Me.LabelControl2)
        Me.tbpageLogin.Controls.Add(Me.lblApex)
        Me.tbpageLogin.Controls.Add(Me.LabelControl1)
        Me.tbpageLogin.Controls.Add(Me.picImageApex)
        Me.tbpageLogin.Controls.Add(Me.picCopyRight)
        Me.tbpageLogin.Controls.Add(Me.PnlLoginInfo)
        Me.tbpageLogin.Controls.Add(Me.lblVersionNumber)
        Me.tbpageLogin.Controls.Add(Me.btnExit)
        Me.tbpageLogin.Controls.Add(Me.lblCopyright)
        Me.tbpageLogin.Controls.Add(Me.lblsiteaddr)
        Me.tbpageLogin.Controls.Add(Me.lblVersion)
        Me.tbpageLogin.Name = "tbpageLogin"
        Me.tbpageLogin.Size = New System.Drawing.Size(479, 325)
        Me.tbpageLogin.Text = "Login"
        '
        'picImageApex
        '
        Me.picImageApex.EditValue = CType(resources.GetObject("picImageApex.EditValue"), Object)
        Me.picImageApex.Location = New System.Drawing.Point(13, 112)
        Me.picImageApex.Name = "picImageApex"
        Me.picImageApex.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picImageApex.Properties.Appearance.Options.UseBackColor = True
        Me.picImageApex.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picImageApex.Properties.ShowMenu = False
        Me.picImageApex.Size = New System.Drawing.Size(207, 138)
        Me.picImageApex.TabIndex = 0
        '
        'picCopyRight
        '
        Me.picCopyRight.EditValue = CType(resources.GetObject("picCopyRight.EditValue"), Object)
        Me.picCopyRight.Location = New System.Drawing.Point(82, 253)
        Me.picCopyRight.Name = "picCopyRight"
        Me.picCopyRight.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picCopyRight.Size = New System.Drawing.Size(25, 21)
        Me.picCopyRight.TabIndex = 38
        '
        'frmLogin0
        '
        Me.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 331)
        Me.ControlBox = False
        Me.Controls.Add(Me.tabctrlLogin)
        Me.Controls.Add(Me.cbDriveList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin0"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chemistry Control Module 3 (Beta)"
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PnlHeading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlHeading.ResumeLayout(False)
        Me.PnlHeading.PerformLayout()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbDriveList.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PnlLoginInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlLoginInfo.ResumeLayout(False)
        Me.PnlLoginInfo.PerformLayout()
        CType(Me.tabctrlLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabctrlLogin.ResumeLayout(False)
        Me.tbpageDisclaimer.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.chkReadCondition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        Me.tbpageLogin.ResumeLayout(False)
        Me.tbpageLogin.PerformLayout()
        CType(Me.picImageApex.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopyRight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents PnlHeading As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblVersionNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblVersion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblHeader1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblUser As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnConnect As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents picImageApex As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lblsiteaddr As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblCopyright As DevExpress.XtraEditors.LabelControl
    Friend WithEvents picCopyRight As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LblHeader2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cbDriveList As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PnlLoginInfo As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblApex As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tabctrlLogin As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpageLogin As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpageDisclaimer As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents butAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents butReject As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkReadCondition As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents richeditSecurity As DevExpress.XtraRichEdit.RichEditControl

End Class
