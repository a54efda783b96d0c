Partial Class usrRptComFilter
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim GridLevelNode3 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Me.lblStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.txtStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GRPAN = New DevExpress.XtraEditors.GroupControl
        Me.lblstatus = New DevExpress.XtraEditors.LabelControl
        Me.grConList = New DevExpress.XtraGrid.GridControl
        Me.grVwList = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.Tabmain = New DevExpress.XtraTab.XtraTabControl
        Me.TabAcType = New DevExpress.XtraTab.XtraTabPage
        Me.butactype = New DevExpress.XtraEditors.SimpleButton
        Me.ctxtAcOther = New DevExpress.XtraEditors.TextEdit
        Me.lblAcOther = New DevExpress.XtraEditors.LabelControl
        Me.grConAccType = New DevExpress.XtraGrid.GridControl
        Me.grVwAccType = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.TabZone = New DevExpress.XtraTab.XtraTabPage
        Me.butZoneCode = New DevExpress.XtraEditors.SimpleButton
        Me.ctxtZoneCode = New DevExpress.XtraEditors.TextEdit
        Me.lblZoneCode = New DevExpress.XtraEditors.LabelControl
        Me.grConZone = New DevExpress.XtraGrid.GridControl
        Me.grvwZone = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.TabRegion = New DevExpress.XtraTab.XtraTabPage
        Me.butRegionCode = New DevExpress.XtraEditors.SimpleButton
        Me.ctxtRegionCode = New DevExpress.XtraEditors.TextEdit
        Me.lblRegioncode = New DevExpress.XtraEditors.LabelControl
        Me.grConRegion = New DevExpress.XtraGrid.GridControl
        Me.grvwRegion = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.TabBranch = New DevExpress.XtraTab.XtraTabPage
        Me.butBranch = New DevExpress.XtraEditors.SimpleButton
        Me.ctxtBranchOther = New DevExpress.XtraEditors.TextEdit
        Me.lblBrHead = New DevExpress.XtraEditors.LabelControl
        Me.grConBranch = New DevExpress.XtraGrid.GridControl
        Me.grVwBranch = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.TabClient = New DevExpress.XtraTab.XtraTabPage
        Me.butClient = New DevExpress.XtraEditors.SimpleButton
        Me.ctxtClient = New DevExpress.XtraEditors.TextEdit
        Me.lblclienthead = New DevExpress.XtraEditors.LabelControl
        Me.grConClient = New DevExpress.XtraGrid.GridControl
        Me.grVwClient = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.TabFirm = New DevExpress.XtraTab.XtraTabPage
        Me.butFirm = New DevExpress.XtraEditors.SimpleButton
        Me.ctxtFirm = New DevExpress.XtraEditors.TextEdit
        Me.lblFirmhead = New DevExpress.XtraEditors.LabelControl
        Me.grConFirm = New DevExpress.XtraGrid.GridControl
        Me.grvwFirm = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.TabOther = New DevExpress.XtraTab.XtraTabPage
        Me.grConSearch = New DevExpress.XtraGrid.GridControl
        Me.grvwSearch = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.ErrObj = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GRPAN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GRPAN.SuspendLayout()
        CType(Me.grConList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tabmain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabmain.SuspendLayout()
        Me.TabAcType.SuspendLayout()
        CType(Me.ctxtAcOther.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConAccType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAccType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabZone.SuspendLayout()
        CType(Me.ctxtZoneCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabRegion.SuspendLayout()
        CType(Me.ctxtRegionCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConRegion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwRegion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabBranch.SuspendLayout()
        CType(Me.ctxtBranchOther.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabClient.SuspendLayout()
        CType(Me.ctxtClient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabFirm.SuspendLayout()
        CType(Me.ctxtFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabOther.SuspendLayout()
        CType(Me.grConSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrObj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblStyleController
        '
        Me.lblStyleController.Appearance.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblStyleController.Appearance.Options.UseFont = True
        Me.lblStyleController.Appearance.Options.UseForeColor = True
        Me.lblStyleController.AppearanceDisabled.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceDisabled.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDown.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceDropDown.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.lblStyleController.AppearanceFocused.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceFocused.Options.UseFont = True
        Me.lblStyleController.AppearanceReadOnly.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'txtStyleController
        '
        Me.txtStyleController.Appearance.BackColor = System.Drawing.Color.FloralWhite
        Me.txtStyleController.Appearance.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtStyleController.Appearance.Options.UseBackColor = True
        Me.txtStyleController.Appearance.Options.UseFont = True
        Me.txtStyleController.Appearance.Options.UseForeColor = True
        Me.txtStyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtStyleController.AppearanceDisabled.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.txtStyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.txtStyleController.AppearanceDisabled.Options.UseFont = True
        Me.txtStyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.txtStyleController.AppearanceDropDown.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceDropDown.Options.UseFont = True
        Me.txtStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.txtStyleController.AppearanceFocused.BackColor = System.Drawing.Color.FloralWhite
        Me.txtStyleController.AppearanceFocused.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceFocused.Options.UseBackColor = True
        Me.txtStyleController.AppearanceFocused.Options.UseFont = True
        Me.txtStyleController.AppearanceReadOnly.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'GRPAN
        '
        Me.GRPAN.AppearanceCaption.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GRPAN.AppearanceCaption.Options.UseFont = True
        Me.GRPAN.AppearanceCaption.Options.UseTextOptions = True
        Me.GRPAN.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GRPAN.Controls.Add(Me.lblstatus)
        Me.GRPAN.Controls.Add(Me.grConList)
        Me.GRPAN.GroupStyle = DevExpress.Utils.GroupStyle.Card
        Me.GRPAN.Location = New System.Drawing.Point(12, 191)
        Me.GRPAN.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GRPAN.Name = "grPan* "
        Me.GRPAN.Size = New System.Drawing.Size(809, 143)
        Me.GRPAN.TabIndex = 10
        Me.GRPAN.Text = "grPan* : "
        '
        'lblstatus
        '
        Me.lblstatus.Location = New System.Drawing.Point(123, 87)
        Me.lblstatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblstatus.Name = "lb* "
        Me.lblstatus.Size = New System.Drawing.Size(70, 14)
        Me.lblstatus.StyleController = Me.lblStyleController
        Me.lblstatus.TabIndex = 6
        Me.lblstatus.Text = "lblstatus"
        '
        'grConList
        '
        Me.grConList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConList.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConList.Location = New System.Drawing.Point(0, 19)
        Me.grConList.MainView = Me.grVwList
        Me.grConList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConList.Name = "gr* "
        Me.grConList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConList.Size = New System.Drawing.Size(809, 124)
        Me.grConList.TabIndex = 5
        Me.grConList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwList})
        '
        'grVwList
        '
        Me.grVwList.Appearance.ColumnFilterButton.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwList.Appearance.ColumnFilterButton.Options.UseFont = True
        Me.grVwList.Appearance.Row.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwList.Appearance.Row.Options.UseFont = True
        Me.grVwList.DetailHeight = 284
        Me.grVwList.GridControl = Me.grConList
        Me.grVwList.Name = "grVw= "
        Me.grVwList.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grVwList.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grVwList.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "* "
        Me.RepositoryItemCheckEdit1.Name = "*= "
        '
        'Tabmain
        '
        Me.Tabmain.AppearancePage.Header.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tabmain.AppearancePage.Header.Options.UseFont = True
        Me.Tabmain.Location = New System.Drawing.Point(12, 12)
        Me.Tabmain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Tabmain.Name = "tab* "
        Me.Tabmain.SelectedTabPage = Me.TabAcType
        Me.Tabmain.Size = New System.Drawing.Size(809, 175)
        Me.Tabmain.TabIndex = 0
        Me.Tabmain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabAcType, Me.TabZone, Me.TabRegion, Me.TabBranch, Me.TabClient, Me.TabFirm, Me.TabOther})
        '
        'TabAcType
        '
        Me.TabAcType.Controls.Add(Me.butactype)
        Me.TabAcType.Controls.Add(Me.ctxtAcOther)
        Me.TabAcType.Controls.Add(Me.lblAcOther)
        Me.TabAcType.Controls.Add(Me.grConAccType)
        Me.TabAcType.Margin = New System.Windows.Forms.Padding(0)
        Me.TabAcType.Name = "tabAc* "
        Me.TabAcType.Size = New System.Drawing.Size(803, 148)
        Me.TabAcType.Text = "Acc. Types"
        '
        'butactype
        '
        Me.butactype.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.LD_REFRESH
        Me.butactype.Location = New System.Drawing.Point(720, 152)
        Me.butactype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.butactype.Name = "butAc* "
        Me.butactype.Size = New System.Drawing.Size(80, 31)
        Me.butactype.TabIndex = 11
        Me.butactype.Text = "Search"
        Me.butactype.ToolTip = "Search"
        '
        'ctxtAcOther
        '
        Me.ctxtAcOther.Location = New System.Drawing.Point(62, 158)
        Me.ctxtAcOther.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtAcOther.Name = "ctxtAc* "
        Me.ctxtAcOther.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAcOther.Properties.Tag = "* "
        Me.ctxtAcOther.Size = New System.Drawing.Size(652, 20)
        Me.ctxtAcOther.StyleController = Me.txtStyleController
        Me.ctxtAcOther.TabIndex = 10
        '
        'lblAcOther
        '
        Me.lblAcOther.Location = New System.Drawing.Point(9, 160)
        Me.lblAcOther.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblAcOther.Name = "lbAc* "
        Me.lblAcOther.Size = New System.Drawing.Size(47, 14)
        Me.lblAcOther.StyleController = Me.lblStyleController
        Me.lblAcOther.TabIndex = 7
        Me.lblAcOther.Text = "lblAcOther"
        '
        'grConAccType
        '
        Me.grConAccType.Dock = System.Windows.Forms.DockStyle.Top
        Me.grConAccType.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        GridLevelNode1.RelationName = "lvl* "
        Me.grConAccType.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grConAccType.Location = New System.Drawing.Point(0, 0)
        Me.grConAccType.MainView = Me.grVwAccType
        Me.grConAccType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAccType.Name = "grAc* "
        Me.grConAccType.Size = New System.Drawing.Size(803, 156)
        Me.grConAccType.TabIndex = 0
        Me.grConAccType.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAccType})
        '
        'grVwAccType
        '
        Me.grVwAccType.Appearance.Row.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwAccType.Appearance.Row.Options.UseFont = True
        Me.grVwAccType.DetailHeight = 284
        Me.grVwAccType.GridControl = Me.grConAccType
        Me.grVwAccType.Name = "grVwAc= "
        '
        'TabZone
        '
        Me.TabZone.Controls.Add(Me.butZoneCode)
        Me.TabZone.Controls.Add(Me.ctxtZoneCode)
        Me.TabZone.Controls.Add(Me.lblZoneCode)
        Me.TabZone.Controls.Add(Me.grConZone)
        Me.TabZone.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabZone.Name = "tabZone* "
        Me.TabZone.Size = New System.Drawing.Size(803, 148)
        Me.TabZone.Text = "Zone"
        '
        'butZoneCode
        '
        Me.butZoneCode.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.LD_REFRESH
        Me.butZoneCode.Location = New System.Drawing.Point(705, 149)
        Me.butZoneCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.butZoneCode.Name = "butZone* "
        Me.butZoneCode.Size = New System.Drawing.Size(95, 34)
        Me.butZoneCode.TabIndex = 14
        Me.butZoneCode.Text = "Search"
        Me.butZoneCode.ToolTip = "Search"
        '
        'ctxtZoneCode
        '
        Me.ctxtZoneCode.Location = New System.Drawing.Point(84, 156)
        Me.ctxtZoneCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtZoneCode.Name = "ctxtZone* "
        Me.ctxtZoneCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtZoneCode.Properties.Tag = "* "
        Me.ctxtZoneCode.Size = New System.Drawing.Size(615, 20)
        Me.ctxtZoneCode.StyleController = Me.txtStyleController
        Me.ctxtZoneCode.TabIndex = 13
        '
        'lblZoneCode
        '
        Me.lblZoneCode.Location = New System.Drawing.Point(18, 159)
        Me.lblZoneCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblZoneCode.Name = "lbZone* "
        Me.lblZoneCode.Size = New System.Drawing.Size(53, 14)
        Me.lblZoneCode.StyleController = Me.lblStyleController
        Me.lblZoneCode.TabIndex = 12
        Me.lblZoneCode.Text = "Zone Code"
        '
        'grConZone
        '
        Me.grConZone.Dock = System.Windows.Forms.DockStyle.Top
        Me.grConZone.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        GridLevelNode2.RelationName = "lvl* "
        Me.grConZone.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode2})
        Me.grConZone.Location = New System.Drawing.Point(0, 0)
        Me.grConZone.MainView = Me.grvwZone
        Me.grConZone.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConZone.Name = "grZone* "
        Me.grConZone.Size = New System.Drawing.Size(803, 146)
        Me.grConZone.TabIndex = 1
        Me.grConZone.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwZone})
        '
        'grvwZone
        '
        Me.grvwZone.Appearance.Row.Font = New System.Drawing.Font("lb===", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwZone.Appearance.Row.Options.UseFont = True
        Me.grvwZone.DetailHeight = 284
        Me.grvwZone.GridControl = Me.grConZone
        Me.grvwZone.Name = "grvwZone= "
        '
        'TabRegion
        '
        Me.TabRegion.Controls.Add(Me.butRegionCode)
        Me.TabRegion.Controls.Add(Me.ctxtRegionCode)
        Me.TabRegion.Controls.Add(Me.lblRegioncode)
        Me.TabRegion.Controls.Add(Me.grConRegion)
        Me.TabRegion.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabRegion.Name = "tabReg* "
        Me.TabRegion.Size = New System.Drawing.Size(803, 148)
        Me.TabRegion.Text = "Region"
        '
        'butRegionCode
        '
        Me.butRegionCode.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.LD_REFRESH
        Me.butRegionCode.Location = New System.Drawing.Point(717, 151)
        Me.butRegionCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.butRegionCode.Name = "butReg* "
        Me.butRegionCode.Size = New System.Drawing.Size(83, 31)
        Me.butRegionCode.TabIndex = 17
        Me.butRegionCode.Text = "Search"
        Me.butRegionCode.ToolTip = "Search"
        '
        'ctxtRegionCode
        '
        Me.ctxtRegionCode.Location = New System.Drawing.Point(84, 156)
        Me.ctxtRegionCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtRegionCode.Name = "ctxtReg* "
        Me.ctxtRegionCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRegionCode.Properties.Tag = "* "
        Me.ctxtRegionCode.Size = New System.Drawing.Size(627, 20)
        Me.ctxtRegionCode.StyleController = Me.txtStyleController
        Me.ctxtRegionCode.TabIndex = 16
        '
        'lblRegioncode
        '
        Me.lblRegioncode.Location = New System.Drawing.Point(9, 158)
        Me.lblRegioncode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblRegioncode.Name = "lbRegion* "
        Me.lblRegioncode.Size = New System.Drawing.Size(62, 14)
        Me.lblRegioncode.StyleController = Me.lblStyleController
        Me.lblRegioncode.TabIndex = 15
        Me.lblRegioncode.Text = "Region Code"
        '
        'grConRegion
        '
        Me.grConRegion.Dock = System.Windows.Forms.DockStyle.Top
        Me.grConRegion.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        GridLevelNode3.RelationName = "lvl* "
        Me.grConRegion.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode3})
        Me.grConRegion.Location = New System.Drawing.Point(0, 0)
        Me.grConRegion.MainView = Me.grvwRegion
        Me.grConRegion.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConRegion.Name = "grReg* "
        Me.grConRegion.Size = New System.Drawing.Size(803, 146)
        Me.grConRegion.TabIndex = 2
        Me.grConRegion.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwRegion})
        '
        'grvwRegion
        '
        Me.grvwRegion.DetailHeight = 284
        Me.grvwRegion.GridControl = Me.grConRegion
        Me.grvwRegion.Name = "grvwRegion= "
        '
        'TabBranch
        '
        Me.TabBranch.Controls.Add(Me.butBranch)
        Me.TabBranch.Controls.Add(Me.ctxtBranchOther)
        Me.TabBranch.Controls.Add(Me.lblBrHead)
        Me.TabBranch.Controls.Add(Me.grConBranch)
        Me.TabBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabBranch.Name = "tabBranch* "
        Me.TabBranch.Size = New System.Drawing.Size(803, 148)
        Me.TabBranch.Text = "Branch"
        '
        'butBranch
        '
        Me.butBranch.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.LD_REFRESH
        Me.butBranch.Location = New System.Drawing.Point(725, 150)
        Me.butBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.butBranch.Name = "butBranch* "
        Me.butBranch.Size = New System.Drawing.Size(75, 33)
        Me.butBranch.TabIndex = 17
        Me.butBranch.Text = "Search"
        '
        'ctxtBranchOther
        '
        Me.ctxtBranchOther.Location = New System.Drawing.Point(85, 155)
        Me.ctxtBranchOther.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtBranchOther.Name = "ctxtBranch* "
        Me.ctxtBranchOther.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchOther.Size = New System.Drawing.Size(634, 20)
        Me.ctxtBranchOther.StyleController = Me.txtStyleController
        Me.ctxtBranchOther.TabIndex = 16
        '
        'lblBrHead
        '
        Me.lblBrHead.Location = New System.Drawing.Point(11, 157)
        Me.lblBrHead.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblBrHead.Name = "lbBranch* "
        Me.lblBrHead.Size = New System.Drawing.Size(64, 14)
        Me.lblBrHead.StyleController = Me.lblStyleController
        Me.lblBrHead.TabIndex = 15
        Me.lblBrHead.Text = "Branch Name"
        '
        'grConBranch
        '
        Me.grConBranch.Dock = System.Windows.Forms.DockStyle.Top
        Me.grConBranch.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConBranch.Location = New System.Drawing.Point(0, 0)
        Me.grConBranch.MainView = Me.grVwBranch
        Me.grConBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConBranch.Name = "grBranch* "
        Me.grConBranch.Size = New System.Drawing.Size(803, 146)
        Me.grConBranch.TabIndex = 0
        Me.grConBranch.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwBranch})
        '
        'grVwBranch
        '
        Me.grVwBranch.DetailHeight = 284
        Me.grVwBranch.GridControl = Me.grConBranch
        Me.grVwBranch.Name = "grVwBranch= "
        '
        'TabClient
        '
        Me.TabClient.Controls.Add(Me.butClient)
        Me.TabClient.Controls.Add(Me.ctxtClient)
        Me.TabClient.Controls.Add(Me.lblclienthead)
        Me.TabClient.Controls.Add(Me.grConClient)
        Me.TabClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabClient.Name = "tabClient* "
        Me.TabClient.Size = New System.Drawing.Size(803, 148)
        Me.TabClient.Text = "Client"
        '
        'butClient
        '
        Me.butClient.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.LD_REFRESH
        Me.butClient.Location = New System.Drawing.Point(714, 151)
        Me.butClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.butClient.Name = "butClient* "
        Me.butClient.Size = New System.Drawing.Size(82, 30)
        Me.butClient.TabIndex = 17
        Me.butClient.Text = "Search"
        '
        'ctxtClient
        '
        Me.ctxtClient.Location = New System.Drawing.Point(83, 154)
        Me.ctxtClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtClient.Name = "ctxtClient* "
        Me.ctxtClient.Size = New System.Drawing.Size(622, 20)
        Me.ctxtClient.StyleController = Me.txtStyleController
        Me.ctxtClient.TabIndex = 16
        '
        'lblclienthead
        '
        Me.lblclienthead.Location = New System.Drawing.Point(13, 157)
        Me.lblclienthead.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblclienthead.Name = "lblClient* "
        Me.lblclienthead.Size = New System.Drawing.Size(58, 14)
        Me.lblclienthead.StyleController = Me.lblStyleController
        Me.lblclienthead.TabIndex = 15
        Me.lblclienthead.Text = "Client Name"
        '
        'grConClient
        '
        Me.grConClient.Dock = System.Windows.Forms.DockStyle.Top
        Me.grConClient.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConClient.Location = New System.Drawing.Point(0, 0)
        Me.grConClient.MainView = Me.grVwClient
        Me.grConClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConClient.Name = "grClient* "
        Me.grConClient.Size = New System.Drawing.Size(803, 146)
        Me.grConClient.TabIndex = 0
        Me.grConClient.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwClient})
        '
        'grVwClient
        '
        Me.grVwClient.DetailHeight = 284
        Me.grVwClient.GridControl = Me.grConClient
        Me.grVwClient.Name = "grVwClient= "
        '
        'TabFirm
        '
        Me.TabFirm.Controls.Add(Me.butFirm)
        Me.TabFirm.Controls.Add(Me.ctxtFirm)
        Me.TabFirm.Controls.Add(Me.lblFirmhead)
        Me.TabFirm.Controls.Add(Me.grConFirm)
        Me.TabFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabFirm.Name = "tabFirm* "
        Me.TabFirm.Size = New System.Drawing.Size(803, 148)
        Me.TabFirm.Text = "Firm"
        '
        'butFirm
        '
        Me.butFirm.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.LD_REFRESH
        Me.butFirm.Location = New System.Drawing.Point(710, 154)
        Me.butFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.butFirm.Name = "butFirm* "
        Me.butFirm.Size = New System.Drawing.Size(85, 29)
        Me.butFirm.TabIndex = 20
        Me.butFirm.Text = "Search"
        '
        'ctxtFirm
        '
        Me.ctxtFirm.Location = New System.Drawing.Point(77, 157)
        Me.ctxtFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtFirm.Name = "ctxtFirm* "
        Me.ctxtFirm.Size = New System.Drawing.Size(623, 20)
        Me.ctxtFirm.StyleController = Me.txtStyleController
        Me.ctxtFirm.TabIndex = 19
        '
        'lblFirmhead
        '
        Me.lblFirmhead.Location = New System.Drawing.Point(12, 159)
        Me.lblFirmhead.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblFirmhead.Name = "lblFirm* "
        Me.lblFirmhead.Size = New System.Drawing.Size(50, 14)
        Me.lblFirmhead.StyleController = Me.lblStyleController
        Me.lblFirmhead.TabIndex = 18
        Me.lblFirmhead.Text = "Firm Name"
        '
        'grConFirm
        '
        Me.grConFirm.Dock = System.Windows.Forms.DockStyle.Top
        Me.grConFirm.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirm.Location = New System.Drawing.Point(0, 0)
        Me.grConFirm.MainView = Me.grvwFirm
        Me.grConFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirm.Name = "gr* "
        Me.grConFirm.Size = New System.Drawing.Size(803, 150)
        Me.grConFirm.TabIndex = 1
        Me.grConFirm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFirm})
        '
        'grvwFirm
        '
        Me.grvwFirm.DetailHeight = 284
        Me.grvwFirm.GridControl = Me.grConFirm
        Me.grvwFirm.Name = "grVwFirm= "
        '
        'TabOther
        '
        Me.TabOther.Controls.Add(Me.grConSearch)
        Me.TabOther.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabOther.Name = "tabOth* "
        Me.TabOther.Size = New System.Drawing.Size(803, 148)
        Me.TabOther.Text = "Other"
        '
        'grConSearch
        '
        Me.grConSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.grConSearch.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSearch.Location = New System.Drawing.Point(0, 0)
        Me.grConSearch.MainView = Me.grvwSearch
        Me.grConSearch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSearch.Name = "gr* "
        Me.grConSearch.Size = New System.Drawing.Size(803, 176)
        Me.grConSearch.TabIndex = 2
        Me.grConSearch.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSearch})
        '
        'grvwSearch
        '
        Me.grvwSearch.DetailHeight = 284
        Me.grvwSearch.GridControl = Me.grConSearch
        Me.grvwSearch.Name = "grVw= "
        '
        'ErrObj
        '
        Me.ErrObj.ContainerControl = Me
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.GRPAN)
        Me.LayoutControl1.Controls.Add(Me.Tabmain)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "layoutControl1* "
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(833, 375)
        Me.LayoutControl1.TabIndex = 15
        Me.LayoutControl1.Text = "layoutControl1* "
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.EmptySpaceItem1})
        Me.Root.Name = "Root* "
        Me.Root.Size = New System.Drawing.Size(833, 375)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.Tabmain
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "lciTab* "
        Me.LayoutControlItem1.Size = New System.Drawing.Size(813, 179)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.GRPAN
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 179)
        Me.LayoutControlItem2.Name = "lciGrPan* "
        Me.LayoutControlItem2.Size = New System.Drawing.Size(813, 147)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 326)
        Me.EmptySpaceItem1.Name = "empEmp* "
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(813, 29)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'usrRptComFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "usrRptComFilter* "
        Me.Size = New System.Drawing.Size(833, 375)
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GRPAN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GRPAN.ResumeLayout(False)
        Me.GRPAN.PerformLayout()
        CType(Me.grConList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tabmain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabmain.ResumeLayout(False)
        Me.TabAcType.ResumeLayout(False)
        Me.TabAcType.PerformLayout()
        CType(Me.ctxtAcOther.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConAccType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAccType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabZone.ResumeLayout(False)
        Me.TabZone.PerformLayout()
        CType(Me.ctxtZoneCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabRegion.ResumeLayout(False)
        Me.TabRegion.PerformLayout()
        CType(Me.ctxtRegionCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConRegion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwRegion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabBranch.ResumeLayout(False)
        Me.TabBranch.PerformLayout()
        CType(Me.ctxtBranchOther.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConBranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwBranch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabClient.ResumeLayout(False)
        Me.TabClient.PerformLayout()
        CType(Me.ctxtClient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabFirm.ResumeLayout(False)
        Me.TabFirm.PerformLayout()
        CType(Me.ctxtFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFirm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabOther.ResumeLayout(False)
        CType(Me.grConSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrObj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
