Partial Class UCEContDietSegRequest
    Inherits UCRequestModuleBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCEContDietSegRequest))
        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.grconCommodityDet = New DevExpress.XtraGrid.GridControl()
        Me.grvwCommodityDet = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colCommFlag = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkcommflag = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colCommExchange = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCommItem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepLookupCommItem = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.ddpnetworthdate = New DevExpress.XtraEditors.DateEdit()
        Me.lecurdealercode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lecurrmcode = New DevExpress.XtraEditors.LookUpEdit()
        Me.leAnnualIncome = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtNetworth = New DevExpress.XtraEditors.TextEdit()
        Me.cboUccService = New DevExpress.XtraEditors.LookUpEdit()
        Me.grConSegment = New DevExpress.XtraGrid.GridControl()
        Me.grVwSegment = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colFlag = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkFlag = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colExch = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSegActivated = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repLookUpSegment = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.chkIbtWebPort = New DevExpress.XtraEditors.CheckEdit()
        Me.chkIbtMobCl = New DevExpress.XtraEditors.CheckEdit()
        Me.chkIbtTabCl = New DevExpress.XtraEditors.CheckEdit()
        Me.chkIBtDietCl = New DevExpress.XtraEditors.CheckEdit()
        Me.chkEConfirm = New DevExpress.XtraEditors.CheckEdit()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.TabbedControlGroup3 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.TabbedControlGroup4 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedControlGroup7 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.TabbedControlGroup2 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedControlGroup5 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.cboCommCategory = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grconCommodityDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwCommodityDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkcommflag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepLookupCommItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpnetworthdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpnetworthdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecurdealercode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecurrmcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAnnualIncome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNetworth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboUccService.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConSegment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwSegment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFlag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repLookUpSegment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIbtWebPort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIbtMobCl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIbtTabCl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIBtDietCl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEConfirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCommCategory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.LayoutControl1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlTop.Name = StringDecoder.Decode(1281870)
        Me.pnlTop.Size = New System.Drawing.Size(639, 427)
        Me.pnlTop.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cboCommCategory)
        Me.LayoutControl1.Controls.Add(Me.grconCommodityDet)
        Me.LayoutControl1.Controls.Add(Me.ddpnetworthdate)
        Me.LayoutControl1.Controls.Add(Me.lecurdealercode)
        Me.LayoutControl1.Controls.Add(Me.lecurrmcode)
        Me.LayoutControl1.Controls.Add(Me.leAnnualIncome)
        Me.LayoutControl1.Controls.Add(Me.ctxtNetworth)
        Me.LayoutControl1.Controls.Add(Me.cboUccService)
        Me.LayoutControl1.Controls.Add(Me.grConSegment)
        Me.LayoutControl1.Controls.Add(Me.chkIbtWebPort)
        Me.LayoutControl1.Controls.Add(Me.chkIbtMobCl)
        Me.LayoutControl1.Controls.Add(Me.chkIbtTabCl)
        Me.LayoutControl1.Controls.Add(Me.chkIBtDietCl)
        Me.LayoutControl1.Controls.Add(Me.chkEConfirm)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Images = Me.imageCollection1
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = StringDecoder.Decode(1238601)
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(965, 100, 250, 350)
        Me.LayoutControl1.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(635, 423)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = StringDecoder.Decode(1238601)
        '
        'grconCommodityDet
        '
        Me.grconCommodityDet.Location = New System.Drawing.Point(369, 342)
        Me.grconCommodityDet.MainView = Me.grvwCommodityDet
        Me.grconCommodityDet.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconCommodityDet.Name = StringDecoder.Decode(1294371)
        Me.grconCommodityDet.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.chkcommflag, Me.RepLookupCommItem})
        Me.grconCommodityDet.Size = New System.Drawing.Size(257, 72)
        Me.grconCommodityDet.TabIndex = 14
        Me.grconCommodityDet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwCommodityDet})
        '
        'grvwCommodityDet
        '
        Me.grvwCommodityDet.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCommFlag, Me.colCommExchange, Me.colCommItem})
        Me.grvwCommodityDet.GridControl = Me.grconCommodityDet
        Me.grvwCommodityDet.Name = StringDecoder.Decode(1294406)
        Me.grvwCommodityDet.OptionsView.ColumnAutoWidth = False
        Me.grvwCommodityDet.OptionsView.ShowGroupPanel = False
        '
        'colCommFlag
        '
        Me.colCommFlag.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colCommFlag.AppearanceHeader.Options.UseFont = True
        Me.colCommFlag.AppearanceHeader.Options.UseTextOptions = True
        Me.colCommFlag.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCommFlag.Caption = StringDecoder.Decode(1294439)
        Me.colCommFlag.ColumnEdit = Me.chkcommflag
        Me.colCommFlag.FieldName = StringDecoder.Decode(1294448)
        Me.colCommFlag.Name = StringDecoder.Decode(1294465)
        Me.colCommFlag.Visible = True
        Me.colCommFlag.VisibleIndex = 0
        '
        'chkcommflag
        '
        Me.chkcommflag.AutoHeight = False
        Me.chkcommflag.Name = StringDecoder.Decode(1294488)
        Me.chkcommflag.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkcommflag.ValueChecked = StringDecoder.Decode(38015)
        Me.chkcommflag.ValueGrayed = ""
        Me.chkcommflag.ValueUnchecked = StringDecoder.Decode(38878)
        '
        'colCommExchange
        '
        Me.colCommExchange.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colCommExchange.AppearanceHeader.Options.UseFont = True
        Me.colCommExchange.AppearanceHeader.Options.UseTextOptions = True
        Me.colCommExchange.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCommExchange.Caption = StringDecoder.Decode(1101068)
        Me.colCommExchange.FieldName = StringDecoder.Decode(1294511)
        Me.colCommExchange.Name = StringDecoder.Decode(1294536)
        Me.colCommExchange.Visible = True
        Me.colCommExchange.VisibleIndex = 1
        '
        'colCommItem
        '
        Me.colCommItem.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colCommItem.AppearanceHeader.Options.UseFont = True
        Me.colCommItem.AppearanceHeader.Options.UseTextOptions = True
        Me.colCommItem.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCommItem.Caption = StringDecoder.Decode(1294567)
        Me.colCommItem.FieldName = StringDecoder.Decode(1294596)
        Me.colCommItem.Name = StringDecoder.Decode(1294623)
        Me.colCommItem.Visible = True
        Me.colCommItem.VisibleIndex = 2
        Me.colCommItem.Width = 122
        '
        'RepLookupCommItem
        '
        Me.RepLookupCommItem.AutoHeight = False
        Me.RepLookupCommItem.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepLookupCommItem.Name = StringDecoder.Decode(1294646)
        '
        'ddpnetworthdate
        '
        Me.ddpnetworthdate.EditValue = Nothing
        Me.ddpnetworthdate.Location = New System.Drawing.Point(455, 218)
        Me.ddpnetworthdate.Name = StringDecoder.Decode(1294681)
        Me.ddpnetworthdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpnetworthdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpnetworthdate.Size = New System.Drawing.Size(164, 20)
        Me.ddpnetworthdate.StyleController = Me.LayoutControl1
        Me.ddpnetworthdate.TabIndex = 9
        '
        'lecurdealercode
        '
        Me.lecurdealercode.Location = New System.Drawing.Point(455, 242)
        Me.lecurdealercode.Name = StringDecoder.Decode(1294712)
        Me.lecurdealercode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecurdealercode.Properties.NullText = ""
        Me.lecurdealercode.Size = New System.Drawing.Size(164, 20)
        Me.lecurdealercode.StyleController = Me.LayoutControl1
        Me.lecurdealercode.TabIndex = 11
        '
        'lecurrmcode
        '
        Me.lecurrmcode.Location = New System.Drawing.Point(151, 242)
        Me.lecurrmcode.Name = StringDecoder.Decode(1294743)
        Me.lecurrmcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecurrmcode.Properties.NullText = ""
        Me.lecurrmcode.Size = New System.Drawing.Size(165, 20)
        Me.lecurrmcode.StyleController = Me.LayoutControl1
        Me.lecurrmcode.TabIndex = 10
        '
        'leAnnualIncome
        '
        Me.leAnnualIncome.Location = New System.Drawing.Point(151, 194)
        Me.leAnnualIncome.Name = StringDecoder.Decode(1294766)
        Me.leAnnualIncome.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAnnualIncome.Properties.NullText = ""
        Me.leAnnualIncome.Size = New System.Drawing.Size(468, 20)
        Me.leAnnualIncome.StyleController = Me.LayoutControl1
        Me.leAnnualIncome.TabIndex = 7
        '
        'ctxtNetworth
        '
        Me.ctxtNetworth.Location = New System.Drawing.Point(151, 218)
        Me.ctxtNetworth.Name = StringDecoder.Decode(1294795)
        Me.ctxtNetworth.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNetworth.Properties.MaxLength = 14
        Me.ctxtNetworth.Properties.Tag = ""
        Me.ctxtNetworth.Size = New System.Drawing.Size(165, 20)
        Me.ctxtNetworth.StyleController = Me.LayoutControl1
        Me.ctxtNetworth.TabIndex = 8
        '
        'cboUccService
        '
        Me.cboUccService.Location = New System.Drawing.Point(458, 32)
        Me.cboUccService.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboUccService.Name = StringDecoder.Decode(1294820)
        Me.cboUccService.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.cboUccService.Properties.Appearance.Options.UseFont = True
        Me.cboUccService.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboUccService.Properties.NullText = ""
        Me.cboUccService.Size = New System.Drawing.Size(170, 20)
        Me.cboUccService.StyleController = Me.LayoutControl1
        Me.cboUccService.TabIndex = 2
        '
        'grConSegment
        '
        Me.grConSegment.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSegment.Location = New System.Drawing.Point(9, 308)
        Me.grConSegment.MainView = Me.grVwSegment
        Me.grConSegment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSegment.Name = StringDecoder.Decode(1294847)
        Me.grConSegment.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.chkFlag, Me.repLookUpSegment})
        Me.grConSegment.Size = New System.Drawing.Size(346, 106)
        Me.grConSegment.TabIndex = 12
        Me.grConSegment.Tag = StringDecoder.Decode(1233733)
        Me.grConSegment.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwSegment})
        '
        'grVwSegment
        '
        Me.grVwSegment.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colFlag, Me.colExch, Me.colSegActivated})
        Me.grVwSegment.GridControl = Me.grConSegment
        Me.grVwSegment.Name = StringDecoder.Decode(1294872)
        Me.grVwSegment.OptionsView.ColumnAutoWidth = False
        Me.grVwSegment.OptionsView.ShowGroupPanel = False
        '
        'colFlag
        '
        Me.colFlag.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colFlag.AppearanceHeader.Options.UseFont = True
        Me.colFlag.AppearanceHeader.Options.UseTextOptions = True
        Me.colFlag.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFlag.Caption = StringDecoder.Decode(1294439)
        Me.colFlag.ColumnEdit = Me.chkFlag
        Me.colFlag.FieldName = StringDecoder.Decode(1294439)
        Me.colFlag.Name = StringDecoder.Decode(1294895)
        Me.colFlag.Visible = True
        Me.colFlag.VisibleIndex = 0
        '
        'chkFlag
        '
        Me.chkFlag.AutoHeight = False
        Me.chkFlag.Caption = StringDecoder.Decode(1261758)
        Me.chkFlag.Name = StringDecoder.Decode(1294910)
        Me.chkFlag.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkFlag.ValueChecked = StringDecoder.Decode(38015)
        Me.chkFlag.ValueGrayed = ""
        Me.chkFlag.ValueUnchecked = StringDecoder.Decode(38878)
        '
        'colExch
        '
        Me.colExch.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colExch.AppearanceHeader.Options.UseFont = True
        Me.colExch.AppearanceHeader.Options.UseTextOptions = True
        Me.colExch.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colExch.Caption = StringDecoder.Decode(1101068)
        Me.colExch.FieldName = StringDecoder.Decode(1101068)
        Me.colExch.Name = StringDecoder.Decode(1294925)
        Me.colExch.Visible = True
        Me.colExch.VisibleIndex = 1
        Me.colExch.Width = 150
        '
        'colSegActivated
        '
        Me.colSegActivated.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSegActivated.AppearanceHeader.Options.UseFont = True
        Me.colSegActivated.AppearanceHeader.Options.UseTextOptions = True
        Me.colSegActivated.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSegActivated.Caption = StringDecoder.Decode(1294940)
        Me.colSegActivated.FieldName = StringDecoder.Decode(1294975)
        Me.colSegActivated.Name = StringDecoder.Decode(1295000)
        Me.colSegActivated.Visible = True
        Me.colSegActivated.VisibleIndex = 2
        Me.colSegActivated.Width = 291
        '
        'repLookUpSegment
        '
        Me.repLookUpSegment.AutoHeight = False
        Me.repLookUpSegment.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repLookUpSegment.Name = StringDecoder.Decode(1295031)
        '
        'chkIbtWebPort
        '
        Me.chkIbtWebPort.Location = New System.Drawing.Point(244, 101)
        Me.chkIbtWebPort.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkIbtWebPort.Name = StringDecoder.Decode(1295064)
        Me.chkIbtWebPort.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkIbtWebPort.Properties.Appearance.Options.UseFont = True
        Me.chkIbtWebPort.Properties.Caption = StringDecoder.Decode(1295091)
        Me.chkIbtWebPort.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkIbtWebPort.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkIbtWebPort.Properties.ValueChecked = CShort(1)
        Me.chkIbtWebPort.Properties.ValueGrayed = CShort(0)
        Me.chkIbtWebPort.Properties.ValueUnchecked = CShort(0)
        Me.chkIbtWebPort.Size = New System.Drawing.Size(140, 19)
        Me.chkIbtWebPort.StyleController = Me.LayoutControl1
        Me.chkIbtWebPort.TabIndex = 4
        Me.chkIbtWebPort.Tag = StringDecoder.Decode(1260584)
        '
        'chkIbtMobCl
        '
        Me.chkIbtMobCl.Location = New System.Drawing.Point(38, 124)
        Me.chkIbtMobCl.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkIbtMobCl.Name = StringDecoder.Decode(1295134)
        Me.chkIbtMobCl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkIbtMobCl.Properties.Appearance.Options.UseFont = True
        Me.chkIbtMobCl.Properties.Caption = StringDecoder.Decode(1295157)
        Me.chkIbtMobCl.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkIbtMobCl.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkIbtMobCl.Properties.ValueChecked = CShort(1)
        Me.chkIbtMobCl.Properties.ValueGrayed = CShort(0)
        Me.chkIbtMobCl.Properties.ValueUnchecked = CShort(0)
        Me.chkIbtMobCl.Size = New System.Drawing.Size(163, 19)
        Me.chkIbtMobCl.StyleController = Me.LayoutControl1
        Me.chkIbtMobCl.TabIndex = 5
        Me.chkIbtMobCl.Tag = StringDecoder.Decode(1260584)
        '
        'chkIbtTabCl
        '
        Me.chkIbtTabCl.Location = New System.Drawing.Point(244, 124)
        Me.chkIbtTabCl.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkIbtTabCl.Name = StringDecoder.Decode(1295186)
        Me.chkIbtTabCl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkIbtTabCl.Properties.Appearance.Options.UseFont = True
        Me.chkIbtTabCl.Properties.Caption = StringDecoder.Decode(1295209)
        Me.chkIbtTabCl.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkIbtTabCl.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkIbtTabCl.Properties.ValueChecked = CShort(1)
        Me.chkIbtTabCl.Properties.ValueGrayed = CShort(0)
        Me.chkIbtTabCl.Properties.ValueUnchecked = CShort(0)
        Me.chkIbtTabCl.Size = New System.Drawing.Size(140, 19)
        Me.chkIbtTabCl.StyleController = Me.LayoutControl1
        Me.chkIbtTabCl.TabIndex = 6
        Me.chkIbtTabCl.Tag = StringDecoder.Decode(1260584)
        '
        'chkIBtDietCl
        '
        Me.chkIBtDietCl.Location = New System.Drawing.Point(38, 101)
        Me.chkIBtDietCl.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkIBtDietCl.Name = StringDecoder.Decode(1295238)
        Me.chkIBtDietCl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkIBtDietCl.Properties.Appearance.Options.UseFont = True
        Me.chkIBtDietCl.Properties.Caption = StringDecoder.Decode(1295263)
        Me.chkIBtDietCl.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkIBtDietCl.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkIBtDietCl.Properties.ValueChecked = CShort(1)
        Me.chkIBtDietCl.Properties.ValueGrayed = CShort(0)
        Me.chkIBtDietCl.Properties.ValueUnchecked = CShort(0)
        Me.chkIBtDietCl.Size = New System.Drawing.Size(163, 19)
        Me.chkIBtDietCl.StyleController = Me.LayoutControl1
        Me.chkIBtDietCl.TabIndex = 3
        Me.chkIBtDietCl.Tag = StringDecoder.Decode(1260584)
        '
        'chkEConfirm
        '
        Me.chkEConfirm.Location = New System.Drawing.Point(31, 34)
        Me.chkEConfirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkEConfirm.Name = StringDecoder.Decode(1295298)
        Me.chkEConfirm.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkEConfirm.Properties.Appearance.Options.UseFont = True
        Me.chkEConfirm.Properties.Caption = StringDecoder.Decode(1295321)
        Me.chkEConfirm.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEConfirm.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkEConfirm.Properties.ValueChecked = CShort(1)
        Me.chkEConfirm.Properties.ValueGrayed = CShort(0)
        Me.chkEConfirm.Properties.ValueUnchecked = CShort(0)
        Me.chkEConfirm.Size = New System.Drawing.Size(169, 19)
        Me.chkEConfirm.StyleController = Me.LayoutControl1
        Me.chkEConfirm.TabIndex = 0
        Me.chkEConfirm.Tag = StringDecoder.Decode(1260551)
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject(StringDecoder.Decode(1239122)), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "show_preview_32x32.png")
        Me.imageCollection1.InsertGalleryImage("showpreview_32x32.png", "images/miscellaneous/showpreview_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/miscellaneous/showpreview_32x32.png"), 6)
        Me.imageCollection1.Images.SetKeyName(6, "showpreview_32x32.png")
        Me.imageCollection1.InsertGalleryImage("tables_32x32.png", "images/grid/tables_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/grid/tables_32x32.png"), 7)
        Me.imageCollection1.Images.SetKeyName(7, "tables_32x32.png")
        Me.imageCollection1.InsertGalleryImage("viewinskin_32x32.png", "images/image/viewinskin_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/image/viewinskin_32x32.png"), 8)
        Me.imageCollection1.Images.SetKeyName(8, "viewinskin_32x32.png")
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderDisabled.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderHotTracked.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderHotTracked.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.PageClient.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup1.AppearanceTabPage.PageClient.Options.UseFont = True
        Me.LayoutControlGroup1.CustomizationFormText = StringDecoder.Decode(1239214)
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup1, Me.TabbedControlGroup3, Me.SimpleSeparator1, Me.TabbedControlGroup4, Me.TabbedControlGroup7, Me.TabbedControlGroup2, Me.TabbedControlGroup5})
        Me.LayoutControlGroup1.Name = StringDecoder.Decode(1239214)
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(635, 423)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.TabbedControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.TabbedControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderDisabled.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderHotTracked.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderHotTracked.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.PageClient.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.TabbedControlGroup1.AppearanceTabPage.PageClient.Options.UseFont = True
        Me.TabbedControlGroup1.CustomizationFormText = StringDecoder.Decode(1240096)
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup1.Name = StringDecoder.Decode(1240096)
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup2
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(316, 58)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup2.CaptionImageOptions.Image = CType(resources.GetObject(StringDecoder.Decode(1245365)), System.Drawing.Image)
        Me.LayoutControlGroup2.CaptionImageOptions.ImageIndex = 2
        Me.LayoutControlGroup2.CustomizationFormText = StringDecoder.Decode(1295678)
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem1, Me.EmptySpaceItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = StringDecoder.Decode(1239313)
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(306, 23)
        Me.LayoutControlGroup2.Text = StringDecoder.Decode(1295678)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkEConfirm
        Me.LayoutControlItem1.CustomizationFormText = StringDecoder.Decode(1239445)
        Me.LayoutControlItem1.Location = New System.Drawing.Point(22, 0)
        Me.LayoutControlItem1.Name = StringDecoder.Decode(1239445)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(173, 23)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = StringDecoder.Decode(1240656)
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(195, 0)
        Me.EmptySpaceItem1.Name = StringDecoder.Decode(1240656)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(111, 23)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = StringDecoder.Decode(1240774)
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem2.Name = StringDecoder.Decode(1240774)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(22, 23)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'TabbedControlGroup3
        '
        Me.TabbedControlGroup3.CustomizationFormText = StringDecoder.Decode(1281515)
        Me.TabbedControlGroup3.Location = New System.Drawing.Point(316, 0)
        Me.TabbedControlGroup3.Name = StringDecoder.Decode(1281515)
        Me.TabbedControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.TabbedControlGroup3.SelectedTabPage = Me.LayoutControlGroup4
        Me.TabbedControlGroup3.SelectedTabPageIndex = 0
        Me.TabbedControlGroup3.Size = New System.Drawing.Size(315, 58)
        Me.TabbedControlGroup3.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4})
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderDisabled.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderHotTracked.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderHotTracked.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceTabPage.PageClient.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup4.AppearanceTabPage.PageClient.Options.UseFont = True
        Me.LayoutControlGroup4.CaptionImageOptions.Image = CType(resources.GetObject(StringDecoder.Decode(1283003)), System.Drawing.Image)
        Me.LayoutControlGroup4.CaptionImageOptions.ImageIndex = 6
        Me.LayoutControlGroup4.CustomizationFormText = StringDecoder.Decode(1295751)
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = StringDecoder.Decode(1283119)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(309, 27)
        Me.LayoutControlGroup4.Text = StringDecoder.Decode(1295751)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.cboUccService
        Me.LayoutControlItem6.CustomizationFormText = StringDecoder.Decode(1295782)
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = StringDecoder.Decode(1239681)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(309, 27)
        Me.LayoutControlItem6.Text = StringDecoder.Decode(1295853)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(132, 14)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = StringDecoder.Decode(1252443)
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 58)
        Me.SimpleSeparator1.Name = StringDecoder.Decode(1252443)
        Me.SimpleSeparator1.Size = New System.Drawing.Size(631, 2)
        '
        'TabbedControlGroup4
        '
        Me.TabbedControlGroup4.CustomizationFormText = StringDecoder.Decode(1295910)
        Me.TabbedControlGroup4.Location = New System.Drawing.Point(0, 274)
        Me.TabbedControlGroup4.Name = StringDecoder.Decode(1295910)
        Me.TabbedControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup4.SelectedTabPage = Me.LayoutControlGroup5
        Me.TabbedControlGroup4.SelectedTabPageIndex = 0
        Me.TabbedControlGroup4.Size = New System.Drawing.Size(360, 145)
        Me.TabbedControlGroup4.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5})
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup5.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup5.CaptionImageOptions.Image = CType(resources.GetObject(StringDecoder.Decode(1281061)), System.Drawing.Image)
        Me.LayoutControlGroup5.CaptionImageOptions.ImageIndex = 4
        Me.LayoutControlGroup5.CustomizationFormText = StringDecoder.Decode(1295949)
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = StringDecoder.Decode(1281173)
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(350, 110)
        Me.LayoutControlGroup5.Text = StringDecoder.Decode(1295949)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.grConSegment
        Me.LayoutControlItem7.CustomizationFormText = StringDecoder.Decode(1239747)
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = StringDecoder.Decode(1239747)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(350, 110)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'TabbedControlGroup7
        '
        Me.TabbedControlGroup7.CustomizationFormText = StringDecoder.Decode(1295986)
        Me.TabbedControlGroup7.Location = New System.Drawing.Point(0, 60)
        Me.TabbedControlGroup7.Name = StringDecoder.Decode(1295986)
        Me.TabbedControlGroup7.SelectedTabPage = Me.LayoutControlGroup3
        Me.TabbedControlGroup7.SelectedTabPageIndex = 0
        Me.TabbedControlGroup7.Size = New System.Drawing.Size(631, 95)
        Me.TabbedControlGroup7.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderDisabled.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderHotTracked.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderHotTracked.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.PageClient.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup3.AppearanceTabPage.PageClient.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImageOptions.Image = CType(resources.GetObject(StringDecoder.Decode(1296025)), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 7
        Me.LayoutControlGroup3.CustomizationFormText = StringDecoder.Decode(1296116)
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.EmptySpaceItem5, Me.EmptySpaceItem6, Me.EmptySpaceItem9, Me.EmptySpaceItem10})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = StringDecoder.Decode(1240243)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(607, 46)
        Me.LayoutControlGroup3.Text = StringDecoder.Decode(1296116)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkIBtDietCl
        Me.LayoutControlItem2.CustomizationFormText = StringDecoder.Decode(1239408)
        Me.LayoutControlItem2.Location = New System.Drawing.Point(22, 0)
        Me.LayoutControlItem2.Name = StringDecoder.Decode(1239408)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(167, 23)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkIbtMobCl
        Me.LayoutControlItem4.CustomizationFormText = StringDecoder.Decode(1239809)
        Me.LayoutControlItem4.Location = New System.Drawing.Point(22, 23)
        Me.LayoutControlItem4.Name = StringDecoder.Decode(1239809)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(167, 23)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkIbtWebPort
        Me.LayoutControlItem3.CustomizationFormText = StringDecoder.Decode(1239482)
        Me.LayoutControlItem3.Location = New System.Drawing.Point(228, 0)
        Me.LayoutControlItem3.Name = StringDecoder.Decode(1239482)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(144, 23)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.chkIbtTabCl
        Me.LayoutControlItem5.CustomizationFormText = StringDecoder.Decode(1239869)
        Me.LayoutControlItem5.Location = New System.Drawing.Point(228, 23)
        Me.LayoutControlItem5.Name = StringDecoder.Decode(1239869)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(144, 23)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = StringDecoder.Decode(1240805)
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem3.Name = StringDecoder.Decode(1240805)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(22, 23)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = StringDecoder.Decode(1240836)
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 23)
        Me.EmptySpaceItem4.Name = StringDecoder.Decode(1240836)
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(22, 23)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = StringDecoder.Decode(1240867)
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(189, 0)
        Me.EmptySpaceItem5.Name = StringDecoder.Decode(1240867)
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(39, 23)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = StringDecoder.Decode(1240898)
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(189, 23)
        Me.EmptySpaceItem6.Name = StringDecoder.Decode(1240898)
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(39, 23)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.CustomizationFormText = StringDecoder.Decode(1296163)
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(372, 0)
        Me.EmptySpaceItem9.Name = StringDecoder.Decode(1296163)
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(235, 23)
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.AllowHotTrack = False
        Me.EmptySpaceItem10.CustomizationFormText = StringDecoder.Decode(1296194)
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(372, 23)
        Me.EmptySpaceItem10.Name = StringDecoder.Decode(1296194)
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(235, 23)
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'TabbedControlGroup2
        '
        Me.TabbedControlGroup2.CustomizationFormText = StringDecoder.Decode(1239223)
        Me.TabbedControlGroup2.Location = New System.Drawing.Point(0, 155)
        Me.TabbedControlGroup2.Name = StringDecoder.Decode(1239223)
        Me.TabbedControlGroup2.SelectedTabPage = Me.LayoutControlGroup8
        Me.TabbedControlGroup2.SelectedTabPageIndex = 0
        Me.TabbedControlGroup2.Size = New System.Drawing.Size(631, 119)
        Me.TabbedControlGroup2.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup8})
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup8.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup8.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup8.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup8.CustomizationFormText = StringDecoder.Decode(1296227)
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem16, Me.LayoutControlItem11, Me.LayoutControlItem18, Me.LayoutControlItem17})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup8.Name = StringDecoder.Decode(1296227)
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(607, 72)
        Me.LayoutControlGroup8.Text = StringDecoder.Decode(1296266)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtNetworth
        Me.LayoutControlItem8.CustomizationFormText = StringDecoder.Decode(1240282)
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem8.Name = StringDecoder.Decode(1240282)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(304, 24)
        Me.LayoutControlItem8.Text = StringDecoder.Decode(1296309)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(132, 14)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.lecurrmcode
        Me.LayoutControlItem16.CustomizationFormText = StringDecoder.Decode(1242857)
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem16.Name = StringDecoder.Decode(1242857)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(304, 24)
        Me.LayoutControlItem16.Text = StringDecoder.Decode(1296326)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(132, 14)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.leAnnualIncome
        Me.LayoutControlItem11.CustomizationFormText = StringDecoder.Decode(1240395)
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = StringDecoder.Decode(1240395)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(607, 24)
        Me.LayoutControlItem11.Text = StringDecoder.Decode(1296359)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(132, 14)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.ddpnetworthdate
        Me.LayoutControlItem18.CustomizationFormText = StringDecoder.Decode(1251219)
        Me.LayoutControlItem18.Location = New System.Drawing.Point(304, 24)
        Me.LayoutControlItem18.Name = StringDecoder.Decode(1251219)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(303, 24)
        Me.LayoutControlItem18.Text = StringDecoder.Decode(1296386)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(132, 14)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.lecurdealercode
        Me.LayoutControlItem17.CustomizationFormText = StringDecoder.Decode(1251102)
        Me.LayoutControlItem17.Location = New System.Drawing.Point(304, 48)
        Me.LayoutControlItem17.Name = StringDecoder.Decode(1251102)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(303, 24)
        Me.LayoutControlItem17.Text = StringDecoder.Decode(1296413)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(132, 14)
        '
        'TabbedControlGroup5
        '
        Me.TabbedControlGroup5.Location = New System.Drawing.Point(360, 274)
        Me.TabbedControlGroup5.Name = StringDecoder.Decode(1296454)
        Me.TabbedControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup5.SelectedTabPage = Me.LayoutControlGroup6
        Me.TabbedControlGroup5.SelectedTabPageIndex = 0
        Me.TabbedControlGroup5.Size = New System.Drawing.Size(271, 145)
        Me.TabbedControlGroup5.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup6})
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup6.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup6.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup6.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup6.AppearanceTabPage.HeaderDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup6.AppearanceTabPage.HeaderDisabled.Options.UseFont = True
        Me.LayoutControlGroup6.AppearanceTabPage.HeaderHotTracked.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup6.AppearanceTabPage.HeaderHotTracked.Options.UseFont = True
        Me.LayoutControlGroup6.AppearanceTabPage.PageClient.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup6.AppearanceTabPage.PageClient.Options.UseFont = True
        Me.LayoutControlGroup6.CaptionImageOptions.ImageIndex = 8
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem10, Me.EmptySpaceItem7})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = StringDecoder.Decode(1281678)
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(261, 110)
        Me.LayoutControlGroup6.Text = StringDecoder.Decode(1296493)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.grconCommodityDet
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 34)
        Me.LayoutControlItem9.Name = StringDecoder.Decode(1240358)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(261, 76)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Name = StringDecoder.Decode(1296528)
        Me.XtraTabPage2.Size = New System.Drawing.Size(486, 0)
        '
        'cboCommCategory
        '
        Me.cboCommCategory.Location = New System.Drawing.Point(475, 308)
        Me.cboCommCategory.Name = StringDecoder.Decode(1296553)
        Me.cboCommCategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboCommCategory.Properties.NullText = ""
        Me.cboCommCategory.Size = New System.Drawing.Size(151, 20)
        Me.cboCommCategory.StyleController = Me.LayoutControl1
        Me.cboCommCategory.TabIndex = 13
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.Control = Me.cboCommCategory
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = StringDecoder.Decode(1240319)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(261, 24)
        Me.LayoutControlItem10.Text = StringDecoder.Decode(1296584)
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(101, 14)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem7.Name = StringDecoder.Decode(1240968)
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(261, 10)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'UCEContDietSegRequest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlTop)
        Me.Margin = New System.Windows.Forms.Padding(3)
        Me.Name = StringDecoder.Decode(1296621)
        Me.Size = New System.Drawing.Size(639, 427)
        Me.Controls.SetChildIndex(Me.pnlTop, 0)
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grconCommodityDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwCommodityDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkcommflag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepLookupCommItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpnetworthdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpnetworthdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecurdealercode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecurrmcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAnnualIncome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNetworth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboUccService.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConSegment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwSegment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFlag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repLookUpSegment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIbtWebPort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIbtMobCl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIbtTabCl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIBtDietCl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEConfirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCommCategory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
