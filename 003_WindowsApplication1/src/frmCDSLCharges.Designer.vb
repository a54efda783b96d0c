Partial Class frmCDSLCharges
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCDSLCharges))
        Me.BrMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.brToolBar = New DevExpress.XtraBars.Bar()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.stBarStatus = New DevExpress.XtraBars.BarStaticItem()
        Me.stBarMessage = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNewM = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgCharges = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.chkAMC = New DevExpress.XtraEditors.CheckEdit()
        Me.stcLabelcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.chkDefault = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtOperator = New DevExpress.XtraEditors.TextEdit()
        Me.stcTextcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtDesc = New DevExpress.XtraEditors.TextEdit()
        Me.leAMC = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtMainCode = New DevExpress.XtraEditors.TextEdit()
        Me.leDP = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblOperator = New DevExpress.XtraEditors.LabelControl()
        Me.lblChargeAmc = New DevExpress.XtraEditors.LabelControl()
        Me.lblFeesMainCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblFeesDescription = New DevExpress.XtraEditors.LabelControl()
        Me.lblDpId = New DevExpress.XtraEditors.LabelControl()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.grChargesmaster = New DevExpress.XtraGrid.GridControl()
        Me.grvwCharges = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.BrMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.chkAMC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAMC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMainCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grChargesmaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BrMainMenu
        '
        Me.BrMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.brToolBar, Me.Bar3})
        Me.BrMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.BrMainMenu.Form = Me
        Me.BrMainMenu.HideBarsWhenMerging = False
        Me.BrMainMenu.Images = Me.ImageCollectionNewM
        Me.BrMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.stBarStatus, Me.stBarMessage})
        Me.BrMainMenu.MaxItemId = 2
        Me.BrMainMenu.StatusBar = Me.Bar3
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
        'Bar3
        '
        Me.Bar3.BarName = "StatusBar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.stBarStatus), New DevExpress.XtraBars.LinkPersistInfo(Me.stBarMessage)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "StatusBar"
        '
        'stBarStatus
        '
        Me.stBarStatus.Caption = "Status"
        Me.stBarStatus.Id = 0
        Me.stBarStatus.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarStatus.ItemAppearance.Normal.Options.UseFont = True
        Me.stBarStatus.Name = "stBarStatus"
        '
        'stBarMessage
        '
        Me.stBarMessage.Caption = "stBarMessage"
        Me.stBarMessage.Id = 1
        Me.stBarMessage.Name = "stBarMessage"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BrMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(862, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 412)
        Me.barDockControlBottom.Manager = Me.BrMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(862, 25)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BrMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 383)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(862, 29)
        Me.barDockControlRight.Manager = Me.BrMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 383)
        '
        'ImageCollectionNewM
        '
        Me.ImageCollectionNewM.ImageStream = (CType(resources.GetObject("ImageCollectionNewM.ImageStream"), DevExpress.Utils.ImageCollectionStreamer))
        Me.ImageCollectionNewM.Images.SetKeyName(0, "Client.ico")
        Me.ImageCollectionNewM.Images.SetKeyName(1, "Transfer.ico")
        Me.ImageCollectionNewM.Images.SetKeyName(2, "Calculator.ico")
        Me.ImageCollectionNewM.Images.SetKeyName(3, "Holdings.ico")
        Me.ImageCollectionNewM.InsertGalleryImage("addnewcontrol_16x16.png", "images/actions/addnewcontrol_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/addnewcontrol_16x16.png"), 4)
        Me.ImageCollectionNewM.Images.SetKeyName(4, "addnewcontrol_16x16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(5, "Certificate.ico")
        Me.ImageCollectionNewM.InsertGalleryImage("apps/16x16/vendor.png", "images/maps/apps/16x16/vendor.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/maps/apps/16x16/vendor.png"), 6)
        Me.ImageCollectionNewM.Images.SetKeyName(6, "apps/16x16/vendor.png")
        Me.ImageCollectionNewM.Images.SetKeyName(7, "SetApart.ico")
        Me.ImageCollectionNewM.Images.SetKeyName(8, "Bank.ico")
        '
        'imgCharges
        '
        Me.imgCharges.ImageStream = CType(resources.GetObject("imgCharges.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgCharges.Images.SetKeyName(0, "BOICons.ico")
        Me.imgCharges.Images.SetKeyName(1, "Company.ico")
        Me.imgCharges.Images.SetKeyName(2, "Client_16.ico")
        Me.imgCharges.Images.SetKeyName(3, "fees.ico")
        Me.imgCharges.Images.SetKeyName(4, "DPSelection.ico")
        Me.imgCharges.Images.SetKeyName(5, "Exit.ico")
        Me.imgCharges.Images.SetKeyName(6, "defaultcolor.ico")
        Me.imgCharges.Images.SetKeyName(7, "Company.ico")
        Me.imgCharges.Images.SetKeyName(8, "BillIngFees.ico")
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.chkAMC)
        Me.GroupControl1.Controls.Add(Me.chkDefault)
        Me.GroupControl1.Controls.Add(Me.ctxtOperator)
        Me.GroupControl1.Controls.Add(Me.ctxtDesc)
        Me.GroupControl1.Controls.Add(Me.leAMC)
        Me.GroupControl1.Controls.Add(Me.ctxtMainCode)
        Me.GroupControl1.Controls.Add(Me.leDP)
        Me.GroupControl1.Controls.Add(Me.lblOperator)
        Me.GroupControl1.Controls.Add(Me.lblChargeAmc)
        Me.GroupControl1.Controls.Add(Me.lblFeesMainCode)
        Me.GroupControl1.Controls.Add(Me.lblFeesDescription)
        Me.GroupControl1.Controls.Add(Me.lblDpId)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 29)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(862, 83)
        Me.GroupControl1.TabIndex = 4
        Me.GroupControl1.Text = "Fees Details"
        '
        'chkAMC
        '
        Me.chkAMC.Location = New System.Drawing.Point(687, 52)
        Me.chkAMC.Margin = New System.Windows.Forms.Padding(2)
        Me.chkAMC.MenuManager = Me.BrMainMenu
        Me.chkAMC.Name = "chkAMC"
        Me.chkAMC.Properties.Caption = "AMC"
        Me.chkAMC.Size = New System.Drawing.Size(167, 19)
        Me.chkAMC.StyleController = Me.stcLabelcontroller
        Me.chkAMC.TabIndex = 6
        '
        'stcLabelcontroller
        '
        Me.stcLabelcontroller.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.Appearance.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelcontroller.AppearanceReadOnly.Options.UseFont = True
        '
        'chkDefault
        '
        Me.chkDefault.Location = New System.Drawing.Point(688, 28)
        Me.chkDefault.Margin = New System.Windows.Forms.Padding(2)
        Me.chkDefault.MenuManager = Me.BrMainMenu
        Me.chkDefault.Name = "chkDefault"
        Me.chkDefault.Properties.Caption = "Default"
        Me.chkDefault.Size = New System.Drawing.Size(116, 19)
        Me.chkDefault.StyleController = Me.stcLabelcontroller
        Me.chkDefault.TabIndex = 5
        '
        'ctxtOperator
        '
        Me.ctxtOperator.Location = New System.Drawing.Point(303, 52)
        Me.ctxtOperator.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtOperator.MenuManager = Me.BrMainMenu
        Me.ctxtOperator.Name = "ctxtOperator"
        Me.ctxtOperator.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOperator.Size = New System.Drawing.Size(86, 20)
        Me.ctxtOperator.StyleController = Me.stcTextcontroller
        Me.ctxtOperator.TabIndex = 4
        '
        'stcTextcontroller
        '
        Me.stcTextcontroller.Appearance.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.Appearance.Options.UseBackColor = True
        Me.stcTextcontroller.Appearance.Options.UseFont = True
        Me.stcTextcontroller.Appearance.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcTextcontroller.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextcontroller.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcTextcontroller.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcTextcontroller.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextcontroller.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcTextcontroller.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcTextcontroller.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ctxtDesc
        '
        Me.ctxtDesc.Location = New System.Drawing.Point(478, 27)
        Me.ctxtDesc.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtDesc.MenuManager = Me.BrMainMenu
        Me.ctxtDesc.Name = "ctxtDesc"
        Me.ctxtDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDesc.Properties.Tag = "nosort*"
        Me.ctxtDesc.Size = New System.Drawing.Size(181, 20)
        Me.ctxtDesc.StyleController = Me.stcTextcontroller
        Me.ctxtDesc.TabIndex = 2
        '
        'leAMC
        '
        Me.leAMC.Location = New System.Drawing.Point(89, 52)
        Me.leAMC.Margin = New System.Windows.Forms.Padding(2)
        Me.leAMC.MenuManager = Me.BrMainMenu
        Me.leAMC.Name = "leAMC"
        Me.leAMC.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAMC.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AMCcode", "AMCcode"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AMCname", "AMCname", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leAMC.Properties.DisplayMember = "AMCcode"
        Me.leAMC.Properties.NullText = ""
        Me.leAMC.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leAMC.Properties.ShowHeader = False
        Me.leAMC.Properties.ValueMember = "AMCcode"
        Me.leAMC.Size = New System.Drawing.Size(134, 20)
        Me.leAMC.StyleController = Me.stcTextcontroller
        Me.leAMC.TabIndex = 3
        '
        'ctxtMainCode
        '
        Me.ctxtMainCode.Location = New System.Drawing.Point(303, 27)
        Me.ctxtMainCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtMainCode.MenuManager = Me.BrMainMenu
        Me.ctxtMainCode.Name = "ctxtMainCode"
        Me.ctxtMainCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMainCode.Properties.MaxLength = 10
        Me.ctxtMainCode.Size = New System.Drawing.Size(86, 20)
        Me.ctxtMainCode.StyleController = Me.stcTextcontroller
        Me.ctxtMainCode.TabIndex = 1
        Me.ctxtMainCode.ToolTip = "Enter Fees code"
        Me.ctxtMainCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.ctxtMainCode.ToolTipTitle = "* Use ENTER Key For Moving Next After Entering The Required Data"
        '
        'leDP
        '
        Me.leDP.Location = New System.Drawing.Point(89, 27)
        Me.leDP.Margin = New System.Windows.Forms.Padding(2)
        Me.leDP.MenuManager = Me.BrMainMenu
        Me.leDP.Name = "leDP"
        Me.leDP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDP.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DPID", "DPID"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DPDESC", "DPDESC", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leDP.Properties.DisplayMember = "DPID"
        Me.leDP.Properties.NullText = ""
        Me.leDP.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leDP.Properties.ShowHeader = False
        Me.leDP.Properties.ValueMember = "DPID"
        Me.leDP.Size = New System.Drawing.Size(134, 20)
        Me.leDP.StyleController = Me.stcTextcontroller
        Me.leDP.TabIndex = 0
        '
        'lblOperator
        '
        Me.lblOperator.Location = New System.Drawing.Point(233, 55)
        Me.lblOperator.Margin = New System.Windows.Forms.Padding(2)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(53, 14)
        Me.lblOperator.StyleController = Me.stcLabelcontroller
        Me.lblOperator.TabIndex = 5
        Me.lblOperator.Text = "Operator"
        '
        'lblChargeAmc
        '
        Me.lblChargeAmc.Location = New System.Drawing.Point(6, 55)
        Me.lblChargeAmc.Margin = New System.Windows.Forms.Padding(2)
        Me.lblChargeAmc.Name = "lblChargeAmc"
        Me.lblChargeAmc.Size = New System.Drawing.Size(74, 14)
        Me.lblChargeAmc.StyleController = Me.stcLabelcontroller
        Me.lblChargeAmc.TabIndex = 4
        Me.lblChargeAmc.Text = "Charge from"
        '
        'lblFeesMainCode
        '
        Me.lblFeesMainCode.Location = New System.Drawing.Point(233, 30)
        Me.lblFeesMainCode.Margin = New System.Windows.Forms.Padding(2)
        Me.lblFeesMainCode.Name = "lblFeesMainCode"
        Me.lblFeesMainCode.Size = New System.Drawing.Size(64, 14)
        Me.lblFeesMainCode.StyleController = Me.stcLabelcontroller
        Me.lblFeesMainCode.TabIndex = 3
        Me.lblFeesMainCode.Text = "Fees Code"
        '
        'lblFeesDescription
        '
        Me.lblFeesDescription.Location = New System.Drawing.Point(399, 30)
        Me.lblFeesDescription.Margin = New System.Windows.Forms.Padding(2)
        Me.lblFeesDescription.Name = "lblFeesDescription"
        Me.lblFeesDescription.Size = New System.Drawing.Size(70, 14)
        Me.lblFeesDescription.StyleController = Me.stcLabelcontroller
        Me.lblFeesDescription.TabIndex = 1
        Me.lblFeesDescription.Text = "Description"
        '
        'lblDpId
        '
        Me.lblDpId.Location = New System.Drawing.Point(6, 30)
        Me.lblDpId.Margin = New System.Windows.Forms.Padding(2)
        Me.lblDpId.Name = "lblDpId"
        Me.lblDpId.Size = New System.Drawing.Size(18, 14)
        Me.lblDpId.StyleController = Me.stcLabelcontroller
        Me.lblDpId.TabIndex = 0
        Me.lblDpId.Text = "DPId"
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.dnFillDisplay.Appearance.Options.UseBackColor = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(707, 2)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(2)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(151, 22)
        Me.dnFillDisplay.StyleController = Me.stcTextcontroller
        Me.dnFillDisplay.TabIndex = 7
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        '
        'grChargesmaster
        '
        Me.grChargesmaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grChargesmaster.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grChargesmaster.Location = New System.Drawing.Point(0, 112)
        Me.grChargesmaster.MainView = Me.grvwCharges
        Me.grChargesmaster.Margin = New System.Windows.Forms.Padding(2)
        Me.grChargesmaster.MenuManager = Me.BrMainMenu
        Me.grChargesmaster.Name = "grChargesmaster"
        Me.grChargesmaster.Size = New System.Drawing.Size(862, 300)
        Me.grChargesmaster.TabIndex = 5
        Me.grChargesmaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwCharges})
        '
        'grvwCharges
        '
        Me.grvwCharges.Appearance.ViewCaption.BackColor = System.Drawing.Color.White
        Me.grvwCharges.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwCharges.Appearance.ViewCaption.ForeColor = System.Drawing.Color.Black
        Me.grvwCharges.Appearance.ViewCaption.Options.UseBackColor = True
        Me.grvwCharges.Appearance.ViewCaption.Options.UseFont = True
        Me.grvwCharges.Appearance.ViewCaption.Options.UseForeColor = True
        Me.grvwCharges.ColumnPanelRowHeight = 40
        Me.grvwCharges.GridControl = Me.grChargesmaster
        Me.grvwCharges.Name = "grvwCharges"
        Me.grvwCharges.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvwCharges.OptionsView.ShowGroupPanel = False
        Me.grvwCharges.OptionsView.ShowViewCaption = True
        Me.grvwCharges.ViewCaption = "DP Charges Details"
        Me.grvwCharges.ViewCaptionHeight = 3
        '
        'frmCDSLCharges
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(862, 437)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.grChargesmaster)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmCDSLCharges"
        Me.Text = "CDSL DP Charges Master"
        CType(Me.BrMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.chkAMC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAMC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMainCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grChargesmaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
