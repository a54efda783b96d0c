Partial Class frmSMSSetting
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSMSSetting))
        Me.imgCharges = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stcTextcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stcLabelcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.BrMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.brToolBar = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.gcSMSProvider = New DevExpress.XtraGrid.GridControl()
        Me.grvwSMSProvider = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtFlashMsg = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFlashCaption = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtUserID = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMsgSender = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMsgCaption = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPhoneCaption = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPasswdCaption = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtUserCaption = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtProviderLink = New DevExpress.XtraEditors.TextEdit()
        Me.lblFeesMainCode = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl13 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl22 = New DevExpress.XtraEditors.GroupControl()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        CType(Me.imgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcSMSProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSMSProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.ctxtFlashMsg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFlashCaption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMsgSender.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMsgCaption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPhoneCaption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPasswdCaption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUserCaption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProviderLink.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl13.SuspendLayout()
        CType(Me.GroupControl22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl22.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgCharges
        '
        Me.imgCharges.ImageStream = CType(resources.GetObject("imgCharges.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgCharges.Images.SetKeyName(0, "kgrand.ico")
        Me.imgCharges.Images.SetKeyName(1, "fees.ico")
        Me.imgCharges.Images.SetKeyName(2, "Fees1.ico")
        Me.imgCharges.Images.SetKeyName(3, "Editunit.ico")
        Me.imgCharges.Images.SetKeyName(4, "HomeChart.ico")
        Me.imgCharges.Images.SetKeyName(5, "Deletegr.ico")
        Me.imgCharges.Images.SetKeyName(6, "2019018(1).ico")
        Me.imgCharges.Images.SetKeyName(7, "icon.ico")
        Me.imgCharges.Images.SetKeyName(8, "save.ico")
        '
        'stcTextcontroller
        '
        Me.stcTextcontroller.Appearance.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.Appearance.Options.UseBackColor = True
        Me.stcTextcontroller.Appearance.Options.UseFont = True
        Me.stcTextcontroller.Appearance.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextcontroller.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextcontroller.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextcontroller.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stcLabelcontroller
        '
        Me.stcLabelcontroller.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.Appearance.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceReadOnly.Options.UseFont = True
        '
        'BrMainMenu
        '
        Me.BrMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.brToolBar})
        Me.BrMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.BrMainMenu.Form = Me
        Me.BrMainMenu.HideBarsWhenMerging = False
        Me.BrMainMenu.Images = Me.ImageCollectionNew
        Me.BrMainMenu.MaxItemId = 2
        '
        'brToolBar
        '
        Me.brToolBar.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brToolBar.BarAppearance.Normal.Options.UseFont = True
        Me.brToolBar.BarName = "Tools"
        Me.brToolBar.DockCol = 0
        Me.brToolBar.DockRow = 0
        Me.brToolBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.brToolBar.OptionsBar.AllowQuickCustomization = False
        Me.brToolBar.OptionsBar.DisableClose = True
        Me.brToolBar.OptionsBar.DisableCustomization = True
        Me.brToolBar.OptionsBar.DrawDragBorder = False
        Me.brToolBar.OptionsBar.MultiLine = True
        Me.brToolBar.OptionsBar.RotateWhenVertical = False
        Me.brToolBar.OptionsBar.UseWholeRow = True
        Me.brToolBar.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BrMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(520, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 414)
        Me.barDockControlBottom.Manager = Me.BrMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(520, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BrMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 385)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(520, 29)
        Me.barDockControlRight.Manager = Me.BrMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 385)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "save.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "kgrand.ico")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Editunit.ico")
        Me.ImageCollectionNew.Images.SetKeyName(3, "save.ico")
        Me.ImageCollectionNew.InsertGalleryImage("save_16x16.png", "images/save/save_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/save/save_16x16.png"), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "save_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "close.png")
        Me.ImageCollectionNew.InsertGalleryImage("attach_16x16.png", "images/mail/attach_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/mail/attach_16x16.png"), 6)
        Me.ImageCollectionNew.Images.SetKeyName(6, "attach_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "icon.ico")
        Me.ImageCollectionNew.Images.SetKeyName(8, "exit.ico")
        '
        'gcSMSProvider
        '
        Me.gcSMSProvider.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSMSProvider.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gcSMSProvider.Location = New System.Drawing.Point(0, 208)
        Me.gcSMSProvider.MainView = Me.grvwSMSProvider
        Me.gcSMSProvider.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gcSMSProvider.MenuManager = Me.BrMainMenu
        Me.gcSMSProvider.Name = "gcSMSProvider"
        Me.gcSMSProvider.Size = New System.Drawing.Size(520, 206)
        Me.gcSMSProvider.TabIndex = 9
        Me.gcSMSProvider.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSMSProvider})
        '
        'grvwSMSProvider
        '
        Me.grvwSMSProvider.Appearance.ViewCaption.BackColor = System.Drawing.Color.White
        Me.grvwSMSProvider.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwSMSProvider.Appearance.ViewCaption.ForeColor = System.Drawing.Color.Black
        Me.grvwSMSProvider.Appearance.ViewCaption.Options.UseBackColor = True
        Me.grvwSMSProvider.Appearance.ViewCaption.Options.UseFont = True
        Me.grvwSMSProvider.Appearance.ViewCaption.Options.UseForeColor = True
        Me.grvwSMSProvider.GridControl = Me.gcSMSProvider
        Me.grvwSMSProvider.Name = "grvwSMSProvider"
        Me.grvwSMSProvider.OptionsView.ShowGroupPanel = False
        Me.grvwSMSProvider.OptionsView.ShowViewCaption = True
        Me.grvwSMSProvider.ViewCaption = "        SMS Provider Messages       "
        Me.grvwSMSProvider.ViewCaptionHeight = 3
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.ctxtFlashMsg)
        Me.GroupControl1.Controls.Add(Me.ctxtFlashCaption)
        Me.GroupControl1.Controls.Add(Me.ctxtPassword)
        Me.GroupControl1.Controls.Add(Me.ctxtUserID)
        Me.GroupControl1.Controls.Add(Me.ctxtMsgSender)
        Me.GroupControl1.Controls.Add(Me.ctxtMsgCaption)
        Me.GroupControl1.Controls.Add(Me.ctxtPhoneCaption)
        Me.GroupControl1.Controls.Add(Me.ctxtPasswdCaption)
        Me.GroupControl1.Controls.Add(Me.LabelControl10)
        Me.GroupControl1.Controls.Add(Me.LabelControl9)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.ctxtUserCaption)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.ctxtProviderLink)
        Me.GroupControl1.Controls.Add(Me.lblFeesMainCode)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 29)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(520, 179)
        Me.GroupControl1.TabIndex = 8
        Me.GroupControl1.Text = "SMS Setting"
        '
        'ctxtFlashMsg
        '
        Me.ctxtFlashMsg.Location = New System.Drawing.Point(107, 144)
        Me.ctxtFlashMsg.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtFlashMsg.MenuManager = Me.BrMainMenu
        Me.ctxtFlashMsg.Name = "ctxtFlashMsg"
        Me.ctxtFlashMsg.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtFlashMsg.Properties.Appearance.Options.UseFont = True
        Me.ctxtFlashMsg.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFlashMsg.Properties.MaxLength = 1
        Me.ctxtFlashMsg.Size = New System.Drawing.Size(32, 20)
        Me.ctxtFlashMsg.StyleController = Me.stcTextcontroller
        Me.ctxtFlashMsg.TabIndex = 34
        '
        'ctxtFlashCaption
        '
        Me.ctxtFlashCaption.Location = New System.Drawing.Point(107, 122)
        Me.ctxtFlashCaption.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtFlashCaption.MenuManager = Me.BrMainMenu
        Me.ctxtFlashCaption.Name = "ctxtFlashCaption"
        Me.ctxtFlashCaption.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtFlashCaption.Properties.Appearance.Options.UseFont = True
        Me.ctxtFlashCaption.Properties.MaxLength = 25
        Me.ctxtFlashCaption.Size = New System.Drawing.Size(146, 20)
        Me.ctxtFlashCaption.StyleController = Me.stcTextcontroller
        Me.ctxtFlashCaption.TabIndex = 33
        '
        'ctxtPassword
        '
        Me.ctxtPassword.Location = New System.Drawing.Point(366, 76)
        Me.ctxtPassword.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtPassword.MenuManager = Me.BrMainMenu
        Me.ctxtPassword.Name = "ctxtPassword"
        Me.ctxtPassword.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPassword.Properties.Appearance.Options.UseFont = True
        Me.ctxtPassword.Properties.MaxLength = 25
        Me.ctxtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtPassword.Size = New System.Drawing.Size(146, 20)
        Me.ctxtPassword.StyleController = Me.stcTextcontroller
        Me.ctxtPassword.TabIndex = 32
        '
        'ctxtUserID
        '
        Me.ctxtUserID.Location = New System.Drawing.Point(366, 53)
        Me.ctxtUserID.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtUserID.MenuManager = Me.BrMainMenu
        Me.ctxtUserID.Name = "ctxtUserID"
        Me.ctxtUserID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUserID.Properties.Appearance.Options.UseFont = True
        Me.ctxtUserID.Properties.MaxLength = 25
        Me.ctxtUserID.Size = New System.Drawing.Size(146, 20)
        Me.ctxtUserID.StyleController = Me.stcTextcontroller
        Me.ctxtUserID.TabIndex = 10
        '
        'ctxtMsgSender
        '
        Me.ctxtMsgSender.Location = New System.Drawing.Point(366, 122)
        Me.ctxtMsgSender.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtMsgSender.MenuManager = Me.BrMainMenu
        Me.ctxtMsgSender.Name = "ctxtMsgSender"
        Me.ctxtMsgSender.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtMsgSender.Properties.Appearance.Options.UseFont = True
        Me.ctxtMsgSender.Properties.MaxLength = 15
        Me.ctxtMsgSender.Size = New System.Drawing.Size(146, 20)
        Me.ctxtMsgSender.StyleController = Me.stcTextcontroller
        Me.ctxtMsgSender.TabIndex = 31
        '
        'ctxtMsgCaption
        '
        Me.ctxtMsgCaption.Location = New System.Drawing.Point(366, 98)
        Me.ctxtMsgCaption.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtMsgCaption.MenuManager = Me.BrMainMenu
        Me.ctxtMsgCaption.Name = "ctxtMsgCaption"
        Me.ctxtMsgCaption.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtMsgCaption.Properties.Appearance.Options.UseFont = True
        Me.ctxtMsgCaption.Properties.MaxLength = 25
        Me.ctxtMsgCaption.Size = New System.Drawing.Size(146, 20)
        Me.ctxtMsgCaption.StyleController = Me.stcTextcontroller
        Me.ctxtMsgCaption.TabIndex = 30
        '
        'ctxtPhoneCaption
        '
        Me.ctxtPhoneCaption.Location = New System.Drawing.Point(107, 98)
        Me.ctxtPhoneCaption.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtPhoneCaption.MenuManager = Me.BrMainMenu
        Me.ctxtPhoneCaption.Name = "ctxtPhoneCaption"
        Me.ctxtPhoneCaption.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPhoneCaption.Properties.Appearance.Options.UseFont = True
        Me.ctxtPhoneCaption.Properties.MaxLength = 25
        Me.ctxtPhoneCaption.Size = New System.Drawing.Size(146, 20)
        Me.ctxtPhoneCaption.StyleController = Me.stcTextcontroller
        Me.ctxtPhoneCaption.TabIndex = 29
        '
        'ctxtPasswdCaption
        '
        Me.ctxtPasswdCaption.Location = New System.Drawing.Point(107, 76)
        Me.ctxtPasswdCaption.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtPasswdCaption.MenuManager = Me.BrMainMenu
        Me.ctxtPasswdCaption.Name = "ctxtPasswdCaption"
        Me.ctxtPasswdCaption.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPasswdCaption.Properties.Appearance.Options.UseFont = True
        Me.ctxtPasswdCaption.Properties.MaxLength = 25
        Me.ctxtPasswdCaption.Size = New System.Drawing.Size(146, 20)
        Me.ctxtPasswdCaption.StyleController = Me.stcTextcontroller
        Me.ctxtPasswdCaption.TabIndex = 28
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Location = New System.Drawing.Point(270, 100)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl10.StyleController = Me.stcLabelcontroller
        Me.LabelControl10.TabIndex = 27
        Me.LabelControl10.Text = "Msg Caption:"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Location = New System.Drawing.Point(144, 148)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(26, 14)
        Me.LabelControl9.StyleController = Me.stcLabelcontroller
        Me.LabelControl9.TabIndex = 25
        Me.LabelControl9.Text = "Value:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(11, 147)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl7.StyleController = Me.stcLabelcontroller
        Me.LabelControl7.TabIndex = 23
        Me.LabelControl7.Text = "Flash Msg Key:"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(270, 123)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(84, 14)
        Me.LabelControl8.StyleController = Me.stcLabelcontroller
        Me.LabelControl8.TabIndex = 21
        Me.LabelControl8.Text = "Msg Sender ID:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(11, 123)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl5.StyleController = Me.stcLabelcontroller
        Me.LabelControl5.TabIndex = 19
        Me.LabelControl5.Text = "Flash Caption:"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(11, 100)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(90, 14)
        Me.LabelControl6.StyleController = Me.stcLabelcontroller
        Me.LabelControl6.TabIndex = 17
        Me.LabelControl6.Text = "Phone Caption:"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(270, 79)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl3.StyleController = Me.stcLabelcontroller
        Me.LabelControl3.TabIndex = 15
        Me.LabelControl3.Text = "Password"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(11, 79)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(88, 14)
        Me.LabelControl4.StyleController = Me.stcLabelcontroller
        Me.LabelControl4.TabIndex = 13
        Me.LabelControl4.Text = "Password Code:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(270, 55)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(36, 14)
        Me.LabelControl2.StyleController = Me.stcLabelcontroller
        Me.LabelControl2.TabIndex = 11
        Me.LabelControl2.Text = "User ID"
        '
        'ctxtUserCaption
        '
        Me.ctxtUserCaption.Location = New System.Drawing.Point(107, 53)
        Me.ctxtUserCaption.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtUserCaption.MenuManager = Me.BrMainMenu
        Me.ctxtUserCaption.Name = "ctxtUserCaption"
        Me.ctxtUserCaption.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUserCaption.Properties.Appearance.Options.UseFont = True
        Me.ctxtUserCaption.Properties.MaxLength = 25
        Me.ctxtUserCaption.Size = New System.Drawing.Size(146, 20)
        Me.ctxtUserCaption.StyleController = Me.stcTextcontroller
        Me.ctxtUserCaption.TabIndex = 8
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(11, 55)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl1.StyleController = Me.stcLabelcontroller
        Me.LabelControl1.TabIndex = 9
        Me.LabelControl1.Text = "Useer ID Code:"
        '
        'ctxtProviderLink
        '
        Me.ctxtProviderLink.Location = New System.Drawing.Point(107, 30)
        Me.ctxtProviderLink.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtProviderLink.MenuManager = Me.BrMainMenu
        Me.ctxtProviderLink.Name = "ctxtProviderLink"
        Me.ctxtProviderLink.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtProviderLink.Properties.Appearance.Options.UseFont = True
        Me.ctxtProviderLink.Properties.MaxLength = 100
        Me.ctxtProviderLink.Size = New System.Drawing.Size(404, 20)
        Me.ctxtProviderLink.StyleController = Me.stcTextcontroller
        Me.ctxtProviderLink.TabIndex = 1
        '
        'lblFeesMainCode
        '
        Me.lblFeesMainCode.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeesMainCode.Appearance.Options.UseFont = True
        Me.lblFeesMainCode.Location = New System.Drawing.Point(11, 32)
        Me.lblFeesMainCode.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.lblFeesMainCode.Name = "lblFeesMainCode"
        Me.lblFeesMainCode.Size = New System.Drawing.Size(65, 14)
        Me.lblFeesMainCode.StyleController = Me.stcLabelcontroller
        Me.lblFeesMainCode.TabIndex = 3
        Me.lblFeesMainCode.Text = "Provider Link:"
        '
        'GroupControl13
        '
        Me.GroupControl13.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl13.AppearanceCaption.Options.UseFont = True
        Me.GroupControl13.Controls.Add(Me.GroupControl22)
        Me.GroupControl13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl13.Location = New System.Drawing.Point(0, 388)
        Me.GroupControl13.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupControl13.Name = "GroupControl13"
        Me.GroupControl13.ShowCaption = False
        Me.GroupControl13.Size = New System.Drawing.Size(520, 26)
        Me.GroupControl13.TabIndex = 288
        Me.GroupControl13.Text = "ddd"
        '
        'GroupControl22
        '
        Me.GroupControl22.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl22.AppearanceCaption.Options.UseFont = True
        Me.GroupControl22.Controls.Add(Me.dnFillDisplay)
        Me.GroupControl22.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupControl22.Location = New System.Drawing.Point(359, 2)
        Me.GroupControl22.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupControl22.Name = "GroupControl22"
        Me.GroupControl22.ShowCaption = False
        Me.GroupControl22.Size = New System.Drawing.Size(159, 22)
        Me.GroupControl22.TabIndex = 20
        Me.GroupControl22.Text = "ddd"
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.dnFillDisplay.Appearance.Options.UseBackColor = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dnFillDisplay.Location = New System.Drawing.Point(2, 2)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(155, 20)
        Me.dnFillDisplay.StyleController = Me.stcTextcontroller
        Me.dnFillDisplay.TabIndex = 30
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.dnFillDisplay.TextStringFormat = "Location {0} of {1}"
        '
        'frmSMSSetting
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 414)
        Me.Controls.Add(Me.GroupControl13)
        Me.Controls.Add(Me.gcSMSProvider)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSMSSetting"
        Me.Text = "frmSMSSetting"
        CType(Me.imgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcSMSProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSMSProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.ctxtFlashMsg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFlashCaption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMsgSender.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMsgCaption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPhoneCaption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPasswdCaption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUserCaption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProviderLink.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl13.ResumeLayout(False)
        CType(Me.GroupControl22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl22.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
