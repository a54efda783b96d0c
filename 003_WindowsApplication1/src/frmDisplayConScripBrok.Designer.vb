Partial Class frmDisplayConScripBrok
    Inherits FrmLdBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisplayConScripBrok))
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayCtrlNarration = New DevExpress.XtraLayout.LayoutControl()
        Me.chkIsBrokDefault = New DevExpress.XtraEditors.CheckEdit()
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
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grConScripbrokslab = New DevExpress.XtraGrid.GridControl()
        Me.grVwConScripbrokslab = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColScripCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepTxtScripCode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ColScripName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColStart = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColEnd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColBrokerage = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reptxteditbrok = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ColBrokRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repcmbedit = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.ColDSquare = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColDSquareRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColVSquare = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColVSquareRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColOpenPos = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColOpenPosRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColLotWiseBrok = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepCboYesNo = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColMinBrok = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Colbothside = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Colmaxorderbrok = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColFarcontractbrok = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColMinOrderbrok = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Colfototalcontractlimit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColMinBrokCashtotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colminordleg2brok = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Coltotalmin = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colopen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOpenlot = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlNarration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlNarration.SuspendLayout()
        CType(Me.chkIsBrokDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConScripbrokslab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwConScripbrokslab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepTxtScripCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxteditbrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repcmbedit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepCboYesNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!)
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!)
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!)
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!)
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!)
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.grConScripbrokslab)
        Me.MainPanel.Controls.Add(Me.LayCtrlNarration)
        Me.MainPanel.Size = New System.Drawing.Size(1032, 396)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlNarration, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConScripbrokslab, 0)
        '
        'grConAllData.EmbeddedNavigator
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 388)
        Me.grConAllData.Size = New System.Drawing.Size(1028, 6)
        Me.grConAllData.Visible = False
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "Approve16.png")
        '
        'LayCtrlNarration
        '
        Me.LayCtrlNarration.Controls.Add(Me.chkIsBrokDefault)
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
        Me.LayCtrlNarration.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlNarration.Name = "LayCtrlNarration"
        Me.LayCtrlNarration.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(309, 83, 250, 350)
        Me.LayCtrlNarration.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlNarration.Root = Me.laygrpRoot
        Me.LayCtrlNarration.Size = New System.Drawing.Size(1028, 243)
        Me.LayCtrlNarration.StyleController = Me.StyleController
        Me.LayCtrlNarration.TabIndex = 5
        Me.LayCtrlNarration.Text = "LayoutControl3"
        '
        'chkIsBrokDefault
        '
        Me.chkIsBrokDefault.Location = New System.Drawing.Point(381, 104)
        Me.chkIsBrokDefault.Margin = New System.Windows.Forms.Padding(2)
        Me.chkIsBrokDefault.Name = "chkIsBrokDefault"
        Me.chkIsBrokDefault.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!)
        Me.chkIsBrokDefault.Properties.Appearance.Options.UseFont = True
        Me.chkIsBrokDefault.Properties.Caption = "Is Brok Default"
        Me.chkIsBrokDefault.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkIsBrokDefault.Size = New System.Drawing.Size(163, 19)
        Me.chkIsBrokDefault.StyleController = Me.LayCtrlNarration
        Me.chkIsBrokDefault.TabIndex = 32
        '
        'ctxtBrokDesc
        '
        Me.ctxtBrokDesc.Location = New System.Drawing.Point(176, 80)
        Me.ctxtBrokDesc.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtBrokDesc.Name = "ctxtBrokDesc"
        Me.ctxtBrokDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBrokDesc.Properties.MaxLength = 10
        Me.ctxtBrokDesc.Size = New System.Drawing.Size(485, 20)
        Me.ctxtBrokDesc.StyleController = Me.LayCtrlNarration
        Me.ctxtBrokDesc.TabIndex = 31
        '
        'ctxtBrokCode
        '
        Me.ctxtBrokCode.Location = New System.Drawing.Point(176, 56)
        Me.ctxtBrokCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtBrokCode.Name = "ctxtBrokCode"
        Me.ctxtBrokCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBrokCode.Properties.MaxLength = 10
        Me.ctxtBrokCode.Size = New System.Drawing.Size(485, 20)
        Me.ctxtBrokCode.StyleController = Me.LayCtrlNarration
        Me.ctxtBrokCode.TabIndex = 30
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(176, 32)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(485, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlNarration
        Me.chkCboEditFirmNo.TabIndex = 24
        '
        'dtxtMinBrok
        '
        Me.dtxtMinBrok.Location = New System.Drawing.Point(176, 104)
        Me.dtxtMinBrok.Margin = New System.Windows.Forms.Padding(2)
        Me.dtxtMinBrok.Name = "dtxtMinBrok"
        Me.dtxtMinBrok.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtxtMinBrok.Properties.Mask.EditMask = "n2"
        Me.dtxtMinBrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtMinBrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtMinBrok.Properties.MaxLength = 25
        Me.dtxtMinBrok.Size = New System.Drawing.Size(201, 20)
        Me.dtxtMinBrok.StyleController = Me.LayCtrlNarration
        Me.dtxtMinBrok.TabIndex = 25
        '
        'ctxtStatus
        '
        Me.ctxtStatus.Location = New System.Drawing.Point(175, 208)
        Me.ctxtStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtStatus.Name = "ctxtStatus"
        Me.ctxtStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtStatus.Size = New System.Drawing.Size(481, 20)
        Me.ctxtStatus.StyleController = Me.LayCtrlNarration
        Me.ctxtStatus.TabIndex = 23
        '
        'ctxtChecker
        '
        Me.ctxtChecker.Location = New System.Drawing.Point(175, 184)
        Me.ctxtChecker.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtChecker.Name = "ctxtChecker"
        Me.ctxtChecker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtChecker.Size = New System.Drawing.Size(481, 20)
        Me.ctxtChecker.StyleController = Me.LayCtrlNarration
        Me.ctxtChecker.TabIndex = 22
        '
        'ctxtMaker
        '
        Me.ctxtMaker.Location = New System.Drawing.Point(175, 160)
        Me.ctxtMaker.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtMaker.Name = "ctxtMaker"
        Me.ctxtMaker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMaker.Size = New System.Drawing.Size(481, 20)
        Me.ctxtMaker.StyleController = Me.LayCtrlNarration
        Me.ctxtMaker.TabIndex = 20
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconFirmDetails.Location = New System.Drawing.Point(670, 55)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(345, 175)
        Me.grconFirmDetails.TabIndex = 15
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelect, Me.colFirmCode, Me.colCFIRMNAME, Me.colGrpCode})
        Me.grVwFirmDetails.DetailHeight = 275
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'colSelect
        '
        Me.colSelect.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelect.AppearanceCell.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.colSelect.AppearanceHeader.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelect.Caption = "Select"
        Me.colSelect.ColumnEdit = Me.RepChkSelect
        Me.colSelect.FieldName = "isSelect"
        Me.colSelect.Name = "colSelect"
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 50
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.ValueChecked = "1"
        Me.RepChkSelect.ValueGrayed = "0"
        Me.RepChkSelect.ValueUnchecked = "0"
        '
        'colFirmCode
        '
        Me.colFirmCode.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.colFirmCode.AppearanceHeader.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirmCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirmCode.Caption = "Firm No"
        Me.colFirmCode.FieldName = "CFIRMCODE"
        Me.colFirmCode.Name = "colFirmCode"
        Me.colFirmCode.OptionsColumn.AllowEdit = False
        '
        'colCFIRMNAME
        '
        Me.colCFIRMNAME.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCFIRMNAME.AppearanceCell.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.colCFIRMNAME.AppearanceHeader.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.colCFIRMNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCFIRMNAME.Caption = "Firm Name"
        Me.colCFIRMNAME.FieldName = "CFIRMNAME"
        Me.colCFIRMNAME.Name = "colCFIRMNAME"
        Me.colCFIRMNAME.OptionsColumn.AllowEdit = False
        Me.colCFIRMNAME.Visible = True
        Me.colCFIRMNAME.VisibleIndex = 1
        Me.colCFIRMNAME.Width = 163
        '
        'colGrpCode
        '
        Me.colGrpCode.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.colGrpCode.AppearanceHeader.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colGrpCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGrpCode.Caption = "Firm Grp"
        Me.colGrpCode.FieldName = "ccode"
        Me.colGrpCode.Name = "colGrpCode"
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.AppearanceItemCaption.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpRoot.AppearanceItemCaption.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = "Root"
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.laygrpRoot.Name = "laygrpRoot"
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.laygrpRoot.Size = New System.Drawing.Size(1028, 243)
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup3.CustomizationFormText = "Basic Detail"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.SimpleLabelItem2, Me.SimpleLabelItem4, Me.TabbedControlGroup1, Me.SimpleSeparator1, Me.LayoutControlItem9, Me.SimpleLabelItem7, Me.LayoutControlItem3, Me.SimpleLabelItem1, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.LayoutControlItem2, Me.EmptySpaceItem1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(1024, 239)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup3.Text = "General Details"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Q Firm"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(657, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(359, 207)
        Me.LayoutControlGroup2.Text = "Q Firm"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grconFirmDetails
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(349, 179)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "EmptySpaceItem1"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(168, 24)
        Me.SimpleLabelItem2.Text = "Brokreage Code"
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(101, 14)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "EmptySpaceItem1"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(168, 24)
        Me.SimpleLabelItem4.Text = "Firm No"
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(101, 14)
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 98)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup1
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(657, 109)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 2
        Me.LayoutControlGroup1.CustomizationFormText = "Slab"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem3, Me.LayoutControlItem4, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.SimpleLabelItem5, Me.SimpleLabelItem6})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(647, 74)
        Me.LayoutControlGroup1.Text = "Slab"
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(162, 24)
        Me.SimpleLabelItem3.Text = "Maker"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(41, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtMaker
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItemslab"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(162, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItemslab"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(485, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtChecker
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItemslab"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(162, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItemslab"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(485, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtStatus
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItemslab"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(162, 48)
        Me.LayoutControlItem7.Name = "LayoutControlItemslab"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(485, 26)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(162, 24)
        Me.SimpleLabelItem5.Text = "Checker"
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(57, 13)
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem6.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(162, 26)
        Me.SimpleLabelItem6.Text = "Status"
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(57, 13)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 96)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(657, 2)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.dtxtMinBrok
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(168, 72)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(205, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = "EmptySpaceItem1"
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem7.Name = "SimpleLabelItem7"
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(168, 24)
        Me.SimpleLabelItem7.Text = "Min. Brok. Per Firm"
        Me.SimpleLabelItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(66, 14)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(168, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(489, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(168, 24)
        Me.SimpleLabelItem1.Text = "Brokreage Slab"
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(101, 14)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtBrokCode
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(168, 24)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(489, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtBrokDesc
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(168, 48)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(489, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkIsBrokDefault
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(373, 72)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(167, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(540, 72)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(117, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'grConScripbrokslab
        '
        Me.grConScripbrokslab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConScripbrokslab.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConScripbrokslab.Location = New System.Drawing.Point(2, 245)
        Me.grConScripbrokslab.MainView = Me.grVwConScripbrokslab
        Me.grConScripbrokslab.Margin = New System.Windows.Forms.Padding(2)
        Me.grConScripbrokslab.Name = "grConScripbrokslab"
        Me.grConScripbrokslab.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reptxteditbrok, Me.repcmbedit, Me.RepCboYesNo, Me.RepTxtScripCode})
        Me.grConScripbrokslab.Size = New System.Drawing.Size(1028, 143)
        Me.grConScripbrokslab.TabIndex = 20
        Me.grConScripbrokslab.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwConScripbrokslab})
        '
        'grVwConScripbrokslab
        '
        Me.grVwConScripbrokslab.ColumnPanelRowHeight = 31
        Me.grVwConScripbrokslab.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColScripCode, Me.ColScripName, Me.ColStart, Me.ColEnd, Me.ColBrokerage, Me.ColBrokRs, Me.ColDSquare, Me.ColDSquareRs, Me.GridColumn13, Me.ColVSquare, Me.ColVSquareRs, Me.ColOpenPos, Me.ColOpenPosRs, Me.ColLotWiseBrok, Me.GridColumn11, Me.GridColumn16, Me.ColMinBrok, Me.Colbothside, Me.Colmaxorderbrok, Me.ColFarcontractbrok, Me.ColMinOrderbrok, Me.Colfototalcontractlimit, Me.ColMinBrokCashtotal, Me.colminordleg2brok, Me.Coltotalmin, Me.colopen, Me.colOpenlot})
        Me.grVwConScripbrokslab.DetailHeight = 275
        Me.grVwConScripbrokslab.GridControl = Me.grConScripbrokslab
        Me.grVwConScripbrokslab.Name = "grVwConScripbrokslab"
        Me.grVwConScripbrokslab.OptionsView.ShowGroupPanel = False
        '
        'ColScripCode
        '
        Me.ColScripCode.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColScripCode.AppearanceCell.Options.UseFont = True
        Me.ColScripCode.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColScripCode.AppearanceHeader.Options.UseFont = True
        Me.ColScripCode.AppearanceHeader.Options.UseTextOptions = True
        Me.ColScripCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColScripCode.Caption = "Slab ScripCode"
        Me.ColScripCode.ColumnEdit = Me.RepTxtScripCode
        Me.ColScripCode.FieldName = "CINSTRUMENTCODE"
        Me.ColScripCode.Name = "ColScripCode"
        Me.ColScripCode.Visible = True
        Me.ColScripCode.VisibleIndex = 0
        Me.ColScripCode.Width = 84
        '
        'RepTxtScripCode
        '
        Me.RepTxtScripCode.AutoHeight = False
        Me.RepTxtScripCode.Name = "RepTxtScripCode"
        '
        'ColScripName
        '
        Me.ColScripName.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColScripName.AppearanceCell.Options.UseFont = True
        Me.ColScripName.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColScripName.AppearanceHeader.Options.UseFont = True
        Me.ColScripName.AppearanceHeader.Options.UseTextOptions = True
        Me.ColScripName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColScripName.Caption = "ScripName"
        Me.ColScripName.FieldName = "CNAME"
        Me.ColScripName.Name = "ColScripName"
        Me.ColScripName.OptionsColumn.AllowEdit = False
        Me.ColScripName.OptionsColumn.AllowFocus = False
        Me.ColScripName.Visible = True
        Me.ColScripName.VisibleIndex = 1
        Me.ColScripName.Width = 112
        '
        'ColStart
        '
        Me.ColStart.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColStart.AppearanceHeader.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Options.UseTextOptions = True
        Me.ColStart.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColStart.Caption = "Start"
        Me.ColStart.FieldName = "NSTART"
        Me.ColStart.Name = "ColStart"
        '
        'ColEnd
        '
        Me.ColEnd.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColEnd.AppearanceHeader.Options.UseFont = True
        Me.ColEnd.AppearanceHeader.Options.UseTextOptions = True
        Me.ColEnd.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColEnd.Caption = "End"
        Me.ColEnd.FieldName = "NEND"
        Me.ColEnd.Name = "ColEnd"
        '
        'ColBrokerage
        '
        Me.ColBrokerage.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColBrokerage.AppearanceCell.Options.UseFont = True
        Me.ColBrokerage.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColBrokerage.AppearanceHeader.Options.UseFont = True
        Me.ColBrokerage.AppearanceHeader.Options.UseTextOptions = True
        Me.ColBrokerage.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColBrokerage.Caption = "Future Brok"
        Me.ColBrokerage.ColumnEdit = Me.reptxteditbrok
        Me.ColBrokerage.FieldName = "NFUTUREBROK"
        Me.ColBrokerage.Name = "ColBrokerage"
        Me.ColBrokerage.Visible = True
        Me.ColBrokerage.VisibleIndex = 2
        Me.ColBrokerage.Width = 81
        '
        'reptxteditbrok
        '
        Me.reptxteditbrok.AutoHeight = False
        Me.reptxteditbrok.Mask.EditMask = "n2"
        Me.reptxteditbrok.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.reptxteditbrok.Mask.UseMaskAsDisplayFormat = True
        Me.reptxteditbrok.Name = "reptxteditbrok"
        '
        'ColBrokRs
        '
        Me.ColBrokRs.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColBrokRs.AppearanceCell.Options.UseFont = True
        Me.ColBrokRs.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColBrokRs.AppearanceHeader.Options.UseFont = True
        Me.ColBrokRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColBrokRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColBrokRs.Caption = "%,Rs"
        Me.ColBrokRs.ColumnEdit = Me.repcmbedit
        Me.ColBrokRs.FieldName = "ncalctype"
        Me.ColBrokRs.Name = "ColBrokRs"
        Me.ColBrokRs.Visible = True
        Me.ColBrokRs.VisibleIndex = 3
        Me.ColBrokRs.Width = 50
        '
        'repcmbedit
        '
        Me.repcmbedit.AutoHeight = False
        Me.repcmbedit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repcmbedit.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repcmbedit.Items.AddRange(New Object() {"%", "Rs."})
        Me.repcmbedit.Name = "repcmbedit"
        Me.repcmbedit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'ColDSquare
        '
        Me.ColDSquare.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDSquare.AppearanceCell.Options.UseFont = True
        Me.ColDSquare.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColDSquare.AppearanceHeader.Options.UseFont = True
        Me.ColDSquare.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDSquare.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDSquare.Caption = "Delivery Sq.-off"
        Me.ColDSquare.ColumnEdit = Me.reptxteditbrok
        Me.ColDSquare.FieldName = "NDELIVERYSQROFFBROK"
        Me.ColDSquare.Name = "ColDSquare"
        Me.ColDSquare.Visible = True
        Me.ColDSquare.VisibleIndex = 4
        Me.ColDSquare.Width = 77
        '
        'ColDSquareRs
        '
        Me.ColDSquareRs.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDSquareRs.AppearanceCell.Options.UseFont = True
        Me.ColDSquareRs.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColDSquareRs.AppearanceHeader.Options.UseFont = True
        Me.ColDSquareRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDSquareRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDSquareRs.Caption = "%,Rs"
        Me.ColDSquareRs.ColumnEdit = Me.repcmbedit
        Me.ColDSquareRs.FieldName = "ncalctypedel"
        Me.ColDSquareRs.Name = "ColDSquareRs"
        Me.ColDSquareRs.Visible = True
        Me.ColDSquareRs.VisibleIndex = 5
        Me.ColDSquareRs.Width = 48
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn13.AppearanceHeader.Options.UseFont = True
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "GridColumn13"
        Me.GridColumn13.FieldName = "CMODULEID"
        Me.GridColumn13.Name = "GridColumn13"
        '
        'ColVSquare
        '
        Me.ColVSquare.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColVSquare.AppearanceCell.Options.UseFont = True
        Me.ColVSquare.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColVSquare.AppearanceHeader.Options.UseFont = True
        Me.ColVSquare.AppearanceHeader.Options.UseTextOptions = True
        Me.ColVSquare.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColVSquare.Caption = "Vol.Sq. Off"
        Me.ColVSquare.ColumnEdit = Me.reptxteditbrok
        Me.ColVSquare.FieldName = "NVOLSQROFFBROK"
        Me.ColVSquare.Name = "ColVSquare"
        Me.ColVSquare.Visible = True
        Me.ColVSquare.VisibleIndex = 6
        Me.ColVSquare.Width = 79
        '
        'ColVSquareRs
        '
        Me.ColVSquareRs.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColVSquareRs.AppearanceCell.Options.UseFont = True
        Me.ColVSquareRs.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColVSquareRs.AppearanceHeader.Options.UseFont = True
        Me.ColVSquareRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColVSquareRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColVSquareRs.Caption = "%,Rs"
        Me.ColVSquareRs.ColumnEdit = Me.repcmbedit
        Me.ColVSquareRs.FieldName = "ncalctypevol"
        Me.ColVSquareRs.Name = "ColVSquareRs"
        Me.ColVSquareRs.Visible = True
        Me.ColVSquareRs.VisibleIndex = 7
        Me.ColVSquareRs.Width = 54
        '
        'ColOpenPos
        '
        Me.ColOpenPos.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColOpenPos.AppearanceCell.Options.UseFont = True
        Me.ColOpenPos.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColOpenPos.AppearanceHeader.Options.UseFont = True
        Me.ColOpenPos.AppearanceHeader.Options.UseTextOptions = True
        Me.ColOpenPos.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColOpenPos.Caption = "OpenPos.Sq. off"
        Me.ColOpenPos.ColumnEdit = Me.reptxteditbrok
        Me.ColOpenPos.FieldName = "NOPENPOSSQROFF"
        Me.ColOpenPos.Name = "ColOpenPos"
        Me.ColOpenPos.Visible = True
        Me.ColOpenPos.VisibleIndex = 8
        Me.ColOpenPos.Width = 115
        '
        'ColOpenPosRs
        '
        Me.ColOpenPosRs.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColOpenPosRs.AppearanceCell.Options.UseFont = True
        Me.ColOpenPosRs.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColOpenPosRs.AppearanceHeader.Options.UseFont = True
        Me.ColOpenPosRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColOpenPosRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColOpenPosRs.Caption = "%,Rs"
        Me.ColOpenPosRs.ColumnEdit = Me.repcmbedit
        Me.ColOpenPosRs.FieldName = "ncalctypeopen"
        Me.ColOpenPosRs.Name = "ColOpenPosRs"
        Me.ColOpenPosRs.Visible = True
        Me.ColOpenPosRs.VisibleIndex = 9
        Me.ColOpenPosRs.Width = 54
        '
        'ColLotWiseBrok
        '
        Me.ColLotWiseBrok.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColLotWiseBrok.AppearanceCell.Options.UseFont = True
        Me.ColLotWiseBrok.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColLotWiseBrok.AppearanceHeader.Options.UseFont = True
        Me.ColLotWiseBrok.AppearanceHeader.Options.UseTextOptions = True
        Me.ColLotWiseBrok.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColLotWiseBrok.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ColLotWiseBrok.Caption = "Lot Wise Brok."
        Me.ColLotWiseBrok.ColumnEdit = Me.RepCboYesNo
        Me.ColLotWiseBrok.FieldName = "CISLOTWISEBROK"
        Me.ColLotWiseBrok.Name = "ColLotWiseBrok"
        Me.ColLotWiseBrok.Visible = True
        Me.ColLotWiseBrok.VisibleIndex = 10
        Me.ColLotWiseBrok.Width = 100
        '
        'RepCboYesNo
        '
        Me.RepCboYesNo.AutoHeight = False
        Me.RepCboYesNo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepCboYesNo.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.RepCboYesNo.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yes", CType("Y", Object), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("No", CType("N", Object), -1)})
        Me.RepCboYesNo.Name = "RepCboYesNo"
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn11.AppearanceHeader.Options.UseFont = True
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "GridColumn11"
        Me.GridColumn11.FieldName = "ncalctypeopt"
        Me.GridColumn11.Name = "GridColumn11"
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn16.AppearanceHeader.Options.UseFont = True
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "GridColumn16"
        Me.GridColumn16.FieldName = "CSPRDINVTNO"
        Me.GridColumn16.Name = "GridColumn16"
        '
        'ColMinBrok
        '
        Me.ColMinBrok.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColMinBrok.AppearanceCell.Options.UseFont = True
        Me.ColMinBrok.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColMinBrok.AppearanceHeader.Options.UseFont = True
        Me.ColMinBrok.AppearanceHeader.Options.UseTextOptions = True
        Me.ColMinBrok.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColMinBrok.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ColMinBrok.Caption = "Min. Brok. Per Slip"
        Me.ColMinBrok.ColumnEdit = Me.reptxteditbrok
        Me.ColMinBrok.FieldName = "minslipbrok"
        Me.ColMinBrok.Name = "ColMinBrok"
        Me.ColMinBrok.Visible = True
        Me.ColMinBrok.VisibleIndex = 11
        '
        'Colbothside
        '
        Me.Colbothside.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Colbothside.AppearanceCell.Options.UseFont = True
        Me.Colbothside.AppearanceCell.Options.UseTextOptions = True
        Me.Colbothside.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Colbothside.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.Colbothside.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(149327), 8.25!, System.Drawing.FontStyle.Bold)
        Me.Colbothside.AppearanceHeader.Options.UseFont = True
        Me.Colbothside.AppearanceHeader.Options.UseTextOptions = True
        Me.Colbothside.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Colbothside.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.Colbothside.Caption = "Min 2 Leg Brok Per Slip"
        Me.Colbothside.FieldName = "minordleg2brok"
        Me.Colbothside.Name = "Colbothside"
        Me.Colbothside.Visible = True
        Me.Colbothside.VisibleIndex = 12
        '
        'Colmaxorderbrok
        '
        Me.Colmaxorderbrok.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Colmaxorderbrok.AppearanceCell.Options.UseFont = True
        Me.Colmaxorderbrok.AppearanceCell.Options.UseTextOptions = True
        Me.Colmaxorderbrok.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Colmaxorderbrok.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.Colmaxorderbrok.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Colmaxorderbrok.AppearanceHeader.Options.UseFont = True
        Me.Colmaxorderbrok.AppearanceHeader.Options.UseTextOptions = True
        Me.Colmaxorderbrok.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Colmaxorderbrok.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.Colmaxorderbrok.Caption = "Max. No. Of Order Per Slip"
        Me.Colmaxorderbrok.ColumnEdit = Me.reptxteditbrok
        Me.Colmaxorderbrok.FieldName = "maxorderperslip"
        Me.Colmaxorderbrok.Name = "Colmaxorderbrok"
        Me.Colmaxorderbrok.Visible = True
        Me.Colmaxorderbrok.VisibleIndex = 13
        '
        'ColFarcontractbrok
        '
        Me.ColFarcontractbrok.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColFarcontractbrok.AppearanceCell.Options.UseFont = True
        Me.ColFarcontractbrok.AppearanceCell.Options.UseTextOptions = True
        Me.ColFarcontractbrok.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColFarcontractbrok.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ColFarcontractbrok.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(149327), 8.25!, System.Drawing.FontStyle.Bold)
        Me.ColFarcontractbrok.AppearanceHeader.Options.UseFont = True
        Me.ColFarcontractbrok.AppearanceHeader.Options.UseTextOptions = True
        Me.ColFarcontractbrok.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ColFarcontractbrok.Caption = "Far Contract Brok"
        Me.ColFarcontractbrok.ColumnEdit = Me.reptxteditbrok
        Me.ColFarcontractbrok.FieldName = "nfarcontractbrok"
        Me.ColFarcontractbrok.Name = "ColFarcontractbrok"
        Me.ColFarcontractbrok.Visible = True
        Me.ColFarcontractbrok.VisibleIndex = 14
        '
        'ColMinOrderbrok
        '
        Me.ColMinOrderbrok.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColMinOrderbrok.AppearanceCell.Options.UseFont = True
        Me.ColMinOrderbrok.AppearanceCell.Options.UseTextOptions = True
        Me.ColMinOrderbrok.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColMinOrderbrok.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ColMinOrderbrok.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColMinOrderbrok.AppearanceHeader.Options.UseFont = True
        Me.ColMinOrderbrok.AppearanceHeader.Options.UseTextOptions = True
        Me.ColMinOrderbrok.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColMinOrderbrok.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ColMinOrderbrok.Caption = "Min Total Contract Limit"
        Me.ColMinOrderbrok.ColumnEdit = Me.reptxteditbrok
        Me.ColMinOrderbrok.FieldName = "minlimit"
        Me.ColMinOrderbrok.Name = "ColMinOrderbrok"
        Me.ColMinOrderbrok.Visible = True
        Me.ColMinOrderbrok.VisibleIndex = 15
        '
        'Colfototalcontractlimit
        '
        Me.Colfototalcontractlimit.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Colfototalcontractlimit.AppearanceCell.Options.UseFont = True
        Me.Colfototalcontractlimit.AppearanceCell.Options.UseTextOptions = True
        Me.Colfototalcontractlimit.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Colfototalcontractlimit.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.Colfototalcontractlimit.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Colfototalcontractlimit.AppearanceHeader.Options.UseFont = True
        Me.Colfototalcontractlimit.AppearanceHeader.Options.UseTextOptions = True
        Me.Colfototalcontractlimit.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.Colfototalcontractlimit.Caption = "Min.Fo.Cont Total limit"
        Me.Colfototalcontractlimit.ColumnEdit = Me.reptxteditbrok
        Me.Colfototalcontractlimit.FieldName = "minfofarlimit"
        Me.Colfototalcontractlimit.Name = "Colfototalcontractlimit"
        Me.Colfototalcontractlimit.Visible = True
        Me.Colfototalcontractlimit.VisibleIndex = 16
        '
        'ColMinBrokCashtotal
        '
        Me.ColMinBrokCashtotal.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.ColMinBrokCashtotal.AppearanceCell.Options.UseFont = True
        Me.ColMinBrokCashtotal.AppearanceCell.Options.UseTextOptions = True
        Me.ColMinBrokCashtotal.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColMinBrokCashtotal.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ColMinBrokCashtotal.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColMinBrokCashtotal.AppearanceHeader.Options.UseFont = True
        Me.ColMinBrokCashtotal.AppearanceHeader.Options.UseTextOptions = True
        Me.ColMinBrokCashtotal.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColMinBrokCashtotal.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ColMinBrokCashtotal.Caption = "Max Cash Cont Limit"
        Me.ColMinBrokCashtotal.ColumnEdit = Me.reptxteditbrok
        Me.ColMinBrokCashtotal.FieldName = "maxcashlimit"
        Me.ColMinBrokCashtotal.Name = "ColMinBrokCashtotal"
        Me.ColMinBrokCashtotal.Visible = True
        Me.ColMinBrokCashtotal.VisibleIndex = 17
        '
        'colminordleg2brok
        '
        Me.colminordleg2brok.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colminordleg2brok.AppearanceCell.Options.UseFont = True
        Me.colminordleg2brok.AppearanceCell.Options.UseTextOptions = True
        Me.colminordleg2brok.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colminordleg2brok.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colminordleg2brok.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colminordleg2brok.AppearanceHeader.Options.UseFont = True
        Me.colminordleg2brok.AppearanceHeader.Options.UseTextOptions = True
        Me.colminordleg2brok.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colminordleg2brok.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colminordleg2brok.Caption = "Min.No.Of Facing order for Slip"
        Me.colminordleg2brok.ColumnEdit = Me.reptxteditbrok
        Me.colminordleg2brok.FieldName = "minordleg2brok"
        Me.colminordleg2brok.Name = "colminordleg2brok"
        Me.colminordleg2brok.Visible = True
        Me.colminordleg2brok.VisibleIndex = 18
        '
        'Coltotalmin
        '
        Me.Coltotalmin.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Coltotalmin.AppearanceCell.Options.UseFont = True
        Me.Coltotalmin.AppearanceCell.Options.UseTextOptions = True
        Me.Coltotalmin.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Coltotalmin.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.Coltotalmin.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Coltotalmin.AppearanceHeader.Options.UseFont = True
        Me.Coltotalmin.AppearanceHeader.Options.UseTextOptions = True
        Me.Coltotalmin.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.Coltotalmin.Caption = "Total Min. Limit Order + other Cash"
        Me.Coltotalmin.ColumnEdit = Me.reptxteditbrok
        Me.Coltotalmin.FieldName = "minvolcashlimit"
        Me.Coltotalmin.Name = "Coltotalmin"
        Me.Coltotalmin.Visible = True
        Me.Coltotalmin.VisibleIndex = 19
        '
        'colopen
        '
        Me.colopen.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colopen.AppearanceCell.Options.UseFont = True
        Me.colopen.AppearanceCell.Options.UseTextOptions = True
        Me.colopen.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colopen.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colopen.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colopen.AppearanceHeader.Options.UseFont = True
        Me.colopen.AppearanceHeader.Options.UseTextOptions = True
        Me.colopen.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colopen.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colopen.Caption = "Min. Open Position"
        Me.colopen.ColumnEdit = Me.reptxteditbrok
        Me.colopen.FieldName = "minopenpos"
        Me.colopen.Name = "colopen"
        Me.colopen.Visible = True
        Me.colopen.VisibleIndex = 20
        '
        'colOpenlot
        '
        Me.colOpenlot.AppearanceCell.Options.UseTextOptions = True
        Me.colOpenlot.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colOpenlot.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colOpenlot.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(149327), 8.25!, System.Drawing.FontStyle.Bold)
        Me.colOpenlot.AppearanceHeader.Options.UseFont = True
        Me.colOpenlot.AppearanceHeader.Options.UseTextOptions = True
        Me.colOpenlot.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colOpenlot.Caption = "Min. No. of Lot in Open Position"
        Me.colOpenlot.ColumnEdit = Me.reptxteditbrok
        Me.colOpenlot.FieldName = "minlotsopenpos"
        Me.colOpenlot.Name = "colOpenlot"
        Me.colOpenlot.Visible = True
        Me.colOpenlot.VisibleIndex = 21
        '
        'frmDisplayConScripBrok
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1032, 451)
        Me.Name = "frmDisplayConScripBrok"
        Me.Text = "Scrip Brok Slab"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlNarration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlNarration.ResumeLayout(False)
        CType(Me.chkIsBrokDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConScripbrokslab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwConScripbrokslab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepTxtScripCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxteditbrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repcmbedit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepCboYesNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
