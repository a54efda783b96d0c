Partial Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ConditionValidationRule1 As DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule = New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule()
        Dim ConditionValidationRule2 As DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule = New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClientMaster_New))
        Me.pnlformdetails = New DevExpress.XtraEditors.PanelControl()
        Me.lblucccode = New DevExpress.XtraEditors.LabelControl()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtUccCode = New DevExpress.XtraEditors.TextEdit()
        Me.barmgrclmast = New DevExpress.XtraBars.BarManager(Me.components)
        Me.tbtoolbar = New DevExpress.XtraBars.Bar()
        Me.tbstatusbar = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stbar = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem4 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem5 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem6 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem7 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem8 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem9 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.leAcType = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtclientname = New DevExpress.XtraEditors.TextEdit()
        Me.lblactypename = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblclientcode = New DevExpress.XtraEditors.LabelControl()
        Me.tbpagFatcaDetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpagDalvezoSpecific = New DevExpress.XtraTab.XtraTabPage()
        Me.tabpageUTIDetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tbPageMultifirm = New DevExpress.XtraTab.XtraTabPage()
        Me.tabpageVELNEDEXDetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tabpageNORBENODetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tabnsdldetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tabcdsldetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tablddetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpgkradetails = New DevExpress.XtraTab.XtraTabPage()
        Me.tabgeneralinfo = New DevExpress.XtraTab.XtraTabPage()
        Me.TabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagStkHoldPg = New DevExpress.XtraTab.XtraTabPage()
        Me.ImageCollection2 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.DxValidationProvider1 = New WindowsApplication1.CCMDXValidationProvider(Me.components)
        CType(Me.pnlformdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlformdetails.SuspendLayout()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUccCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barmgrclmast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAcType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtclientname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlformdetails
        '
        Me.pnlformdetails.Controls.Add(Me.lblucccode)
        Me.pnlformdetails.Controls.Add(Me.ctxtUccCode)
        Me.pnlformdetails.Controls.Add(Me.leAcType)
        Me.pnlformdetails.Controls.Add(Me.ctxtclientname)
        Me.pnlformdetails.Controls.Add(Me.lblactypename)
        Me.pnlformdetails.Controls.Add(Me.ctxtClientCode)
        Me.pnlformdetails.Controls.Add(Me.lblclientcode)
        Me.pnlformdetails.Location = New System.Drawing.Point(426, 4)
        Me.pnlformdetails.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlformdetails.Name = "pnlformdetails"
        Me.pnlformdetails.Size = New System.Drawing.Size(629, 24)
        Me.pnlformdetails.TabIndex = 27
        '
        'lblucccode
        '
        Me.lblucccode.Location = New System.Drawing.Point(473, 4)
        Me.lblucccode.Margin = New System.Windows.Forms.Padding(2)
        Me.lblucccode.Name = "lblucccode"
        Me.lblucccode.Size = New System.Drawing.Size(49, 13)
        Me.lblucccode.StyleController = Me.StyleController
        Me.lblucccode.TabIndex = 6668
        Me.lblucccode.Text = "UCC Code"
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ctxtUccCode
        '
        Me.ctxtUccCode.Location = New System.Drawing.Point(527, 1)
        Me.ctxtUccCode.MenuManager = Me.barmgrclmast
        Me.ctxtUccCode.Name = "ctxtUccCode"
        Me.ctxtUccCode.Size = New System.Drawing.Size(96, 20)
        Me.ctxtUccCode.TabIndex = 6667
        '
        'barmgrclmast
        '
        Me.barmgrclmast.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.tbtoolbar, Me.tbstatusbar})
        Me.barmgrclmast.DockControls.Add(Me.barDockControlTop)
        Me.barmgrclmast.DockControls.Add(Me.barDockControlBottom)
        Me.barmgrclmast.DockControls.Add(Me.barDockControlLeft)
        Me.barmgrclmast.DockControls.Add(Me.barDockControlRight)
        Me.barmgrclmast.Form = Me
        Me.barmgrclmast.HideBarsWhenMerging = False
        Me.barmgrclmast.Images = Me.ImageCollectionNew
        Me.barmgrclmast.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.stbar, Me.BarStaticItem2, Me.BarStaticItem3, Me.BarStaticItem4, Me.BarStaticItem5, Me.BarStaticItem6, Me.BarStaticItem7, Me.BarStaticItem8, Me.BarStaticItem9, Me.BarButtonItem1, Me.BarStaticItem1})
        Me.barmgrclmast.MaxItemId = 11
        Me.barmgrclmast.StatusBar = Me.tbstatusbar
        '
        'tbtoolbar
        '
        Me.tbtoolbar.BarAppearance.Normal.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbtoolbar.BarAppearance.Normal.Options.UseFont = True
        Me.tbtoolbar.BarName = "Custom 2"
        Me.tbtoolbar.DockCol = 0
        Me.tbtoolbar.DockRow = 0
        Me.tbtoolbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tbtoolbar.OptionsBar.AllowQuickCustomization = False
        Me.tbtoolbar.OptionsBar.DrawDragBorder = False
        Me.tbtoolbar.Text = "Custom 2"
        '
        'tbstatusbar
        '
        Me.tbstatusbar.BarName = "Status bar"
        Me.tbstatusbar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.tbstatusbar.DockCol = 0
        Me.tbstatusbar.DockRow = 0
        Me.tbstatusbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.tbstatusbar.HideWhenMerging = DevExpress.Utils.DefaultBoolean.[False]
        Me.tbstatusbar.OptionsBar.AllowQuickCustomization = False
        Me.tbstatusbar.OptionsBar.DrawDragBorder = False
        Me.tbstatusbar.OptionsBar.UseWholeRow = True
        Me.tbstatusbar.Text = "Status bar"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.barmgrclmast
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1060, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 601)
        Me.barDockControlBottom.Manager = Me.barmgrclmast
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1060, 23)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.barmgrclmast
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 572)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1060, 29)
        Me.barDockControlRight.Manager = Me.barmgrclmast
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 572)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(1, "delete_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(2, "cancel_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(3, "save_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(4, "edit.jpg")
        Me.ImageCollectionNew.Images.SetKeyName(5, "print.jpg")
        Me.ImageCollectionNew.Images.SetKeyName(6, "close_16x16.gif")
        '
        'stbar
        '
        Me.stbar.Caption = " "
        Me.stbar.Id = 0
        Me.stbar.Name = "stbar"
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Caption = "BarStaticItem2"
        Me.BarStaticItem2.Id = 1
        Me.BarStaticItem2.Name = "BarStaticItem2"
        '
        'BarStaticItem3
        '
        Me.BarStaticItem3.Caption = "BarStaticItem3"
        Me.BarStaticItem3.Id = 2
        Me.BarStaticItem3.Name = "BarStaticItem3"
        '
        'BarStaticItem4
        '
        Me.BarStaticItem4.Caption = "BarStaticItem4"
        Me.BarStaticItem4.Id = 3
        Me.BarStaticItem4.Name = "BarStaticItem4"
        '
        'BarStaticItem5
        '
        Me.BarStaticItem5.Caption = "BarStaticItem5"
        Me.BarStaticItem5.Id = 4
        Me.BarStaticItem5.Name = "BarStaticItem5"
        '
        'BarStaticItem6
        '
        Me.BarStaticItem6.Caption = "BarStaticItem6"
        Me.BarStaticItem6.Id = 5
        Me.BarStaticItem6.Name = "BarStaticItem6"
        '
        'BarStaticItem7
        '
        Me.BarStaticItem7.Caption = "BarStaticItem7"
        Me.BarStaticItem7.Id = 6
        Me.BarStaticItem7.Name = "BarStaticItem7"
        '
        'BarStaticItem8
        '
        Me.BarStaticItem8.Caption = "BarStaticItem8"
        Me.BarStaticItem8.Id = 7
        Me.BarStaticItem8.Name = "BarStaticItem8"
        '
        'BarStaticItem9
        '
        Me.BarStaticItem9.Caption = "BarStaticItem9"
        Me.BarStaticItem9.Id = 8
        Me.BarStaticItem9.Name = "BarStaticItem9"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = " "
        Me.BarButtonItem1.Id = 9
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = " "
        Me.BarStaticItem1.Description = " "
        Me.BarStaticItem1.Id = 10
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.Caption
        '
        'leAcType
        '
        Me.leAcType.Enabled = False
        Me.leAcType.Location = New System.Drawing.Point(51, 1)
        Me.leAcType.Margin = New System.Windows.Forms.Padding(2)
        Me.leAcType.MenuManager = Me.barmgrclmast
        Me.leAcType.Name = "leAcType"
        Me.leAcType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAcType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leAcType.Properties.NullText = ""
        Me.leAcType.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.leAcType.Properties.ValidateOnEnterKey = True
        Me.leAcType.Size = New System.Drawing.Size(121, 20)
        Me.leAcType.StyleController = Me.StyleController
        Me.leAcType.TabIndex = 1
        Me.leAcType.ToolTip = "Client A/c Type"
        ConditionValidationRule1.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
        ConditionValidationRule1.ErrorText = "Select Client A/c Type."
        Me.DxValidationProvider1.SetValidationRule(Me.leAcType, ConditionValidationRule1)
        '
        'ctxtclientname
        '
        Me.ctxtclientname.Enabled = False
        Me.ctxtclientname.Location = New System.Drawing.Point(319, 1)
        Me.ctxtclientname.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtclientname.Name = "ctxtclientname"
        Me.ctxtclientname.Size = New System.Drawing.Size(150, 20)
        Me.ctxtclientname.StyleController = Me.StyleController
        Me.ctxtclientname.TabIndex = 0
        Me.ctxtclientname.TabStop = False
        Me.ctxtclientname.Tag = "qq"
        '
        'lblactypename
        '
        Me.lblactypename.Location = New System.Drawing.Point(4, 5)
        Me.lblactypename.Margin = New System.Windows.Forms.Padding(2)
        Me.lblactypename.Name = "lblactypename"
        Me.lblactypename.Size = New System.Drawing.Size(40, 13)
        Me.lblactypename.StyleController = Me.StyleController
        Me.lblactypename.TabIndex = 0
        Me.lblactypename.Text = "A/c Type"
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.EditValue = ""
        Me.ctxtClientCode.Location = New System.Drawing.Point(231, 1)
        Me.ctxtClientCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Properties.Mask.EditMask = "[A-Z,0-9]*"
        Me.ctxtClientCode.Properties.MaxLength = 10
        Me.ctxtClientCode.Properties.Tag = "asdfg"
        Me.ctxtClientCode.Size = New System.Drawing.Size(85, 20)
        Me.ctxtClientCode.StyleController = Me.StyleController
        Me.ctxtClientCode.TabIndex = 6666
        Me.ctxtClientCode.TabStop = False
        Me.ctxtClientCode.Tag = "1qazxsw"
        ConditionValidationRule2.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
        ConditionValidationRule2.ErrorText = "Client Code must be BLANK"
        ConditionValidationRule2.ErrorType = DevExpress.XtraEditors.DXErrorProvider.ErrorType.User1
        Me.DxValidationProvider1.SetValidationRule(Me.ctxtClientCode, ConditionValidationRule2)
        '
        'lblclientcode
        '
        Me.lblclientcode.Location = New System.Drawing.Point(176, 5)
        Me.lblclientcode.Margin = New System.Windows.Forms.Padding(2)
        Me.lblclientcode.Name = "lblclientcode"
        Me.lblclientcode.Size = New System.Drawing.Size(42, 13)
        Me.lblclientcode.StyleController = Me.StyleController
        Me.lblclientcode.TabIndex = 2
        Me.lblclientcode.Text = "Client Id"
        '
        'tbpagFatcaDetails
        '
        Me.tbpagFatcaDetails.Name = "tbpagFatcaDetails"
        Me.tbpagFatcaDetails.Size = New System.Drawing.Size(1054, 516)
        Me.tbpagFatcaDetails.Text = "FATCA Detail         "
        '
        'tbpagDalvezoSpecific
        '
        Me.tbpagDalvezoSpecific.Name = "tbpagDalvezoSpecific"
        Me.tbpagDalvezoSpecific.Size = New System.Drawing.Size(1054, 516)
        Me.tbpagDalvezoSpecific.Text = "Dalvezo Specific"
        '
        'tabpageUTIDetails
        '
        Me.tabpageUTIDetails.Name = "tabpageUTIDetails"
        Me.tabpageUTIDetails.Size = New System.Drawing.Size(1054, 516)
        Me.tabpageUTIDetails.Text = "UTI"
        '
        'tbPageMultifirm
        '
        Me.tbPageMultifirm.Name = "tbPageMultifirm"
        Me.tbPageMultifirm.Size = New System.Drawing.Size(1054, 516)
        Me.tbPageMultifirm.Text = "Multi Firms"
        '
        'tabpageVELNEDEXDetails
        '
        Me.tabpageVELNEDEXDetails.Name = "tabpageVELNEDEXDetails"
        Me.tabpageVELNEDEXDetails.Size = New System.Drawing.Size(1054, 516)
        Me.tabpageVELNEDEXDetails.Text = "VELNEDEX Details"
        '
        'tabpageNORBENODetails
        '
        Me.tabpageNORBENODetails.Name = "tabpageNORBENODetails"
        Me.tabpageNORBENODetails.Size = New System.Drawing.Size(1054, 516)
        Me.tabpageNORBENODetails.Text = "NORBENO Details"
        '
        'tabnsdldetails
        '
        Me.tabnsdldetails.Name = "tabnsdldetails"
        Me.tabnsdldetails.Size = New System.Drawing.Size(1054, 516)
        Me.tabnsdldetails.Text = "NSDL Details"
        '
        'tabcdsldetails
        '
        Me.tabcdsldetails.Name = "tabcdsldetails"
        Me.tabcdsldetails.Size = New System.Drawing.Size(1054, 516)
        Me.tabcdsldetails.Text = "CDSL Details"
        '
        'tablddetails
        '
        Me.tablddetails.Name = "tablddetails"
        Me.tablddetails.Size = New System.Drawing.Size(1054, 516)
        Me.tablddetails.Text = "LD Details"
        '
        'tbpgkradetails
        '
        Me.tbpgkradetails.Name = "tbpgkradetails"
        Me.tbpgkradetails.Size = New System.Drawing.Size(1054, 516)
        Me.tbpgkradetails.Text = "KRA Details"
        '
        'tabgeneralinfo
        '
        Me.tabgeneralinfo.Name = "tabgeneralinfo"
        Me.tabgeneralinfo.Size = New System.Drawing.Size(1054, 516)
        Me.tabgeneralinfo.Text = "General Info"
        '
        'TabControl
        '
        Me.TabControl.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl.Appearance.Options.UseFont = True
        Me.TabControl.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TabControl.AppearancePage.Header.Options.UseFont = True
        Me.TabControl.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TabControl.AppearancePage.HeaderActive.Options.UseFont = True
        Me.TabControl.AppearancePage.HeaderDisabled.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TabControl.AppearancePage.HeaderDisabled.Options.UseFont = True
        Me.TabControl.AppearancePage.HeaderHotTracked.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TabControl.AppearancePage.HeaderHotTracked.Options.UseFont = True
        Me.TabControl.AppearancePage.PageClient.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TabControl.AppearancePage.PageClient.Options.UseFont = True
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Location = New System.Drawing.Point(0, 29)
        Me.TabControl.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedTabPage = Me.tbpgkradetails
        Me.TabControl.Size = New System.Drawing.Size(1060, 572)
        Me.TabControl.TabIndex = 28
        Me.TabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabgeneralinfo, Me.tbpgkradetails, Me.tablddetails, Me.tabcdsldetails, Me.tabnsdldetails, Me.tabpageNORBENODetails, Me.tabpageVELNEDEXDetails, Me.tbPageMultifirm, Me.tabpageUTIDetails, Me.tbpagDalvezoSpecific, Me.tbpagFatcaDetails, Me.tbpagStkHoldPg})
        '
        'tbpagStkHoldPg
        '
        Me.tbpagStkHoldPg.Name = "tbpagStkHoldPg"
        Me.tbpagStkHoldPg.Size = New System.Drawing.Size(1054, 516)
        Me.tbpagStkHoldPg.Text = "Joint Holders                "
        '
        'ImageCollection2
        '
        Me.ImageCollection2.ImageSize = New System.Drawing.Size(24, 20)
        Me.ImageCollection2.ImageStream = CType(resources.GetObject("ImageCollection2.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection2.Images.SetKeyName(0, "bullet_green.png")
        '
        'DxValidationProvider1
        '
        Me.DxValidationProvider1.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'FrmClientMaster_New
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1060, 624)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.pnlformdetails)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmClientMaster_New"
        Me.Text = "Client Master"
        CType(Me.pnlformdetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlformdetails.ResumeLayout(False)
        Me.pnlformdetails.PerformLayout()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUccCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barmgrclmast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAcType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtclientname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
