Partial Class FrmCustodianMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCustodianMaster))
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl4 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtpangir = New DevExpress.XtraEditors.TextEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNewM = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ctxtemail = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtmobile = New DevExpress.XtraEditors.TextEdit()
        Me.ctxttelephone = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtisd = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtstdcode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtpincode = New DevExpress.XtraEditors.TextEdit()
        Me.lecity = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtotherstate = New DevExpress.XtraEditors.TextEdit()
        Me.leState = New DevExpress.XtraEditors.LookUpEdit()
        Me.lecountry = New DevExpress.XtraEditors.LookUpEdit()
        Me.cTxtAddress = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lbladdress = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TxtIsdno = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtedit = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtterminalcode = New DevExpress.XtraEditors.TextEdit()
        Me.CmbFirmName = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.ctxtinstitute = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtcustodiancode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtInstitution = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtparticipantcode = New DevExpress.XtraEditors.TextEdit()
        Me.leexchange = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Exchange = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LayoutControl5 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.cmbCMCode = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl4.SuspendLayout()
        CType(Me.ctxtpangir.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtemail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtmobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxttelephone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtisd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtstdcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtpincode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtotherstate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbladdress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtIsdno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtedit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.ctxtterminalcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbFirmName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtinstitute.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtcustodiancode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtInstitution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtparticipantcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Exchange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCMCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("addfile_16x16.png", "images/actions/addfile_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/addfile_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "addfile_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "2.ico")
        Me.ImageCollectionNew.Images.SetKeyName(2, "icon.ico")
        Me.ImageCollectionNew.Images.SetKeyName(3, "exit.ico")
        Me.ImageCollectionNew.InsertImage(Global.WindowsApplication1.My.Resources.Resources.LD_SEARCH, "Resources.LD_SEARCH", GetType(Global.WindowsApplication1.My.Resources.Resources), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "Resources.LD_SEARCH")
        Me.ImageCollectionNew.Images.SetKeyName(5, "back.ico")
        Me.ImageCollectionNew.Images.SetKeyName(6, "guestbook.ico")
        Me.ImageCollectionNew.InsertImage(Global.WindowsApplication1.My.Resources.Resources.LD_VERIFY, "Resources.LD_VERIFY", GetType(Global.WindowsApplication1.My.Resources.Resources), 7)
        Me.ImageCollectionNew.Images.SetKeyName(7, "Resources.LD_VERIFY")
        Me.ImageCollectionNew.InsertGalleryImage("trash_16x16.png", "images/actions/trash_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/trash_16x16.png"), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "trash_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("up_16x16.png", "images/arrows/up_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/arrows/up_16x16.png"), 9)
        Me.ImageCollectionNew.Images.SetKeyName(9, "up_16x16.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.GroupControl2)
        Me.LayoutControl1.Controls.Add(Me.GroupControl1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 20)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(950, 174, 650, 400))
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(963, 322)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.LayoutControl4)
        Me.GroupControl2.Location = New System.Drawing.Point(443, 12)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(508, 298)
        Me.GroupControl2.TabIndex = 5
        Me.GroupControl2.Text = "Building Communication Detail"
        '
        'LayoutControl4
        '
        Me.LayoutControl4.Controls.Add(Me.ctxtpangir)
        Me.LayoutControl4.Controls.Add(Me.ctxtemail)
        Me.LayoutControl4.Controls.Add(Me.ctxtmobile)
        Me.LayoutControl4.Controls.Add(Me.ctxttelephone)
        Me.LayoutControl4.Controls.Add(Me.cTxtisd)
        Me.LayoutControl4.Controls.Add(Me.cTxtstdcode)
        Me.LayoutControl4.Controls.Add(Me.ctxtpincode)
        Me.LayoutControl4.Controls.Add(Me.lecity)
        Me.LayoutControl4.Controls.Add(Me.ctxtotherstate)
        Me.LayoutControl4.Controls.Add(Me.leState)
        Me.LayoutControl4.Controls.Add(Me.lecountry)
        Me.LayoutControl4.Controls.Add(Me.cTxtAddress)
        Me.LayoutControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl4.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControl4.Name = "LayoutControl4"
        Me.LayoutControl4.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(950, 167, 650, 400))
        Me.LayoutControl4.Root = Me.LayoutControlGroup3
        Me.LayoutControl4.Size = New System.Drawing.Size(504, 273)
        Me.LayoutControl4.TabIndex = 0
        Me.LayoutControl4.Text = "LayoutControl4"
        '
        'ctxtpangir
        '
        Me.ctxtpangir.Location = New System.Drawing.Point(442, 158)
        Me.ctxtpangir.MenuManager = Me.brMainMenu
        Me.ctxtpangir.Name = "ctxtpangir"
        Me.ctxtpangir.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtpangir.Properties.Appearance.Options.UseFont = True
        Me.ctxtpangir.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtpangir.Properties.MaxLength = 20
        Me.ctxtpangir.Properties.ValidateOnEnterKey = True
        Me.ctxtpangir.Size = New System.Drawing.Size(50, 20)
        Me.ctxtpangir.StyleController = Me.LayoutControl4
        Me.ctxtpangir.TabIndex = 16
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
        Me.brMainMenu.Images = Me.ImageCollectionNewM
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 3"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(456, 145)
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Size = New System.Drawing.Size(963, 20)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 383)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Size = New System.Drawing.Size(963, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 363)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(963, 20)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 363)
        '
        'ImageCollectionNewM
        '
        Me.ImageCollectionNewM.ImageStream = CType(resources.GetObject("ImageCollectionNewM.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNewM.Images.SetKeyName(0, "addfile_16x16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(1, "2.ico")
        Me.ImageCollectionNewM.Images.SetKeyName(2, "exit.ico")
        Me.ImageCollectionNewM.Images.SetKeyName(3, "icon.ico")
        Me.ImageCollectionNewM.Images.SetKeyName(4, "save.ico")
        Me.ImageCollectionNewM.Images.SetKeyName(5, "back.ico")
        Me.ImageCollectionNewM.Images.SetKeyName(6, "guestbook.ico")
        Me.ImageCollectionNewM.Images.SetKeyName(7, "search_1.png")
        Me.ImageCollectionNewM.Images.SetKeyName(8, "search_1.png")
        '
        'ctxtemail
        '
        Me.ctxtemail.Location = New System.Drawing.Point(130, 158)
        Me.ctxtemail.MenuManager = Me.brMainMenu
        Me.ctxtemail.Name = "ctxtemail"
        Me.ctxtemail.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtemail.Properties.Appearance.Options.UseFont = True
        Me.ctxtemail.Properties.MaxLength = 100
        Me.ctxtemail.Properties.Tag = "mst"
        Me.ctxtemail.Size = New System.Drawing.Size(190, 20)
        Me.ctxtemail.StyleController = Me.LayoutControl4
        Me.ctxtemail.TabIndex = 15
        '
        'ctxtmobile
        '
        Me.ctxtmobile.Location = New System.Drawing.Point(442, 134)
        Me.ctxtmobile.MenuManager = Me.brMainMenu
        Me.ctxtmobile.Name = "ctxtmobile"
        Me.ctxtmobile.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtmobile.Properties.Appearance.Options.UseFont = True
        Me.ctxtmobile.Properties.MaxLength = 10
        Me.ctxtmobile.Properties.Tag = "PAN"
        Me.ctxtmobile.Size = New System.Drawing.Size(50, 20)
        Me.ctxtmobile.StyleController = Me.LayoutControl4
        Me.ctxtmobile.TabIndex = 14
        '
        'ctxttelephone
        '
        Me.ctxttelephone.Location = New System.Drawing.Point(130, 134)
        Me.ctxttelephone.MenuManager = Me.brMainMenu
        Me.ctxttelephone.Name = "ctxttelephone"
        Me.ctxttelephone.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxttelephone.Properties.Appearance.Options.UseFont = True
        Me.ctxttelephone.Properties.MaxLength = 10
        Me.ctxttelephone.Properties.Tag = "PAN"
        Me.ctxttelephone.Size = New System.Drawing.Size(190, 20)
        Me.ctxttelephone.StyleController = Me.LayoutControl4
        Me.ctxttelephone.TabIndex = 13
        '
        'cTxtisd
        '
        Me.cTxtisd.Location = New System.Drawing.Point(270, 110)
        Me.cTxtisd.MenuManager = Me.brMainMenu
        Me.cTxtisd.Name = "cTxtisd"
        Me.cTxtisd.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtisd.Properties.Appearance.Options.UseFont = True
        Me.cTxtisd.Properties.MaxLength = 10
        Me.cTxtisd.Properties.NullText = "ISD"
        Me.cTxtisd.Properties.Tag = "NA"
        Me.cTxtisd.Size = New System.Drawing.Size(50, 20)
        Me.cTxtisd.StyleController = Me.LayoutControl4
        Me.cTxtisd.TabIndex = 12
        '
        'cTxtstdcode
        '
        Me.cTxtstdcode.Location = New System.Drawing.Point(130, 110)
        Me.cTxtstdcode.MenuManager = Me.brMainMenu
        Me.cTxtstdcode.Name = "cTxtstdcode"
        Me.cTxtstdcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtstdcode.Properties.Appearance.Options.UseFont = True
        Me.cTxtstdcode.Properties.MaxLength = 10
        Me.cTxtstdcode.Properties.NullText = "ISD"
        Me.cTxtstdcode.Properties.Tag = "NA"
        Me.cTxtstdcode.Size = New System.Drawing.Size(18, 20)
        Me.cTxtstdcode.StyleController = Me.LayoutControl4
        Me.cTxtstdcode.TabIndex = 11
        '
        'ctxtpincode
        '
        Me.ctxtpincode.Location = New System.Drawing.Point(442, 86)
        Me.ctxtpincode.MenuManager = Me.brMainMenu
        Me.ctxtpincode.Name = "ctxtpincode"
        Me.ctxtpincode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtpincode.Properties.Appearance.Options.UseFont = True
        Me.ctxtpincode.Properties.MaxLength = 6
        Me.ctxtpincode.Properties.Tag = "INT"
        Me.ctxtpincode.Size = New System.Drawing.Size(50, 20)
        Me.ctxtpincode.StyleController = Me.LayoutControl4
        Me.ctxtpincode.TabIndex = 10
        '
        'lecity
        '
        Me.lecity.Location = New System.Drawing.Point(130, 86)
        Me.lecity.MenuManager = Me.brMainMenu
        Me.lecity.Name = "lecity"
        Me.lecity.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lecity.Properties.Appearance.Options.UseFont = True
        Me.lecity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecity.Properties.NullText = ""
        Me.lecity.Size = New System.Drawing.Size(190, 20)
        Me.lecity.StyleController = Me.LayoutControl4
        Me.lecity.TabIndex = 9
        '
        'ctxtotherstate
        '
        Me.ctxtotherstate.Location = New System.Drawing.Point(130, 62)
        Me.ctxtotherstate.MenuManager = Me.brMainMenu
        Me.ctxtotherstate.Name = "ctxtotherstate"
        Me.ctxtotherstate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtotherstate.Properties.Appearance.Options.UseFont = True
        Me.ctxtotherstate.Properties.MaxLength = 75
        Me.ctxtotherstate.Properties.Tag = "NA"
        Me.ctxtotherstate.Size = New System.Drawing.Size(190, 20)
        Me.ctxtotherstate.StyleController = Me.LayoutControl4
        Me.ctxtotherstate.TabIndex = 8
        '
        'leState
        '
        Me.leState.Location = New System.Drawing.Point(442, 38)
        Me.leState.MenuManager = Me.brMainMenu
        Me.leState.Name = "leState"
        Me.leState.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leState.Properties.Appearance.Options.UseFont = True
        Me.leState.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leState.Properties.NullText = ""
        Me.leState.Size = New System.Drawing.Size(50, 20)
        Me.leState.StyleController = Me.LayoutControl4
        Me.leState.TabIndex = 7
        '
        'lecountry
        '
        Me.lecountry.Location = New System.Drawing.Point(130, 38)
        Me.lecountry.MenuManager = Me.brMainMenu
        Me.lecountry.Name = "lecountry"
        Me.lecountry.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lecountry.Properties.Appearance.Options.UseFont = True
        Me.lecountry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecountry.Properties.NullText = ""
        Me.lecountry.Size = New System.Drawing.Size(190, 20)
        Me.lecountry.StyleController = Me.LayoutControl4
        Me.lecountry.TabIndex = 5
        '
        'cTxtAddress
        '
        Me.cTxtAddress.Location = New System.Drawing.Point(130, 12)
        Me.cTxtAddress.MenuManager = Me.brMainMenu
        Me.cTxtAddress.Name = "cTxtAddress"
        Me.cTxtAddress.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress.Properties.MaxLength = 255
        Me.cTxtAddress.Properties.Tag = "NA"
        Me.cTxtAddress.Size = New System.Drawing.Size(362, 22)
        Me.cTxtAddress.StyleController = Me.LayoutControl4
        Me.cTxtAddress.TabIndex = 4
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lbladdress, Me.EmptySpaceItem2, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem14, Me.LayoutControlItem16, Me.LayoutControlItem20, Me.TxtIsdno, Me.LayoutControlItem13, Me.EmptySpaceItem5, Me.EmptySpaceItem3, Me.LayoutControlItem15, Me.LayoutControlItem19, Me.LayoutControlItem21, Me.txtedit})
        Me.LayoutControlGroup3.Name = "autoGeneratedGroup0"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(504, 273)
        Me.LayoutControlGroup3.TextVisible = False
        '
        'lbladdress
        '
        Me.lbladdress.Control = Me.cTxtAddress
        Me.lbladdress.Location = New System.Drawing.Point(0, 0)
        Me.lbladdress.Name = "lbladdress"
        Me.lbladdress.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lbladdress.Size = New System.Drawing.Size(484, 26)
        Me.lbladdress.Text = "Address  :  "
        Me.lbladdress.TextSize = New System.Drawing.Size(98, 16)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 170)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(484, 83)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.lecountry
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(312, 24)
        Me.LayoutControlItem11.Text = "Country  :  "
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(98, 16)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ctxtotherstate
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 50)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(312, 24)
        Me.LayoutControlItem12.Text = "Other Stats  :  "
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(98, 16)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.lecity
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 74)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(312, 24)
        Me.LayoutControlItem14.Text = "City/Town :  "
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(98, 16)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cTxtstdcode
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 98)
        Me.LayoutControlItem16.MinSize = New System.Drawing.Size(140, 24)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(140, 24)
        Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem16.Text = "Phone No. :  "
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(98, 16)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ctxtemail
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 146)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(312, 24)
        Me.LayoutControlItem20.Text = "Email ID  :  "
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(98, 16)
        '
        'TxtIsdno
        '
        Me.TxtIsdno.Control = Me.cTxtisd
        Me.TxtIsdno.Location = New System.Drawing.Point(140, 98)
        Me.TxtIsdno.Name = "TxtIsdno"
        Me.TxtIsdno.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.TxtIsdno.Size = New System.Drawing.Size(172, 24)
        Me.TxtIsdno.Text = "ISD Code    : "
        Me.TxtIsdno.TextSize = New System.Drawing.Size(98, 16)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.leState
        Me.LayoutControlItem13.Location = New System.Drawing.Point(312, 26)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(172, 24)
        Me.LayoutControlItem13.Text = "State       : "
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(98, 16)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(312, 98)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(172, 24)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(312, 50)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(172, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.ctxtpincode
        Me.LayoutControlItem15.Location = New System.Drawing.Point(312, 74)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(172, 24)
        Me.LayoutControlItem15.Text = "PIN Code  :  "
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(98, 16)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.ctxtmobile
        Me.LayoutControlItem19.Location = New System.Drawing.Point(312, 122)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(172, 24)
        Me.LayoutControlItem19.Text = "Fax Number :  "
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(98, 16)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.ctxtpangir
        Me.LayoutControlItem21.Location = New System.Drawing.Point(312, 146)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(172, 24)
        Me.LayoutControlItem21.Text = "PANGIR :  "
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(98, 16)
        '
        'txtedit
        '
        Me.txtedit.Control = Me.ctxttelephone
        Me.txtedit.Location = New System.Drawing.Point(0, 122)
        Me.txtedit.Name = "txtedit"
        Me.txtedit.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.txtedit.Size = New System.Drawing.Size(312, 24)
        Me.txtedit.Text = "Telephone :  "
        Me.txtedit.TextSize = New System.Drawing.Size(98, 16)
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LayoutControl3)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(427, 298)
        Me.GroupControl1.TabIndex = 4
        Me.GroupControl1.Text = "Basic Detail"
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.ctxtterminalcode)
        Me.LayoutControl3.Controls.Add(Me.CmbFirmName)
        Me.LayoutControl3.Controls.Add(Me.ctxtinstitute)
        Me.LayoutControl3.Controls.Add(Me.cTxtcustodiancode)
        Me.LayoutControl3.Controls.Add(Me.ctxtInstitution)
        Me.LayoutControl3.Controls.Add(Me.cTxtparticipantcode)
        Me.LayoutControl3.Controls.Add(Me.leexchange)
        Me.LayoutControl3.Controls.Add(Me.cmbCMCode)
        Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl3.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(485, 116, 650, 400))
        Me.LayoutControl3.Root = Me.LayoutControlGroup2
        Me.LayoutControl3.Size = New System.Drawing.Size(423, 273)
        Me.LayoutControl3.TabIndex = 0
        Me.LayoutControl3.Text = "LayoutControl3"
        '
        'ctxtterminalcode
        '
        Me.ctxtterminalcode.Location = New System.Drawing.Point(132, 84)
        Me.ctxtterminalcode.MenuManager = Me.brMainMenu
        Me.ctxtterminalcode.Name = "ctxtterminalcode"
        Me.ctxtterminalcode.Size = New System.Drawing.Size(279, 20)
        Me.ctxtterminalcode.StyleController = Me.LayoutControl3
        Me.ctxtterminalcode.TabIndex = 59
        '
        'CmbFirmName
        '
        Me.CmbFirmName.EditValue = ""
        Me.CmbFirmName.Location = New System.Drawing.Point(132, 12)
        Me.CmbFirmName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbFirmName.Name = "CmbFirmName"
        Me.CmbFirmName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.Appearance.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbFirmName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbFirmName.Size = New System.Drawing.Size(279, 20)
        Me.CmbFirmName.StyleController = Me.LayoutControl3
        Me.CmbFirmName.TabIndex = 58
        '
        'ctxtinstitute
        '
        Me.ctxtinstitute.Location = New System.Drawing.Point(132, 156)
        Me.ctxtinstitute.MenuManager = Me.brMainMenu
        Me.ctxtinstitute.Name = "ctxtinstitute"
        Me.ctxtinstitute.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtinstitute.Properties.Appearance.Options.UseFont = True
        Me.ctxtinstitute.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtinstitute.Properties.MaxLength = 200
        Me.ctxtinstitute.Properties.Tag = "NA"
        Me.ctxtinstitute.Size = New System.Drawing.Size(279, 20)
        Me.ctxtinstitute.StyleController = Me.LayoutControl3
        Me.ctxtinstitute.TabIndex = 9
        '
        'cTxtcustodiancode
        '
        Me.cTxtcustodiancode.Location = New System.Drawing.Point(132, 132)
        Me.cTxtcustodiancode.MenuManager = Me.brMainMenu
        Me.cTxtcustodiancode.Name = "cTxtcustodiancode"
        Me.cTxtcustodiancode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtcustodiancode.Properties.Appearance.Options.UseFont = True
        Me.cTxtcustodiancode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtcustodiancode.Properties.MaxLength = 15
        Me.cTxtcustodiancode.Properties.Tag = "NA"
        Me.cTxtcustodiancode.Size = New System.Drawing.Size(279, 20)
        Me.cTxtcustodiancode.StyleController = Me.LayoutControl3
        Me.cTxtcustodiancode.TabIndex = 8
        '
        'ctxtInstitution
        '
        Me.ctxtInstitution.Location = New System.Drawing.Point(132, 108)
        Me.ctxtInstitution.MenuManager = Me.brMainMenu
        Me.ctxtInstitution.Name = "ctxtInstitution"
        Me.ctxtInstitution.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtInstitution.Properties.Appearance.Options.UseFont = True
        Me.ctxtInstitution.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtInstitution.Properties.MaxLength = 100
        Me.ctxtInstitution.Properties.Tag = "NA"
        Me.ctxtInstitution.Size = New System.Drawing.Size(279, 22)
        Me.ctxtInstitution.StyleController = Me.LayoutControl3
        Me.ctxtInstitution.TabIndex = 7
        '
        'cTxtparticipantcode
        '
        Me.cTxtparticipantcode.Location = New System.Drawing.Point(132, 60)
        Me.cTxtparticipantcode.MenuManager = Me.brMainMenu
        Me.cTxtparticipantcode.Name = "cTxtparticipantcode"
        Me.cTxtparticipantcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtparticipantcode.Properties.Appearance.Options.UseFont = True
        Me.cTxtparticipantcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtparticipantcode.Properties.MaxLength = 15
        Me.cTxtparticipantcode.Properties.Tag = "NA"
        Me.cTxtparticipantcode.Size = New System.Drawing.Size(279, 20)
        Me.cTxtparticipantcode.StyleController = Me.LayoutControl3
        Me.cTxtparticipantcode.TabIndex = 5
        '
        'leexchange
        '
        Me.leexchange.Location = New System.Drawing.Point(132, 36)
        Me.leexchange.MenuManager = Me.brMainMenu
        Me.leexchange.Name = "leexchange"
        Me.leexchange.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.Appearance.Options.UseFont = True
        Me.leexchange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leexchange.Properties.NullText = ""
        Me.leexchange.Size = New System.Drawing.Size(279, 20)
        Me.leexchange.StyleController = Me.LayoutControl3
        Me.leexchange.TabIndex = 4
        Me.leexchange.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Application
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Exchange, Me.EmptySpaceItem1, Me.LayoutControlItem5, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem6})
        Me.LayoutControlGroup2.Name = "autoGeneratedGroup0"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(423, 273)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'Exchange
        '
        Me.Exchange.Control = Me.leexchange
        Me.Exchange.Location = New System.Drawing.Point(0, 24)
        Me.Exchange.Name = "Exchange"
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.Exchange.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Exchange.Size = New System.Drawing.Size(403, 24)
        Me.Exchange.TextSize = New System.Drawing.Size(100, 16)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 192)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(403, 61)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtparticipantcode
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.Appearance.Options.UseFont = True
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(403, 24)
        Me.LayoutControlItem5.Text = "Borrower Code  :  "
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(100, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtInstitution
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(147, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(403, 24)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "Borrower Name  :  "
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(100, 16)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cTxtcustodiancode
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(403, 24)
        Me.LayoutControlItem8.Text = "Bank Branch Code  :  "
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(100, 16)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ctxtinstitute
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(403, 24)
        Me.LayoutControlItem9.Text = "Borrower Name  :  "
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(100, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.CmbFirmName
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(403, 24)
        Me.LayoutControlItem4.Text = "Custodian Code  :  "
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(100, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtterminalcode
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(403, 24)
        Me.LayoutControlItem3.Text = "Depository Code  :  "
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(100, 16)
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.Root.Name = "autoGeneratedGroup0"
        Me.Root.Size = New System.Drawing.Size(963, 322)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.GroupControl1
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(431, 302)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.GroupControl2
        Me.LayoutControlItem2.Location = New System.Drawing.Point(431, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(512, 302)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'LayoutControl5
        '
        Me.LayoutControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl5.Location = New System.Drawing.Point(0, 342)
        Me.LayoutControl5.Name = "LayoutControl5"
        Me.LayoutControl5.Root = Me.LayoutControlGroup4
        Me.LayoutControl5.Size = New System.Drawing.Size(963, 41)
        Me.LayoutControl5.TabIndex = 9
        Me.LayoutControl5.Text = "LayoutControl5"
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup4.GroupBordersVisible = False
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem4})
        Me.LayoutControlGroup4.Name = "autoGeneratedGroup0"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(963, 41)
        Me.LayoutControlGroup4.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(943, 21)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseBackColor = True
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.First.Visible = False
        Me.dnFillDisplay.Buttons.Last.Visible = False
        Me.dnFillDisplay.Buttons.Next.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.Prev.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(742, 4)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(2)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(195, 20)
        Me.dnFillDisplay.TabIndex = 60
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        '
        'cmbCMCode
        '
        Me.cmbCMCode.Location = New System.Drawing.Point(132, 180)
        Me.cmbCMCode.MenuManager = Me.brMainMenu
        Me.cmbCMCode.Name = "cmbCMCode"
        Me.cmbCMCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.cmbCMCode.Properties.Appearance.Options.UseFont = True
        Me.cmbCMCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCMCode.Properties.Items.AddRange(New Object() {"BROKER", "CUSTODIAN"})
        Me.cmbCMCode.Size = New System.Drawing.Size(279, 20)
        Me.cmbCMCode.StyleController = Me.LayoutControl3
        Me.cmbCMCode.TabIndex = 60
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmbCMCode
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(403, 24)
        Me.LayoutControlItem6.Text = "Custodian Type"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(100, 16)
        '
        'FrmCustodianMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(963, 383)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.LayoutControl5)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmCustodianMaster"
        Me.Text = "Custodian/Registrar Master"
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl4.ResumeLayout(False)
        CType(Me.ctxtpangir.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtemail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtmobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxttelephone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtisd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtstdcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtpincode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtotherstate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbladdress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtIsdno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtedit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.ctxtterminalcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbFirmName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtinstitute.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtcustodiancode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtInstitution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtparticipantcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Exchange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCMCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
