Partial Class frmUtiUserMenuRole
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUtiUserMenuRole))
        Me.ccboLoginStatus = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ddpinactiveto = New DevExpress.XtraEditors.DateEdit()
        Me.ddpinactivefrom = New DevExpress.XtraEditors.DateEdit()
        Me.leGroup = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtDepartment = New DevExpress.XtraEditors.TextEdit()
        Me.ccbouseridstatus = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmdCreateGroup = New DevExpress.XtraEditors.SimpleButton()
        Me.chkPswdExpire = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtEmailID = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBankID = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBranch = New DevExpress.XtraEditors.TextEdit()
        Me.ccboUserLock = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ctxtReEnterPassword = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtUserName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtUserID = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblDepartment = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.imgCreateUser = New DevExpress.Utils.ImageCollection(Me.components)
        Me.CcmdxValidationProvider1 = New WindowsApplication1.CCMDXValidationProvider(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.ccboLoginStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ddpinactiveto.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpinactiveto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpinactivefrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpinactivefrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leGroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDepartment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccbouseridstatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPswdExpire.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBankID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboUserLock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtReEnterPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDepartment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCreateUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ccboLoginStatus
        '
        Me.ccboLoginStatus.Location = New System.Drawing.Point(554, 127)
        Me.ccboLoginStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboLoginStatus.MenuManager = Me.brMainMenu
        Me.ccboLoginStatus.Name = "ccboLoginStatus"
        Me.ccboLoginStatus.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboLoginStatus.Properties.Appearance.Options.UseFont = True
        Me.ccboLoginStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboLoginStatus.Properties.Items.AddRange(New Object() {"Logged", "Unlogged"})
        Me.ccboLoginStatus.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccboLoginStatus.Size = New System.Drawing.Size(101, 20)
        Me.ccboLoginStatus.StyleController = Me.LayoutControl1
        Me.ccboLoginStatus.TabIndex = 16
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarMainMenu})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 0
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = "Custom 3"
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.BarMainMenu.OptionsBar.DrawDragBorder = False
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.OptionsBar.UseWholeRow = True
        Me.BarMainMenu.Text = "Custom 3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(803, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 183)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(803, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 154)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(803, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 154)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "sendxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "viewonweb_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "cancel_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "refresh_16x16.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.ControlDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Appearance.ControlDisabled.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.ControlDisabled.Options.UseFont = True
        Me.LayoutControl1.Appearance.ControlDisabled.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseFont = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.ddpinactiveto)
        Me.LayoutControl1.Controls.Add(Me.ddpinactivefrom)
        Me.LayoutControl1.Controls.Add(Me.leGroup)
        Me.LayoutControl1.Controls.Add(Me.ctxtDepartment)
        Me.LayoutControl1.Controls.Add(Me.ccbouseridstatus)
        Me.LayoutControl1.Controls.Add(Me.cmdCreateGroup)
        Me.LayoutControl1.Controls.Add(Me.ccboLoginStatus)
        Me.LayoutControl1.Controls.Add(Me.chkPswdExpire)
        Me.LayoutControl1.Controls.Add(Me.ctxtEmailID)
        Me.LayoutControl1.Controls.Add(Me.ctxtBankID)
        Me.LayoutControl1.Controls.Add(Me.ctxtBranch)
        Me.LayoutControl1.Controls.Add(Me.ccboUserLock)
        Me.LayoutControl1.Controls.Add(Me.ctxtReEnterPassword)
        Me.LayoutControl1.Controls.Add(Me.ctxtPassword)
        Me.LayoutControl1.Controls.Add(Me.ctxtUserName)
        Me.LayoutControl1.Controls.Add(Me.ctxtUserID)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(803, 154)
        Me.LayoutControl1.StyleController = Me.StyleController
        Me.LayoutControl1.TabIndex = 234
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ddpinactiveto
        '
        Me.ddpinactiveto.EditValue = Nothing
        Me.ddpinactiveto.Location = New System.Drawing.Point(683, 103)
        Me.ddpinactiveto.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpinactiveto.MenuManager = Me.brMainMenu
        Me.ddpinactiveto.Name = "ddpinactiveto"
        Me.ddpinactiveto.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpinactiveto.Properties.Appearance.Options.UseFont = True
        Me.ddpinactiveto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpinactiveto.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpinactiveto.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.ddpinactiveto.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default
        Me.ddpinactiveto.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpinactiveto.Size = New System.Drawing.Size(92, 20)
        Me.ddpinactiveto.StyleController = Me.LayoutControl1
        Me.ddpinactiveto.TabIndex = 255
        '
        'ddpinactivefrom
        '
        Me.ddpinactivefrom.EditValue = Nothing
        Me.ddpinactivefrom.Location = New System.Drawing.Point(554, 103)
        Me.ddpinactivefrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpinactivefrom.MenuManager = Me.brMainMenu
        Me.ddpinactivefrom.Name = "ddpinactivefrom"
        Me.ddpinactivefrom.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpinactivefrom.Properties.Appearance.Options.UseFont = True
        Me.ddpinactivefrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpinactivefrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpinactivefrom.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.ddpinactivefrom.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default
        Me.ddpinactivefrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpinactivefrom.Size = New System.Drawing.Size(101, 20)
        Me.ddpinactivefrom.StyleController = Me.LayoutControl1
        Me.ddpinactivefrom.TabIndex = 254
        '
        'leGroup
        '
        Me.leGroup.Location = New System.Drawing.Point(86, 103)
        Me.leGroup.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leGroup.MenuManager = Me.brMainMenu
        Me.leGroup.Name = "leGroup"
        Me.leGroup.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leGroup.Properties.Appearance.Options.UseFont = True
        Me.leGroup.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leGroup.Properties.NullText = ""
        Me.leGroup.Size = New System.Drawing.Size(163, 20)
        Me.leGroup.StyleController = Me.LayoutControl1
        Me.leGroup.TabIndex = 251
        '
        'ctxtDepartment
        '
        Me.ctxtDepartment.Location = New System.Drawing.Point(86, 55)
        Me.ctxtDepartment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtDepartment.MenuManager = Me.brMainMenu
        Me.ctxtDepartment.Name = "ctxtDepartment"
        Me.ctxtDepartment.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDepartment.Properties.Appearance.Options.UseFont = True
        Me.ctxtDepartment.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDepartment.Size = New System.Drawing.Size(163, 20)
        Me.ctxtDepartment.StyleController = Me.LayoutControl1
        Me.ctxtDepartment.TabIndex = 248
        '
        'ccbouseridstatus
        '
        Me.ccbouseridstatus.Location = New System.Drawing.Point(336, 103)
        Me.ccbouseridstatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccbouseridstatus.MenuManager = Me.brMainMenu
        Me.ccbouseridstatus.Name = "ccbouseridstatus"
        Me.ccbouseridstatus.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccbouseridstatus.Properties.Appearance.Options.UseFont = True
        Me.ccbouseridstatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccbouseridstatus.Properties.Items.AddRange(New Object() {"Leave", "Resigned", "Mover", "Active"})
        Me.ccbouseridstatus.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccbouseridstatus.Size = New System.Drawing.Size(140, 20)
        Me.ccbouseridstatus.StyleController = Me.LayoutControl1
        Me.ccbouseridstatus.TabIndex = 20
        '
        'cmdCreateGroup
        '
        Me.cmdCreateGroup.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCreateGroup.Appearance.Options.UseFont = True
        Me.cmdCreateGroup.Location = New System.Drawing.Point(659, 127)
        Me.cmdCreateGroup.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdCreateGroup.Name = "cmdCreateGroup"
        Me.cmdCreateGroup.Size = New System.Drawing.Size(116, 22)
        Me.cmdCreateGroup.StyleController = Me.LayoutControl1
        Me.cmdCreateGroup.TabIndex = 253
        Me.cmdCreateGroup.Text = "Create Group"
        Me.cmdCreateGroup.Visible = False
        '
        'chkPswdExpire
        '
        Me.chkPswdExpire.Location = New System.Drawing.Point(664, 55)
        Me.chkPswdExpire.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkPswdExpire.Name = "chkPswdExpire"
        Me.chkPswdExpire.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkPswdExpire.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPswdExpire.Properties.Appearance.Options.UseBackColor = True
        Me.chkPswdExpire.Properties.Appearance.Options.UseFont = True
        Me.chkPswdExpire.Properties.Caption = "Password Expired"
        Me.chkPswdExpire.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkPswdExpire.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPswdExpire.Size = New System.Drawing.Size(111, 19)
        Me.chkPswdExpire.StyleController = Me.LayoutControl1
        Me.chkPswdExpire.TabIndex = 240
        '
        'ctxtEmailID
        '
        Me.ctxtEmailID.Location = New System.Drawing.Point(86, 127)
        Me.ctxtEmailID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtEmailID.MenuManager = Me.brMainMenu
        Me.ctxtEmailID.Name = "ctxtEmailID"
        Me.ctxtEmailID.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtEmailID.Properties.Appearance.Options.UseFont = True
        Me.ctxtEmailID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtEmailID.Properties.MaxLength = 100
        Me.ctxtEmailID.Size = New System.Drawing.Size(390, 20)
        Me.ctxtEmailID.StyleController = Me.LayoutControl1
        Me.ctxtEmailID.TabIndex = 15
        '
        'ctxtBankID
        '
        Me.ctxtBankID.Location = New System.Drawing.Point(554, 79)
        Me.ctxtBankID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtBankID.MenuManager = Me.brMainMenu
        Me.ctxtBankID.Name = "ctxtBankID"
        Me.ctxtBankID.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtBankID.Properties.Appearance.Options.UseFont = True
        Me.ctxtBankID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBankID.Properties.MaxLength = 10
        Me.ctxtBankID.Size = New System.Drawing.Size(221, 20)
        Me.ctxtBankID.StyleController = Me.LayoutControl1
        Me.ctxtBankID.TabIndex = 14
        '
        'ctxtBranch
        '
        Me.ctxtBranch.Location = New System.Drawing.Point(336, 79)
        Me.ctxtBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtBranch.MenuManager = Me.brMainMenu
        Me.ctxtBranch.Name = "ctxtBranch"
        Me.ctxtBranch.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtBranch.Properties.Appearance.Options.UseFont = True
        Me.ctxtBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranch.Properties.MaxLength = 10
        Me.ctxtBranch.Size = New System.Drawing.Size(140, 20)
        Me.ctxtBranch.StyleController = Me.LayoutControl1
        Me.ctxtBranch.TabIndex = 13
        '
        'ccboUserLock
        '
        Me.ccboUserLock.Location = New System.Drawing.Point(86, 79)
        Me.ccboUserLock.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboUserLock.MenuManager = Me.brMainMenu
        Me.ccboUserLock.Name = "ccboUserLock"
        Me.ccboUserLock.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboUserLock.Properties.Appearance.Options.UseFont = True
        Me.ccboUserLock.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboUserLock.Properties.Items.AddRange(New Object() {"Lock ", "Unlock"})
        Me.ccboUserLock.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccboUserLock.Size = New System.Drawing.Size(163, 20)
        Me.ccboUserLock.StyleController = Me.LayoutControl1
        Me.ccboUserLock.TabIndex = 12
        '
        'ctxtReEnterPassword
        '
        Me.ctxtReEnterPassword.Location = New System.Drawing.Point(554, 55)
        Me.ctxtReEnterPassword.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtReEnterPassword.MenuManager = Me.brMainMenu
        Me.ctxtReEnterPassword.Name = "ctxtReEnterPassword"
        Me.ctxtReEnterPassword.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReEnterPassword.Properties.Appearance.Options.UseFont = True
        Me.ctxtReEnterPassword.Properties.MaxLength = 10
        Me.ctxtReEnterPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtReEnterPassword.Size = New System.Drawing.Size(106, 20)
        Me.ctxtReEnterPassword.StyleController = Me.LayoutControl1
        Me.ctxtReEnterPassword.TabIndex = 11
        '
        'ctxtPassword
        '
        Me.ctxtPassword.Location = New System.Drawing.Point(336, 55)
        Me.ctxtPassword.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtPassword.MenuManager = Me.brMainMenu
        Me.ctxtPassword.Name = "ctxtPassword"
        Me.ctxtPassword.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPassword.Properties.Appearance.Options.UseFont = True
        Me.ctxtPassword.Properties.MaxLength = 10
        Me.ctxtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtPassword.Size = New System.Drawing.Size(140, 20)
        Me.ctxtPassword.StyleController = Me.LayoutControl1
        Me.ctxtPassword.TabIndex = 10
        '
        'ctxtUserName
        '
        Me.ctxtUserName.Location = New System.Drawing.Point(336, 31)
        Me.ctxtUserName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtUserName.MenuManager = Me.brMainMenu
        Me.ctxtUserName.Name = "ctxtUserName"
        Me.ctxtUserName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUserName.Properties.Appearance.Options.UseFont = True
        Me.ctxtUserName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUserName.Properties.MaxLength = 50
        Me.ctxtUserName.Size = New System.Drawing.Size(439, 20)
        Me.ctxtUserName.StyleController = Me.LayoutControl1
        Me.ctxtUserName.TabIndex = 5
        '
        'ctxtUserID
        '
        Me.ctxtUserID.Location = New System.Drawing.Point(86, 31)
        Me.ctxtUserID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtUserID.MenuManager = Me.brMainMenu
        Me.ctxtUserID.Name = "ctxtUserID"
        Me.ctxtUserID.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUserID.Properties.Appearance.Options.UseFont = True
        Me.ctxtUserID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUserID.Properties.MaxLength = 10
        Me.ctxtUserID.Size = New System.Drawing.Size(163, 20)
        Me.ctxtUserID.StyleController = Me.LayoutControl1
        Me.ctxtUserID.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(786, 160)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.lblDepartment, Me.LayoutControlItem9, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem6, Me.LayoutControlItem20, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem12, Me.LayoutControlItem19, Me.LayoutControlItem4})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(780, 154)
        Me.LayoutControlGroup2.Text = "User Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.ctxtUserID
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(242, 24)
        Me.LayoutControlItem1.Text = "  User ID"
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(42, 14)
        Me.LayoutControlItem1.TextToControlDistance = 33
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.ctxtUserName
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(242, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(526, 24)
        Me.LayoutControlItem2.Text = "  User Name"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(59, 14)
        Me.LayoutControlItem2.TextToControlDistance = 24
        '
        'lblDepartment
        '
        Me.lblDepartment.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepartment.AppearanceItemCaption.Options.UseFont = True
        Me.lblDepartment.Control = Me.ctxtDepartment
        Me.lblDepartment.CustomizationFormText = "  Department"
        Me.lblDepartment.Location = New System.Drawing.Point(0, 24)
        Me.lblDepartment.Name = "lblDepartment"
        Me.lblDepartment.Size = New System.Drawing.Size(242, 24)
        Me.lblDepartment.Text = "  Department"
        Me.lblDepartment.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblDepartment.TextSize = New System.Drawing.Size(66, 14)
        Me.lblDepartment.TextToControlDistance = 9
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.Control = Me.ccboUserLock
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(242, 24)
        Me.LayoutControlItem9.Text = "  Lock"
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(29, 14)
        Me.LayoutControlItem9.TextToControlDistance = 46
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.ctxtPassword
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(242, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(227, 24)
        Me.LayoutControlItem7.Text = "  Password"
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(52, 14)
        Me.LayoutControlItem7.TextToControlDistance = 31
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.ctxtReEnterPassword
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(469, 24)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(184, 24)
        Me.LayoutControlItem8.Text = "  Reconfirm"
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(56, 14)
        Me.LayoutControlItem8.TextToControlDistance = 18
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.Control = Me.ctxtBranch
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(242, 48)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(227, 24)
        Me.LayoutControlItem10.Text = "  Branch"
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(42, 14)
        Me.LayoutControlItem10.TextToControlDistance = 41
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem11.Control = Me.ctxtBankID
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(469, 48)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(299, 24)
        Me.LayoutControlItem11.Text = "  PSID"
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(30, 14)
        Me.LayoutControlItem11.TextToControlDistance = 44
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.ccbouseridstatus
        Me.LayoutControlItem6.CustomizationFormText = "  User ID Status"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(242, 72)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(227, 24)
        Me.LayoutControlItem6.Text = "  User ID Status"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(78, 14)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.cmdCreateGroup
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem20"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(648, 96)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem20.Text = "LayoutControlItem20"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextToControlDistance = 0
        Me.LayoutControlItem20.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.ccboLoginStatus
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(469, 96)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(179, 26)
        Me.LayoutControlItem13.Text = "  Login Status"
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(69, 14)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem14.Control = Me.ddpinactivefrom
        Me.LayoutControlItem14.CustomizationFormText = "  From"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(469, 72)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(179, 24)
        Me.LayoutControlItem14.Text = "  From"
        Me.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(31, 14)
        Me.LayoutControlItem14.TextToControlDistance = 43
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem15.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem15.Control = Me.ddpinactiveto
        Me.LayoutControlItem15.CustomizationFormText = "  To"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(648, 72)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(120, 24)
        Me.LayoutControlItem15.Text = "  To"
        Me.LayoutControlItem15.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(19, 14)
        Me.LayoutControlItem15.TextToControlDistance = 5
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem12.Control = Me.ctxtEmailID
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(469, 26)
        Me.LayoutControlItem12.Text = "  Email ID"
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(47, 14)
        Me.LayoutControlItem12.TextToControlDistance = 28
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem19.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem19.Control = Me.leGroup
        Me.LayoutControlItem19.CustomizationFormText = "  Group"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(242, 24)
        Me.LayoutControlItem19.Text = "  Group"
        Me.LayoutControlItem19.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(37, 14)
        Me.LayoutControlItem19.TextToControlDistance = 38
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkPswdExpire
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(653, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(115, 24)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'imgCreateUser
        '
        Me.imgCreateUser.ImageStream = CType(resources.GetObject("imgCreateUser.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgCreateUser.Images.SetKeyName(0, "ADD.png")
        Me.imgCreateUser.Images.SetKeyName(1, "EDIT.png")
        Me.imgCreateUser.Images.SetKeyName(2, "DELETE.png")
        Me.imgCreateUser.Images.SetKeyName(3, "SAVE.png")
        Me.imgCreateUser.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgCreateUser.Images.SetKeyName(5, "SEARCH.png")
        Me.imgCreateUser.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgCreateUser.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.imgCreateUser.Images.SetKeyName(8, "PRINTER.png")
        Me.imgCreateUser.Images.SetKeyName(9, "REFRESH.png")
        Me.imgCreateUser.Images.SetKeyName(10, "LD_role.jpg")
        '
        'CcmdxValidationProvider1
        '
        Me.CcmdxValidationProvider1.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Appearance.Options.UseForeColor = True
        Me.DNFillDisplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(608, 1)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(193, 22)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 235
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(544, 28)
        Me.LayoutControlItem3.Text = "  Department"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(87, 18)
        Me.LayoutControlItem3.TextToControlDistance = 9
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtBankID
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(526, 56)
        Me.LayoutControlItem5.Name = "LayoutControlItem11"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(244, 28)
        Me.LayoutControlItem5.Text = "  Bank ID"
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(62, 18)
        Me.LayoutControlItem5.TextToControlDistance = 34
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(767, 28)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(10, 56)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(276, 84)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(16, 28)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'frmUtiUserMenuRole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(803, 183)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmUtiUserMenuRole"
        Me.Text = "User Menu Role Security"
        CType(Me.ccboLoginStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ddpinactiveto.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpinactiveto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpinactivefrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpinactivefrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leGroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDepartment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccbouseridstatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPswdExpire.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBankID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboUserLock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtReEnterPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDepartment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCreateUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
