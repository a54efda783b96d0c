Partial Class frmNSDLPOAModification
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNSDLPOAModification))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImgPOA = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtNSDLMobile = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNSDLEmail = New DevExpress.XtraEditors.TextEdit()
        Me.chkNSDLSMSFlag = New DevExpress.XtraEditors.CheckEdit()
        Me.chkNSDLMobFamFlag = New DevExpress.XtraEditors.CheckEdit()
        Me.chknsdlemailfamflag = New DevExpress.XtraEditors.CheckEdit()
        Me.LblNSDLMobile = New DevExpress.XtraEditors.LabelControl()
        Me.lblEmailID = New DevExpress.XtraEditors.LabelControl()
        Me.chkAllowEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.btnTransmittoDP = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtThirdHolderName = New DevExpress.XtraEditors.TextEdit()
        Me.lblThirdHolder = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtSecondHolderName = New DevExpress.XtraEditors.TextEdit()
        Me.lblSecondHolder = New DevExpress.XtraEditors.LabelControl()
        Me.lblBOID = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBOID = New DevExpress.XtraEditors.TextEdit()
        Me.lblDPID = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtDPID = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblClientCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtLDcode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.grConnsdlpoadet = New DevExpress.XtraGrid.GridControl()
        Me.grvwnsdlpoadet = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn251 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPOA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNSDLMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNSDLEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNSDLSMSFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNSDLMobFamFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chknsdlemailfamflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAllowEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.ctxtThirdHolderName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSecondHolderName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLDcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConnsdlpoadet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwnsdlpoadet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImgPOA
        Me.brMainMenu.LargeImages = Me.ImgPOA
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(623, 155)
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Size = New System.Drawing.Size(833, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 441)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Size = New System.Drawing.Size(833, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 412)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(833, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 412)
        '
        'ImgPOA
        '
        Me.ImgPOA.ImageStream = CType(resources.GetObject("ImgPOA.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgPOA.Images.SetKeyName(0, "Add.png")
        Me.ImgPOA.Images.SetKeyName(1, "Edit.png")
        Me.ImgPOA.InsertImage(Global.WindowsApplication1.My.Resources.Resources.LD_SEARCH, "Search.png", GetType(Global.WindowsApplication1.My.Resources.Resources), 2)
        Me.ImgPOA.Images.SetKeyName(2, "Search.png")
        Me.ImgPOA.Images.SetKeyName(3, "Reports.png")
        Me.ImgPOA.Images.SetKeyName(4, "Lock.png")
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ctxtNSDLMobile
        '
        Me.ctxtNSDLMobile.Location = New System.Drawing.Point(91, 27)
        Me.ctxtNSDLMobile.MenuManager = Me.brMainMenu
        Me.ctxtNSDLMobile.Name = "ctxtNSDLMobile"
        Me.ctxtNSDLMobile.Size = New System.Drawing.Size(160, 18)
        Me.ctxtNSDLMobile.StyleController = Me.stccTextController
        Me.ctxtNSDLMobile.TabIndex = 1
        '
        'ctxtNSDLEmail
        '
        Me.ctxtNSDLEmail.Location = New System.Drawing.Point(91, 59)
        Me.ctxtNSDLEmail.MenuManager = Me.brMainMenu
        Me.ctxtNSDLEmail.Name = "ctxtNSDLEmail"
        Me.ctxtNSDLEmail.Size = New System.Drawing.Size(160, 18)
        Me.ctxtNSDLEmail.StyleController = Me.stccTextController
        Me.ctxtNSDLEmail.TabIndex = 2
        '
        'chkNSDLSMSFlag
        '
        Me.chkNSDLSMSFlag.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNSDLSMSFlag.Location = New System.Drawing.Point(278, 26)
        Me.chkNSDLSMSFlag.MenuManager = Me.brMainMenu
        Me.chkNSDLSMSFlag.Name = "chkNSDLSMSFlag"
        Me.chkNSDLSMSFlag.Properties.Caption = "SMS Alert Flag"
        Me.chkNSDLSMSFlag.Size = New System.Drawing.Size(111, 19)
        Me.chkNSDLSMSFlag.StyleController = Me.stccTextController
        Me.chkNSDLSMSFlag.TabIndex = 3
        '
        'chkNSDLMobFamFlag
        '
        Me.chkNSDLMobFamFlag.Location = New System.Drawing.Point(278, 69)
        Me.chkNSDLMobFamFlag.MenuManager = Me.brMainMenu
        Me.chkNSDLMobFamFlag.Name = "chkNSDLMobFamFlag"
        Me.chkNSDLMobFamFlag.Properties.Caption = "Mob No Family Verify Flag"
        Me.chkNSDLMobFamFlag.Size = New System.Drawing.Size(160, 19)
        Me.chkNSDLMobFamFlag.StyleController = Me.stccTextController
        Me.chkNSDLMobFamFlag.TabIndex = 4
        '
        'chknsdlemailfamflag
        '
        Me.chknsdlemailfamflag.Location = New System.Drawing.Point(278, 48)
        Me.chknsdlemailfamflag.MenuManager = Me.brMainMenu
        Me.chknsdlemailfamflag.Name = "chknsdlemailfamflag"
        Me.chknsdlemailfamflag.Properties.Caption = "Email Family Verify Flag"
        Me.chknsdlemailfamflag.Size = New System.Drawing.Size(160, 19)
        Me.chknsdlemailfamflag.StyleController = Me.stccTextController
        Me.chknsdlemailfamflag.TabIndex = 5
        '
        'LblNSDLMobile
        '
        Me.LblNSDLMobile.Location = New System.Drawing.Point(13, 28)
        Me.LblNSDLMobile.Name = "LblNSDLMobile"
        Me.LblNSDLMobile.Size = New System.Drawing.Size(52, 11)
        Me.LblNSDLMobile.StyleController = Me.stccTextController
        Me.LblNSDLMobile.TabIndex = 223
        Me.LblNSDLMobile.Text = "Mobile No"
        '
        'lblEmailID
        '
        Me.lblEmailID.Location = New System.Drawing.Point(13, 62)
        Me.lblEmailID.Name = "lblEmailID"
        Me.lblEmailID.Size = New System.Drawing.Size(41, 11)
        Me.lblEmailID.StyleController = Me.stccTextController
        Me.lblEmailID.TabIndex = 224
        Me.lblEmailID.Text = "Email ID"
        '
        'chkAllowEdit
        '
        Me.chkAllowEdit.Location = New System.Drawing.Point(12, 0)
        Me.chkAllowEdit.MenuManager = Me.brMainMenu
        Me.chkAllowEdit.Name = "chkAllowEdit"
        Me.chkAllowEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.chkAllowEdit.Properties.Appearance.Options.UseFont = True
        Me.chkAllowEdit.Properties.Caption = "Allow Edit"
        Me.chkAllowEdit.Size = New System.Drawing.Size(129, 19)
        Me.chkAllowEdit.StyleController = Me.stccTextController
        Me.chkAllowEdit.TabIndex = 229
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.btnTransmittoDP)
        Me.GroupControl1.Controls.Add(Me.chkAllowEdit)
        Me.GroupControl1.Controls.Add(Me.chkNSDLMobFamFlag)
        Me.GroupControl1.Controls.Add(Me.chknsdlemailfamflag)
        Me.GroupControl1.Controls.Add(Me.lblEmailID)
        Me.GroupControl1.Controls.Add(Me.ctxtNSDLMobile)
        Me.GroupControl1.Controls.Add(Me.chkNSDLSMSFlag)
        Me.GroupControl1.Controls.Add(Me.LblNSDLMobile)
        Me.GroupControl1.Controls.Add(Me.ctxtNSDLEmail)
        Me.GroupControl1.Location = New System.Drawing.Point(0, 197)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(833, 99)
        Me.GroupControl1.TabIndex = 230
        '
        'btnTransmittoDP
        '
        Me.btnTransmittoDP.Location = New System.Drawing.Point(470, 41)
        Me.btnTransmittoDP.Name = "btnTransmittoDP"
        Me.btnTransmittoDP.Size = New System.Drawing.Size(127, 31)
        Me.btnTransmittoDP.StyleController = Me.stccTextController
        Me.btnTransmittoDP.TabIndex = 230
        Me.btnTransmittoDP.Text = "Transmit to DP"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.ctxtThirdHolderName)
        Me.GroupControl2.Controls.Add(Me.lblThirdHolder)
        Me.GroupControl2.Controls.Add(Me.ctxtSecondHolderName)
        Me.GroupControl2.Controls.Add(Me.lblSecondHolder)
        Me.GroupControl2.Controls.Add(Me.lblBOID)
        Me.GroupControl2.Controls.Add(Me.ctxtBOID)
        Me.GroupControl2.Controls.Add(Me.lblDPID)
        Me.GroupControl2.Controls.Add(Me.ctxtDPID)
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.lblClientCode)
        Me.GroupControl2.Controls.Add(Me.ctxtLDcode)
        Me.GroupControl2.Controls.Add(Me.ctxtClientName)
        Me.GroupControl2.Controls.Add(Me.ctxtClientCode)
        Me.GroupControl2.Location = New System.Drawing.Point(0, 34)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(833, 159)
        Me.GroupControl2.TabIndex = 240
        Me.GroupControl2.Text = "HeadLine info"
        '
        'ctxtThirdHolderName
        '
        Me.ctxtThirdHolderName.EnterMoveNextControl = True
        Me.ctxtThirdHolderName.Location = New System.Drawing.Point(91, 136)
        Me.ctxtThirdHolderName.Name = "ctxtThirdHolderName"
        Me.ctxtThirdHolderName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtThirdHolderName.Properties.Appearance.Options.UseFont = True
        Me.ctxtThirdHolderName.Properties.AutoHeight = False
        Me.ctxtThirdHolderName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtThirdHolderName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtThirdHolderName.Properties.MaxLength = 50
        Me.ctxtThirdHolderName.Properties.Tag = "SLSL"
        Me.ctxtThirdHolderName.Size = New System.Drawing.Size(345, 19)
        Me.ctxtThirdHolderName.StyleController = Me.stccTextController
        Me.ctxtThirdHolderName.TabIndex = 263
        '
        'lblThirdHolder
        '
        Me.lblThirdHolder.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThirdHolder.Appearance.Options.UseFont = True
        Me.lblThirdHolder.Location = New System.Drawing.Point(14, 137)
        Me.lblThirdHolder.Name = "lblThirdHolder"
        Me.lblThirdHolder.Size = New System.Drawing.Size(63, 11)
        Me.lblThirdHolder.StyleController = Me.stccTextController
        Me.lblThirdHolder.TabIndex = 262
        Me.lblThirdHolder.Text = "Third Holder"
        '
        'ctxtSecondHolderName
        '
        Me.ctxtSecondHolderName.EnterMoveNextControl = True
        Me.ctxtSecondHolderName.Location = New System.Drawing.Point(91, 110)
        Me.ctxtSecondHolderName.Name = "ctxtSecondHolderName"
        Me.ctxtSecondHolderName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSecondHolderName.Properties.Appearance.Options.UseFont = True
        Me.ctxtSecondHolderName.Properties.AutoHeight = False
        Me.ctxtSecondHolderName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSecondHolderName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtSecondHolderName.Properties.MaxLength = 50
        Me.ctxtSecondHolderName.Properties.Tag = "SLSL"
        Me.ctxtSecondHolderName.Size = New System.Drawing.Size(345, 19)
        Me.ctxtSecondHolderName.StyleController = Me.stccTextController
        Me.ctxtSecondHolderName.TabIndex = 261
        '
        'lblSecondHolder
        '
        Me.lblSecondHolder.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecondHolder.Appearance.Options.UseFont = True
        Me.lblSecondHolder.Location = New System.Drawing.Point(12, 113)
        Me.lblSecondHolder.Name = "lblSecondHolder"
        Me.lblSecondHolder.Size = New System.Drawing.Size(73, 11)
        Me.lblSecondHolder.StyleController = Me.stccTextController
        Me.lblSecondHolder.TabIndex = 260
        Me.lblSecondHolder.Text = "Second Holder"
        '
        'lblBOID
        '
        Me.lblBOID.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBOID.Appearance.Options.UseFont = True
        Me.lblBOID.Location = New System.Drawing.Point(278, 84)
        Me.lblBOID.Name = "lblBOID"
        Me.lblBOID.Size = New System.Drawing.Size(61, 11)
        Me.lblBOID.StyleController = Me.stccTextController
        Me.lblBOID.TabIndex = 259
        Me.lblBOID.Text = "BO ID Code"
        '
        'ctxtBOID
        '
        Me.ctxtBOID.EnterMoveNextControl = True
        Me.ctxtBOID.Location = New System.Drawing.Point(345, 79)
        Me.ctxtBOID.Name = "ctxtBOID"
        Me.ctxtBOID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtBOID.Properties.Appearance.Options.UseFont = True
        Me.ctxtBOID.Properties.AutoHeight = False
        Me.ctxtBOID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBOID.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtBOID.Properties.MaxLength = 20
        Me.ctxtBOID.Properties.Tag = "IDTY"
        Me.ctxtBOID.Size = New System.Drawing.Size(128, 19)
        Me.ctxtBOID.StyleController = Me.stccTextController
        Me.ctxtBOID.TabIndex = 258
        '
        'lblDPID
        '
        Me.lblDPID.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDPID.Appearance.Options.UseFont = True
        Me.lblDPID.Location = New System.Drawing.Point(13, 84)
        Me.lblDPID.Name = "lblDPID"
        Me.lblDPID.Size = New System.Drawing.Size(57, 11)
        Me.lblDPID.StyleController = Me.stccTextController
        Me.lblDPID.TabIndex = 257
        Me.lblDPID.Text = "DP ID Code"
        '
        'ctxtDPID
        '
        Me.ctxtDPID.EnterMoveNextControl = True
        Me.ctxtDPID.Location = New System.Drawing.Point(91, 84)
        Me.ctxtDPID.Name = "ctxtDPID"
        Me.ctxtDPID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDPID.Properties.Appearance.Options.UseFont = True
        Me.ctxtDPID.Properties.AutoHeight = False
        Me.ctxtDPID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDPID.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtDPID.Properties.MaxLength = 20
        Me.ctxtDPID.Properties.Tag = "IDTY"
        Me.ctxtDPID.Size = New System.Drawing.Size(128, 19)
        Me.ctxtDPID.StyleController = Me.stccTextController
        Me.ctxtDPID.TabIndex = 256
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(278, 37)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(61, 11)
        Me.LabelControl2.StyleController = Me.stccTextController
        Me.LabelControl2.TabIndex = 255
        Me.LabelControl2.Text = "Client Name"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(13, 59)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(42, 11)
        Me.LabelControl1.StyleController = Me.stccTextController
        Me.LabelControl1.TabIndex = 254
        Me.LabelControl1.Text = "LD Code"
        '
        'lblClientCode
        '
        Me.lblClientCode.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClientCode.Appearance.Options.UseFont = True
        Me.lblClientCode.Location = New System.Drawing.Point(13, 32)
        Me.lblClientCode.Name = "lblClientCode"
        Me.lblClientCode.Size = New System.Drawing.Size(58, 11)
        Me.lblClientCode.StyleController = Me.stccTextController
        Me.lblClientCode.TabIndex = 253
        Me.lblClientCode.Text = "Client Code"
        '
        'ctxtLDcode
        '
        Me.ctxtLDcode.Location = New System.Drawing.Point(91, 59)
        Me.ctxtLDcode.Name = "ctxtLDcode"
        Me.ctxtLDcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtLDcode.Properties.Appearance.Options.UseFont = True
        Me.ctxtLDcode.Size = New System.Drawing.Size(128, 18)
        Me.ctxtLDcode.StyleController = Me.stccTextController
        Me.ctxtLDcode.TabIndex = 8
        '
        'ctxtClientName
        '
        Me.ctxtClientName.EnterMoveNextControl = True
        Me.ctxtClientName.Location = New System.Drawing.Point(345, 34)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientName.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientName.Properties.AutoHeight = False
        Me.ctxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtClientName.Properties.MaxLength = 50
        Me.ctxtClientName.Properties.Tag = "SLSL"
        Me.ctxtClientName.Size = New System.Drawing.Size(257, 19)
        Me.ctxtClientName.StyleController = Me.stccTextController
        Me.ctxtClientName.TabIndex = 2
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.EnterMoveNextControl = True
        Me.ctxtClientCode.Location = New System.Drawing.Point(91, 34)
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientCode.Properties.AutoHeight = False
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtClientCode.Properties.MaxLength = 20
        Me.ctxtClientCode.Properties.Tag = "IDTY"
        Me.ctxtClientCode.Size = New System.Drawing.Size(128, 19)
        Me.ctxtClientCode.StyleController = Me.stccTextController
        Me.ctxtClientCode.TabIndex = 1
        '
        'grConnsdlpoadet
        '
        Me.grConnsdlpoadet.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConnsdlpoadet.Location = New System.Drawing.Point(0, 300)
        Me.grConnsdlpoadet.MainView = Me.grvwnsdlpoadet
        Me.grConnsdlpoadet.Margin = New System.Windows.Forms.Padding(2)
        Me.grConnsdlpoadet.Name = "grConnsdlpoadet"
        Me.grConnsdlpoadet.Size = New System.Drawing.Size(833, 141)
        Me.grConnsdlpoadet.TabIndex = 260
        Me.grConnsdlpoadet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwnsdlpoadet})
        '
        'grvwnsdlpoadet
        '
        Me.grvwnsdlpoadet.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn251})
        Me.grvwnsdlpoadet.GridControl = Me.grConnsdlpoadet
        Me.grvwnsdlpoadet.Name = "grvwnsdlpoadet"
        Me.grvwnsdlpoadet.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvwnsdlpoadet.OptionsBehavior.Editable = False
        Me.grvwnsdlpoadet.OptionsView.ShowGroupPanel = False
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "GridColumn8"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        Me.GridColumn8.Width = 25
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "GridColumn9"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
        Me.GridColumn9.Width = 91
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "GridColumn10"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 2
        Me.GridColumn10.Width = 91
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "GridColumn11"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 3
        Me.GridColumn11.Width = 91
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "GridColumn12"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 4
        Me.GridColumn12.Width = 107
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "GridColumn13"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 5
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "GridColumn14"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 6
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "GridColumn15"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 7
        Me.GridColumn15.Width = 100
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "GridColumn16"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 8
        Me.GridColumn16.Width = 78
        '
        'GridColumn251
        '
        Me.GridColumn251.Caption = "GridColumn251"
        Me.GridColumn251.Name = "GridColumn251"
        Me.GridColumn251.Visible = True
        Me.GridColumn251.VisibleIndex = 9
        Me.GridColumn251.Width = 50
        '
        'frmNSDLPOAModification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(833, 441)
        Me.Controls.Add(Me.grConnsdlpoadet)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmNSDLPOAModification"
        Me.Text = "NDSL - Power of Attorney(Modification)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPOA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNSDLMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNSDLEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNSDLSMSFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNSDLMobFamFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chknsdlemailfamflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAllowEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.ctxtThirdHolderName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSecondHolderName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLDcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConnsdlpoadet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwnsdlpoadet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
