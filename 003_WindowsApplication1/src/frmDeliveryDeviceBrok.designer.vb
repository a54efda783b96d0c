Partial Class frmDeliveryDeviceBrok
    Inherits FrmLdBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeliveryDeviceBrok))
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayCtrlNarration = New DevExpress.XtraLayout.LayoutControl()
        Me.dtxtMaxOrderBrok = New DevExpress.XtraEditors.TextEdit()
        Me.chkIsBrokDefault = New DevExpress.XtraEditors.CheckEdit()
        Me.leDevice = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtBrokDesc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBrokCode = New DevExpress.XtraEditors.TextEdit()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.dtxtMinBrok = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtStatus = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtChecker = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMaker = New DevExpress.XtraEditors.TextEdit()
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colFirmCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCFIRMNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGrpCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.grConDelbrokslab = New DevExpress.XtraGrid.GridControl()
        Me.grVwDelbrokslab = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColStart = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepTxtStartEnd = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ColEnd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColPBrok = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepTxtBrokCode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ColPBrokRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repCboRs = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.ColDBrok = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColDBrokRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCCMROWID = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlNarration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlNarration.SuspendLayout()
        CType(Me.dtxtMaxOrderBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsBrokDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDevice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBrokDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBrokCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtMinBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtChecker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMaker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConDelbrokslab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwDelbrokslab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepTxtStartEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepTxtBrokCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCboRs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 9.0!)
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 9.0!)
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 9.0!)
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 9.0!)
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 9.0!)
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.grConDelbrokslab)
        Me.MainPanel.Controls.Add(Me.LayCtrlNarration)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MainPanel.Size = New System.Drawing.Size(913, 443)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlNarration, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConDelbrokslab, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 433)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConAllData.Size = New System.Drawing.Size(909, 8)
        Me.grConAllData.Visible = False
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject(Global.EncodedStrings.StringTable.GetString(1239122)), DevExpress.Utils.ImageCollectionStreamer)
        '
        'LayCtrlNarration
        '
        Me.LayCtrlNarration.Controls.Add(Me.dtxtMaxOrderBrok)
        Me.LayCtrlNarration.Controls.Add(Me.chkIsBrokDefault)
        Me.LayCtrlNarration.Controls.Add(Me.leDevice)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtBrokDesc)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtBrokCode)
        Me.LayCtrlNarration.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtMinBrok)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtStatus)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtChecker)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtMaker)
        Me.LayCtrlNarration.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlNarration.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayCtrlNarration.Images = Me.imageCollection1
        Me.LayCtrlNarration.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlNarration.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LayCtrlNarration.Name = Global.EncodedStrings.StringTable.GetString(4611438)
        Me.LayCtrlNarration.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(976, 164, 250, 350))
        Me.LayCtrlNarration.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlNarration.Root = Me.laygrpRoot
        Me.LayCtrlNarration.Size = New System.Drawing.Size(909, 259)
        Me.LayCtrlNarration.StyleController = Me.StyleController
        Me.LayCtrlNarration.TabIndex = 5
        Me.LayCtrlNarration.Text = Global.EncodedStrings.StringTable.GetString(1238601)
        '
        'dtxtMaxOrderBrok
        '
        Me.dtxtMaxOrderBrok.Location = New System.Drawing.Point(429, 106)
        Me.dtxtMaxOrderBrok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtMaxOrderBrok.Name = Global.EncodedStrings.StringTable.GetString(4611471)
        Me.dtxtMaxOrderBrok.Properties.Appearance.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtMaxOrderBrok.Properties.Appearance.Options.UseFont = True
        Me.dtxtMaxOrderBrok.Properties.Mask.EditMask = Global.EncodedStrings.StringTable.GetString(4611504)
        Me.dtxtMaxOrderBrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtMaxOrderBrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtMaxOrderBrok.Size = New System.Drawing.Size(118, 20)
        Me.dtxtMaxOrderBrok.StyleController = Me.LayCtrlNarration
        Me.dtxtMaxOrderBrok.TabIndex = 8
        '
        'chkIsBrokDefault
        '
        Me.chkIsBrokDefault.Location = New System.Drawing.Point(298, 81)
        Me.chkIsBrokDefault.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkIsBrokDefault.Name = Global.EncodedStrings.StringTable.GetString(4611521)
        Me.chkIsBrokDefault.Properties.Caption = Global.EncodedStrings.StringTable.GetString(4611554)
        Me.chkIsBrokDefault.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkIsBrokDefault.Size = New System.Drawing.Size(127, 20)
        Me.chkIsBrokDefault.StyleController = Me.LayCtrlNarration
        Me.chkIsBrokDefault.TabIndex = 6
        '
        'leDevice
        '
        Me.leDevice.Location = New System.Drawing.Point(429, 54)
        Me.leDevice.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.leDevice.Name = Global.EncodedStrings.StringTable.GetString(4611583)
        Me.leDevice.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDevice.Properties.NullText = "#"
        Me.leDevice.Size = New System.Drawing.Size(118, 22)
        Me.leDevice.StyleController = Me.LayCtrlNarration
        Me.leDevice.TabIndex = 4
        '
        'ctxtBrokDesc
        '
        Me.ctxtBrokDesc.Location = New System.Drawing.Point(137, 80)
        Me.ctxtBrokDesc.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtBrokDesc.Name = Global.EncodedStrings.StringTable.GetString(4611600)
        Me.ctxtBrokDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBrokDesc.Properties.MaxLength = 10
        Me.ctxtBrokDesc.Size = New System.Drawing.Size(149, 22)
        Me.ctxtBrokDesc.StyleController = Me.LayCtrlNarration
        Me.ctxtBrokDesc.TabIndex = 5
        '
        'ctxtBrokCode
        '
        Me.ctxtBrokCode.Location = New System.Drawing.Point(137, 54)
        Me.ctxtBrokCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtBrokCode.Name = Global.EncodedStrings.StringTable.GetString(4611625)
        Me.ctxtBrokCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBrokCode.Properties.MaxLength = 10
        Me.ctxtBrokCode.Size = New System.Drawing.Size(149, 22)
        Me.ctxtBrokCode.StyleController = Me.LayCtrlNarration
        Me.ctxtBrokCode.TabIndex = 3
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(137, 28)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkCboEditFirmNo.Name = Global.EncodedStrings.StringTable.GetString(758003)
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(410, 22)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlNarration
        Me.chkCboEditFirmNo.TabIndex = 0
        '
        'dtxtMinBrok
        '
        Me.dtxtMinBrok.Location = New System.Drawing.Point(137, 106)
        Me.dtxtMinBrok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtMinBrok.Name = Global.EncodedStrings.StringTable.GetString(4611650)
        Me.dtxtMinBrok.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtxtMinBrok.Properties.Mask.EditMask = Global.EncodedStrings.StringTable.GetString(4611673)
        Me.dtxtMinBrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtMinBrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtMinBrok.Properties.MaxLength = 25
        Me.dtxtMinBrok.Size = New System.Drawing.Size(149, 22)
        Me.dtxtMinBrok.StyleController = Me.LayCtrlNarration
        Me.dtxtMinBrok.TabIndex = 7
        '
        'ctxtStatus
        '
        Me.ctxtStatus.Location = New System.Drawing.Point(133, 215)
        Me.ctxtStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtStatus.Name = Global.EncodedStrings.StringTable.GetString(4611688)
        Me.ctxtStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtStatus.Size = New System.Drawing.Size(150, 22)
        Me.ctxtStatus.StyleController = Me.LayCtrlNarration
        Me.ctxtStatus.TabIndex = 11
        '
        'ctxtChecker
        '
        Me.ctxtChecker.Location = New System.Drawing.Point(133, 189)
        Me.ctxtChecker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtChecker.Name = Global.EncodedStrings.StringTable.GetString(4611709)
        Me.ctxtChecker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtChecker.Size = New System.Drawing.Size(150, 22)
        Me.ctxtChecker.StyleController = Me.LayCtrlNarration
        Me.ctxtChecker.TabIndex = 10
        '
        'ctxtMaker
        '
        Me.ctxtMaker.Location = New System.Drawing.Point(133, 163)
        Me.ctxtMaker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtMaker.Name = Global.EncodedStrings.StringTable.GetString(1811340)
        Me.ctxtMaker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMaker.Size = New System.Drawing.Size(150, 22)
        Me.ctxtMaker.StyleController = Me.LayCtrlNarration
        Me.ctxtMaker.TabIndex = 9
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Location = New System.Drawing.Point(556, 52)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Name = Global.EncodedStrings.StringTable.GetString(1214158)
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(340, 191)
        Me.grconFirmDetails.TabIndex = 2
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelect, Me.colFirmCode, Me.colCFIRMNAME, Me.colGrpCode})
        Me.grVwFirmDetails.FixedLineWidth = 3
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = Global.EncodedStrings.StringTable.GetString(1213301)
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'colSelect
        '
        Me.colSelect.AppearanceCell.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelect.AppearanceCell.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!)
        Me.colSelect.AppearanceHeader.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelect.Caption = Global.EncodedStrings.StringTable.GetString(967956)
        Me.colSelect.ColumnEdit = Me.RepChkSelect
        Me.colSelect.FieldName = Global.EncodedStrings.StringTable.GetString(1214145)
        Me.colSelect.Name = Global.EncodedStrings.StringTable.GetString(4611732)
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 354
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = Global.EncodedStrings.StringTable.GetString(1261758)
        Me.RepChkSelect.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.RepChkSelect.Name = Global.EncodedStrings.StringTable.GetString(2810694)
        Me.RepChkSelect.ValueChecked = Global.EncodedStrings.StringTable.GetString(38015)
        Me.RepChkSelect.ValueGrayed = Global.EncodedStrings.StringTable.GetString(38878)
        Me.RepChkSelect.ValueUnchecked = Global.EncodedStrings.StringTable.GetString(38878)
        '
        'colFirmCode
        '
        Me.colFirmCode.AppearanceHeader.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!)
        Me.colFirmCode.AppearanceHeader.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirmCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirmCode.Caption = Global.EncodedStrings.StringTable.GetString(2810719)
        Me.colFirmCode.FieldName = Global.EncodedStrings.StringTable.GetString(1547091)
        Me.colFirmCode.Name = Global.EncodedStrings.StringTable.GetString(4611751)
        Me.colFirmCode.OptionsColumn.AllowEdit = False
        '
        'colCFIRMNAME
        '
        Me.colCFIRMNAME.AppearanceCell.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCFIRMNAME.AppearanceCell.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!)
        Me.colCFIRMNAME.AppearanceHeader.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.colCFIRMNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCFIRMNAME.Caption = Global.EncodedStrings.StringTable.GetString(1547026)
        Me.colCFIRMNAME.FieldName = Global.EncodedStrings.StringTable.GetString(2810738)
        Me.colCFIRMNAME.Name = Global.EncodedStrings.StringTable.GetString(4611774)
        Me.colCFIRMNAME.OptionsColumn.AllowEdit = False
        Me.colCFIRMNAME.Visible = True
        Me.colCFIRMNAME.VisibleIndex = 1
        Me.colCFIRMNAME.Width = 808
        '
        'colGrpCode
        '
        Me.colGrpCode.AppearanceHeader.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!)
        Me.colGrpCode.AppearanceHeader.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colGrpCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGrpCode.Caption = Global.EncodedStrings.StringTable.GetString(1729949)
        Me.colGrpCode.FieldName = Global.EncodedStrings.StringTable.GetString(968371)
        Me.colGrpCode.Name = Global.EncodedStrings.StringTable.GetString(4611799)
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1304990)
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.laygrpRoot.Name = Global.EncodedStrings.StringTable.GetString(1239214)
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.laygrpRoot.Size = New System.Drawing.Size(909, 259)
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup3.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(4611820)
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.SimpleLabelItem2, Me.SimpleLabelItem4, Me.TabbedControlGroup1, Me.LayoutControlItem3, Me.SimpleLabelItem1, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.LayoutControlItem5, Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.SimpleLabelItem7, Me.LayoutControlItem9, Me.SimpleLabelItem8, Me.LayoutControlItem11, Me.SimpleLabelItem9})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = Global.EncodedStrings.StringTable.GetString(1240243)
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(905, 253)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup3.Text = Global.EncodedStrings.StringTable.GetString(4611855)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(2811090)
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(543, 0)
        Me.LayoutControlGroup2.Name = Global.EncodedStrings.StringTable.GetString(1239313)
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(354, 225)
        Me.LayoutControlGroup2.Text = Global.EncodedStrings.StringTable.GetString(2811090)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grconFirmDetails
        Me.LayoutControlItem1.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1239445)
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = Global.EncodedStrings.StringTable.GetString(1239445)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(344, 195)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(4611898)
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 26)
        Me.SimpleLabelItem2.Name = Global.EncodedStrings.StringTable.GetString(1239594)
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(129, 26)
        Me.SimpleLabelItem2.Text = Global.EncodedStrings.StringTable.GetString(1727014)
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(98, 16)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(4611909)
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 52)
        Me.SimpleLabelItem4.Name = Global.EncodedStrings.StringTable.GetString(1239923)
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(129, 26)
        Me.SimpleLabelItem4.Text = Global.EncodedStrings.StringTable.GetString(4611924)
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(98, 16)
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1240096)
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 104)
        Me.TabbedControlGroup1.Name = Global.EncodedStrings.StringTable.GetString(1240096)
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup1
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(543, 121)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 2
        Me.LayoutControlGroup1.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1260289)
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem3, Me.LayoutControlItem4, Me.LayoutControlItem6, Me.SimpleLabelItem5, Me.LayoutControlItem7, Me.SimpleLabelItem6, Me.EmptySpaceItem2, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = Global.EncodedStrings.StringTable.GetString(1304990)
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(533, 84)
        Me.LayoutControlGroup1.Text = Global.EncodedStrings.StringTable.GetString(4611943)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(4611992)
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem3.Name = Global.EncodedStrings.StringTable.GetString(1239648)
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(120, 26)
        Me.SimpleLabelItem3.Text = Global.EncodedStrings.StringTable.GetString(65469)
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(37, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtMaker
        Me.LayoutControlItem4.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1239809)
        Me.LayoutControlItem4.Location = New System.Drawing.Point(120, 0)
        Me.LayoutControlItem4.Name = Global.EncodedStrings.StringTable.GetString(1239809)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(154, 26)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtChecker
        Me.LayoutControlItem6.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1239681)
        Me.LayoutControlItem6.Location = New System.Drawing.Point(120, 26)
        Me.LayoutControlItem6.Name = Global.EncodedStrings.StringTable.GetString(1239681)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(154, 26)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(4612013)
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 26)
        Me.SimpleLabelItem5.Name = Global.EncodedStrings.StringTable.GetString(1239969)
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(120, 26)
        Me.SimpleLabelItem5.Text = Global.EncodedStrings.StringTable.GetString(65480)
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(49, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtStatus
        Me.LayoutControlItem7.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1239747)
        Me.LayoutControlItem7.Location = New System.Drawing.Point(120, 52)
        Me.LayoutControlItem7.Name = Global.EncodedStrings.StringTable.GetString(1239747)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(154, 32)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1458695)
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 52)
        Me.SimpleLabelItem6.Name = Global.EncodedStrings.StringTable.GetString(1240019)
        Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(120, 22)
        Me.SimpleLabelItem6.Text = Global.EncodedStrings.StringTable.GetString(65495)
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(40, 16)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 74)
        Me.EmptySpaceItem2.Name = Global.EncodedStrings.StringTable.GetString(1240774)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(120, 10)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(274, 0)
        Me.EmptySpaceItem3.Name = Global.EncodedStrings.StringTable.GetString(1240805)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(259, 84)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem3.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1239482)
        Me.LayoutControlItem3.Location = New System.Drawing.Point(129, 0)
        Me.LayoutControlItem3.Name = Global.EncodedStrings.StringTable.GetString(1239482)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(414, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(2811005)
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = Global.EncodedStrings.StringTable.GetString(1239540)
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(129, 26)
        Me.SimpleLabelItem1.Text = Global.EncodedStrings.StringTable.GetString(1547026)
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(98, 16)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtBrokCode
        Me.LayoutControlItem8.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1240282)
        Me.LayoutControlItem8.Location = New System.Drawing.Point(129, 26)
        Me.LayoutControlItem8.Name = Global.EncodedStrings.StringTable.GetString(1240282)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(153, 26)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtBrokDesc
        Me.LayoutControlItem10.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1240319)
        Me.LayoutControlItem10.Location = New System.Drawing.Point(129, 52)
        Me.LayoutControlItem10.Name = Global.EncodedStrings.StringTable.GetString(1240319)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(153, 26)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.leDevice
        Me.LayoutControlItem5.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(4612032)
        Me.LayoutControlItem5.Location = New System.Drawing.Point(421, 26)
        Me.LayoutControlItem5.Name = Global.EncodedStrings.StringTable.GetString(1239869)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(122, 26)
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkIsBrokDefault
        Me.LayoutControlItem2.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1239408)
        Me.LayoutControlItem2.Location = New System.Drawing.Point(282, 52)
        Me.LayoutControlItem2.Name = Global.EncodedStrings.StringTable.GetString(1239408)
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(139, 26)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(421, 52)
        Me.EmptySpaceItem1.Name = Global.EncodedStrings.StringTable.GetString(1240656)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(122, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(4612049)
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(0, 78)
        Me.SimpleLabelItem7.Name = Global.EncodedStrings.StringTable.GetString(1240063)
        Me.SimpleLabelItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(129, 26)
        Me.SimpleLabelItem7.Text = Global.EncodedStrings.StringTable.GetString(4612094)
        Me.SimpleLabelItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(58, 16)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.dtxtMinBrok
        Me.LayoutControlItem9.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1240358)
        Me.LayoutControlItem9.Location = New System.Drawing.Point(129, 78)
        Me.LayoutControlItem9.Name = Global.EncodedStrings.StringTable.GetString(1240358)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(153, 26)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(4612113)
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(282, 78)
        Me.SimpleLabelItem8.Name = Global.EncodedStrings.StringTable.GetString(1240453)
        Me.SimpleLabelItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(139, 26)
        Me.SimpleLabelItem8.Text = Global.EncodedStrings.StringTable.GetString(4612148)
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(98, 16)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.dtxtMaxOrderBrok
        Me.LayoutControlItem11.CustomizationFormText = Global.EncodedStrings.StringTable.GetString(1240395)
        Me.LayoutControlItem11.Location = New System.Drawing.Point(421, 78)
        Me.LayoutControlItem11.Name = Global.EncodedStrings.StringTable.GetString(1240395)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(122, 26)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'SimpleLabelItem9
        '
        Me.SimpleLabelItem9.AllowHotTrack = False
        Me.SimpleLabelItem9.Location = New System.Drawing.Point(282, 26)
        Me.SimpleLabelItem9.Name = Global.EncodedStrings.StringTable.GetString(1240505)
        Me.SimpleLabelItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.SimpleLabelItem9.Size = New System.Drawing.Size(139, 26)
        Me.SimpleLabelItem9.Text = Global.EncodedStrings.StringTable.GetString(3482685)
        Me.SimpleLabelItem9.TextSize = New System.Drawing.Size(98, 16)
        '
        'grConDelbrokslab
        '
        Me.grConDelbrokslab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConDelbrokslab.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConDelbrokslab.Location = New System.Drawing.Point(2, 261)
        Me.grConDelbrokslab.MainView = Me.grVwDelbrokslab
        Me.grConDelbrokslab.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConDelbrokslab.Name = Global.EncodedStrings.StringTable.GetString(4612179)
        Me.grConDelbrokslab.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repCboRs, Me.RepTxtBrokCode, Me.RepTxtStartEnd})
        Me.grConDelbrokslab.Size = New System.Drawing.Size(909, 172)
        Me.grConDelbrokslab.TabIndex = 20
        Me.grConDelbrokslab.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwDelbrokslab})
        '
        'grVwDelbrokslab
        '
        Me.grVwDelbrokslab.ColumnPanelRowHeight = 31
        Me.grVwDelbrokslab.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColStart, Me.ColEnd, Me.ColPBrok, Me.ColPBrokRs, Me.ColDBrok, Me.ColDBrokRs, Me.GridColumn7, Me.CCCMROWID})
        Me.grVwDelbrokslab.FixedLineWidth = 3
        Me.grVwDelbrokslab.GridControl = Me.grConDelbrokslab
        Me.grVwDelbrokslab.Name = Global.EncodedStrings.StringTable.GetString(4612212)
        Me.grVwDelbrokslab.OptionsSelection.MultiSelect = True
        Me.grVwDelbrokslab.OptionsView.ShowGroupPanel = False
        '
        'ColStart
        '
        Me.ColStart.AppearanceCell.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColStart.AppearanceCell.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColStart.AppearanceHeader.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Options.UseTextOptions = True
        Me.ColStart.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColStart.Caption = Global.EncodedStrings.StringTable.GetString(2746058)
        Me.ColStart.ColumnEdit = Me.RepTxtStartEnd
        Me.ColStart.FieldName = Global.EncodedStrings.StringTable.GetString(4612243)
        Me.ColStart.Name = Global.EncodedStrings.StringTable.GetString(4612258)
        Me.ColStart.OptionsColumn.AllowEdit = False
        Me.ColStart.Visible = True
        Me.ColStart.VisibleIndex = 0
        Me.ColStart.Width = 100
        '
        'RepTxtStartEnd
        '
        Me.RepTxtStartEnd.AutoHeight = False
        Me.RepTxtStartEnd.Mask.EditMask = Global.EncodedStrings.StringTable.GetString(4612275)
        Me.RepTxtStartEnd.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepTxtStartEnd.Mask.UseMaskAsDisplayFormat = True
        Me.RepTxtStartEnd.Name = Global.EncodedStrings.StringTable.GetString(4612300)
        '
        'ColEnd
        '
        Me.ColEnd.AppearanceCell.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColEnd.AppearanceCell.Options.UseFont = True
        Me.ColEnd.AppearanceHeader.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColEnd.AppearanceHeader.Options.UseFont = True
        Me.ColEnd.AppearanceHeader.Options.UseTextOptions = True
        Me.ColEnd.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColEnd.Caption = Global.EncodedStrings.StringTable.GetString(4612329)
        Me.ColEnd.ColumnEdit = Me.RepTxtStartEnd
        Me.ColEnd.FieldName = Global.EncodedStrings.StringTable.GetString(811513)
        Me.ColEnd.Name = Global.EncodedStrings.StringTable.GetString(4612336)
        Me.ColEnd.Visible = True
        Me.ColEnd.VisibleIndex = 1
        Me.ColEnd.Width = 100
        '
        'ColPBrok
        '
        Me.ColPBrok.AppearanceCell.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColPBrok.AppearanceCell.Options.UseFont = True
        Me.ColPBrok.AppearanceHeader.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColPBrok.AppearanceHeader.Options.UseFont = True
        Me.ColPBrok.AppearanceHeader.Options.UseTextOptions = True
        Me.ColPBrok.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColPBrok.Caption = Global.EncodedStrings.StringTable.GetString(4612349)
        Me.ColPBrok.ColumnEdit = Me.RepTxtBrokCode
        Me.ColPBrok.FieldName = Global.EncodedStrings.StringTable.GetString(810532)
        Me.ColPBrok.Name = Global.EncodedStrings.StringTable.GetString(4612372)
        Me.ColPBrok.Visible = True
        Me.ColPBrok.VisibleIndex = 2
        Me.ColPBrok.Width = 170
        '
        'RepTxtBrokCode
        '
        Me.RepTxtBrokCode.AutoHeight = False
        Me.RepTxtBrokCode.Mask.EditMask = Global.EncodedStrings.StringTable.GetString(4612389)
        Me.RepTxtBrokCode.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepTxtBrokCode.Mask.UseMaskAsDisplayFormat = True
        Me.RepTxtBrokCode.Name = Global.EncodedStrings.StringTable.GetString(4612408)
        '
        'ColPBrokRs
        '
        Me.ColPBrokRs.AppearanceCell.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColPBrokRs.AppearanceCell.Options.UseFont = True
        Me.ColPBrokRs.AppearanceHeader.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColPBrokRs.AppearanceHeader.Options.UseFont = True
        Me.ColPBrokRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColPBrokRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColPBrokRs.Caption = Global.EncodedStrings.StringTable.GetString(4612437)
        Me.ColPBrokRs.ColumnEdit = Me.repCboRs
        Me.ColPBrokRs.FieldName = Global.EncodedStrings.StringTable.GetString(4612444)
        Me.ColPBrokRs.Name = Global.EncodedStrings.StringTable.GetString(4612457)
        Me.ColPBrokRs.Visible = True
        Me.ColPBrokRs.VisibleIndex = 3
        Me.ColPBrokRs.Width = 73
        '
        'repCboRs
        '
        Me.repCboRs.AutoHeight = False
        Me.repCboRs.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repCboRs.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repCboRs.Items.AddRange(New Object() {Global.EncodedStrings.StringTable.GetString(1379405), Global.EncodedStrings.StringTable.GetString(1379412)})
        Me.repCboRs.Name = Global.EncodedStrings.StringTable.GetString(4612478)
        Me.repCboRs.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'ColDBrok
        '
        Me.ColDBrok.AppearanceCell.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDBrok.AppearanceCell.Options.UseFont = True
        Me.ColDBrok.AppearanceHeader.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDBrok.AppearanceHeader.Options.UseFont = True
        Me.ColDBrok.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDBrok.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDBrok.Caption = Global.EncodedStrings.StringTable.GetString(4612495)
        Me.ColDBrok.ColumnEdit = Me.RepTxtBrokCode
        Me.ColDBrok.FieldName = Global.EncodedStrings.StringTable.GetString(4612518)
        Me.ColDBrok.Name = Global.EncodedStrings.StringTable.GetString(4612537)
        Me.ColDBrok.Visible = True
        Me.ColDBrok.VisibleIndex = 4
        Me.ColDBrok.Width = 170
        '
        'ColDBrokRs
        '
        Me.ColDBrokRs.AppearanceCell.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDBrokRs.AppearanceCell.Options.UseFont = True
        Me.ColDBrokRs.AppearanceHeader.Font = New System.Drawing.Font(Global.EncodedStrings.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDBrokRs.AppearanceHeader.Options.UseFont = True
        Me.ColDBrokRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDBrokRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDBrokRs.Caption = Global.EncodedStrings.StringTable.GetString(4612437)
        Me.ColDBrokRs.ColumnEdit = Me.repCboRs
        Me.ColDBrokRs.FieldName = Global.EncodedStrings.StringTable.GetString(4612554)
        Me.ColDBrokRs.Name = Global.EncodedStrings.StringTable.GetString(4612569)
        Me.ColDBrokRs.Visible = True
        Me.ColDBrokRs.VisibleIndex = 5
        Me.ColDBrokRs.Width = 90
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = Global.EncodedStrings.StringTable.GetString(4612590)
        Me.GridColumn7.FieldName = Global.EncodedStrings.StringTable.GetString(1692945)
        Me.GridColumn7.Name = Global.EncodedStrings.StringTable.GetString(1282428)
        '
        'CCCMROWID
        '
        Me.CCCMROWID.Caption = Global.EncodedStrings.StringTable.GetString(4612601)
        Me.CCCMROWID.FieldName = Global.EncodedStrings.StringTable.GetString(4612601)
        Me.CCCMROWID.Name = Global.EncodedStrings.StringTable.GetString(4612601)
        '
        'frmDeliveryDeviceBrok
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(913, 498)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MinimumSize = New System.Drawing.Size(753, 420)
        Me.Name = Global.EncodedStrings.StringTable.GetString(4612620)
        Me.Text = Global.EncodedStrings.StringTable.GetString(4612663)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlNarration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlNarration.ResumeLayout(False)
        CType(Me.dtxtMaxOrderBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsBrokDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDevice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBrokDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBrokCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtMinBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtChecker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMaker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConDelbrokslab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwDelbrokslab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepTxtStartEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepTxtBrokCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCboRs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
