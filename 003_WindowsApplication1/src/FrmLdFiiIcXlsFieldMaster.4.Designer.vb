Partial Class FrmLdFiiIcXlsFieldMaster
    Inherits WindowsApplication1.FrmLdBase

    '''<summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLdFiiIcXlsFieldMaster))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.LayCtrlSubGroup = New DevExpress.XtraLayout.LayoutControl
        Me.cboEditSegment = New DevExpress.XtraEditors.ComboBoxEdit
        Me.seFormatNo = New DevExpress.XtraEditors.SpinEdit
        Me.seProfileFormatNo = New DevExpress.XtraEditors.SpinEdit
        Me.ctxtProfileClientCode = New DevExpress.XtraEditors.TextEdit
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.TabCtrlSelection = New DevExpress.XtraTab.XtraTabControl
        Me.tabpgselection = New DevExpress.XtraTab.XtraTabPage
        Me.grConSelectionCriteria = New DevExpress.XtraGrid.GridControl
        Me.grVwSelectionCriteria = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colSelection = New DevExpress.XtraGrid.Columns.GridColumn
        Me.repleSelection = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colOrderSet = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colActive = New DevExpress.XtraGrid.Columns.GridColumn
        Me.repchkEditHidden = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.colCaption = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colPrefix = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSuffix = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFormat = New DevExpress.XtraGrid.Columns.GridColumn
        Me.repCboFormat = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.colRetriveField = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGroupField = New DevExpress.XtraGrid.Columns.GridColumn
        Me.reptxtCapt_Pre_Sufix = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.leSelection = New DevExpress.XtraEditors.LookUpEdit
        Me.ceActive = New DevExpress.XtraEditors.CheckEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.CboDateFormat = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.beAddRemRow = New DevExpress.XtraEditors.ButtonEdit
        Me.ctxtSuffix = New DevExpress.XtraEditors.TextEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.ctxtPrefix = New DevExpress.XtraEditors.TextEdit
        Me.ctxtCaptionHeader = New DevExpress.XtraEditors.TextEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tabpgDefaultValue = New DevExpress.XtraTab.XtraTabPage
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.imgCboShowHeadInOp = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.imgCboBuySellSepSheet = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.ctxtFileSeparator = New DevExpress.XtraEditors.TextEdit
        Me.ceVerticalContract = New DevExpress.XtraEditors.CheckEdit
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cboFileType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.meMailBody = New DevExpress.XtraEditors.MemoExEdit
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl
        Me.ctxtMailSubject = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl
        Me.ctxtEmailId = New DevExpress.XtraEditors.TextEdit
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.ceShowGrpByDetail = New DevExpress.XtraEditors.CheckEdit
        Me.ceTradeWiseDetails = New DevExpress.XtraEditors.CheckEdit
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ctxtFileNaming = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.ctxtDefaultSqOffSell = New DevExpress.XtraEditors.TextEdit
        Me.ctxtDefaultSqOffBuy = New DevExpress.XtraEditors.TextEdit
        Me.grConDefaultValue_Exch = New DevExpress.XtraGrid.GridControl
        Me.grVwDefaultValue_Exch = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colExchange = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colExchPrefix = New DevExpress.XtraGrid.Columns.GridColumn
        Me.reptxtExchPrefix = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.colExchSuffix = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.ctxtDefaultSell = New DevExpress.XtraEditors.TextEdit
        Me.ctxtDefaultBuy = New DevExpress.XtraEditors.TextEdit
        Me.cboExchFileOutput = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.tabpgHeadFooter = New DevExpress.XtraTab.XtraTabPage
        Me.grConHeaderFooter = New DevExpress.XtraGrid.GridControl
        Me.grVwHeaderFooter = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colInfo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHeader = New DevExpress.XtraGrid.Columns.GridColumn
        Me.reptxtheader = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.colFooter = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlSubGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlSubGroup.SuspendLayout()
        CType(Me.cboEditSegment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seFormatNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seProfileFormatNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProfileClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabCtrlSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCtrlSelection.SuspendLayout()
        Me.tabpgselection.SuspendLayout()
        CType(Me.grConSelectionCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwSelectionCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repleSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repchkEditHidden, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCboFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxtCapt_Pre_Sufix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.leSelection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboDateFormat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.beAddRemRow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSuffix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPrefix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCaptionHeader.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpgDefaultValue.SuspendLayout()
        CType(Me.imgCboShowHeadInOp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCboBuySellSepSheet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFileSeparator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceVerticalContract.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.cboFileType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.meMailBody.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMailSubject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.ceShowGrpByDetail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceTradeWiseDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.ctxtFileNaming.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ctxtDefaultSqOffSell.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDefaultSqOffBuy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConDefaultValue_Exch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwDefaultValue_Exch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxtExchPrefix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ctxtDefaultSell.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDefaultBuy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboExchFileOutput.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpgHeadFooter.SuspendLayout()
        CType(Me.grConHeaderFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwHeaderFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxtheader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.TabCtrlSelection)
        Me.MainPanel.Controls.Add(Me.LayCtrlSubGroup)
        Me.MainPanel.Size = New System.Drawing.Size(691, 405)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlSubGroup, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.TabCtrlSelection, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 399)
        Me.grConAllData.Size = New System.Drawing.Size(687, 4)
        Me.grConAllData.Visible = False
        '
        'LayCtrlSubGroup
        '
        Me.LayCtrlSubGroup.Controls.Add(Me.cboEditSegment)
        Me.LayCtrlSubGroup.Controls.Add(Me.seFormatNo)
        Me.LayCtrlSubGroup.Controls.Add(Me.seProfileFormatNo)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtProfileClientCode)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtClientName)
        Me.LayCtrlSubGroup.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlSubGroup.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtClientCode)
        Me.LayCtrlSubGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayCtrlSubGroup.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13})
        Me.LayCtrlSubGroup.Images = Me.imageCollection1
        Me.LayCtrlSubGroup.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlSubGroup.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlSubGroup.Name = "LayCtrlSubGroup"
        Me.LayCtrlSubGroup.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(385, 496, 250, 350)
        Me.LayCtrlSubGroup.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlSubGroup.Root = Me.laygrpRoot
        Me.LayCtrlSubGroup.Size = New System.Drawing.Size(687, 143)
        Me.LayCtrlSubGroup.StyleController = Me.StyleController
        Me.LayCtrlSubGroup.TabIndex = 0
        Me.LayCtrlSubGroup.Text = "LayoutControl1"
        '
        'cboEditSegment
        '
        Me.cboEditSegment.Location = New System.Drawing.Point(90, 81)
        Me.cboEditSegment.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cboEditSegment.Name = "cboEditSegment"
        Me.cboEditSegment.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEditSegment.Properties.Appearance.Options.UseFont = True
        Me.cboEditSegment.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboEditSegment.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboEditSegment.Properties.Items.AddRange(New Object() {"Derivative Segment", "Cash Segment"})
        Me.cboEditSegment.Properties.NullText = "Derivative Segment"
        Me.cboEditSegment.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboEditSegment.Size = New System.Drawing.Size(131, 20)
        Me.cboEditSegment.StyleController = Me.LayCtrlSubGroup
        Me.cboEditSegment.TabIndex = 30
        '
        'seFormatNo
        '
        Me.seFormatNo.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seFormatNo.Location = New System.Drawing.Point(296, 81)
        Me.seFormatNo.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.seFormatNo.Name = "seFormatNo"
        Me.seFormatNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.seFormatNo.Properties.Appearance.Options.UseFont = True
        Me.seFormatNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.seFormatNo.Properties.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.seFormatNo.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seFormatNo.Size = New System.Drawing.Size(98, 20)
        Me.seFormatNo.StyleController = Me.LayCtrlSubGroup
        Me.seFormatNo.TabIndex = 29
        '
        'seProfileFormatNo
        '
        Me.seProfileFormatNo.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seProfileFormatNo.Location = New System.Drawing.Point(299, 137)
        Me.seProfileFormatNo.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.seProfileFormatNo.Name = "seProfileFormatNo"
        Me.seProfileFormatNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.seProfileFormatNo.Properties.Appearance.Options.UseFont = True
        Me.seProfileFormatNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.seProfileFormatNo.Properties.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.seProfileFormatNo.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seProfileFormatNo.Size = New System.Drawing.Size(90, 20)
        Me.seProfileFormatNo.StyleController = Me.LayCtrlSubGroup
        Me.seProfileFormatNo.TabIndex = 28
        '
        'ctxtProfileClientCode
        '
        Me.ctxtProfileClientCode.Location = New System.Drawing.Point(90, 137)
        Me.ctxtProfileClientCode.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtProfileClientCode.Name = "ctxtProfileClientCode"
        Me.ctxtProfileClientCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtProfileClientCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtProfileClientCode.Size = New System.Drawing.Size(135, 20)
        Me.ctxtProfileClientCode.StyleController = Me.LayCtrlSubGroup
        Me.ctxtProfileClientCode.TabIndex = 27
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Enabled = False
        Me.ctxtClientName.Location = New System.Drawing.Point(225, 57)
        Me.ctxtClientName.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Size = New System.Drawing.Size(169, 20)
        Me.ctxtClientName.StyleController = Me.LayCtrlSubGroup
        Me.ctxtClientName.TabIndex = 26
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grconFirmDetails.Location = New System.Drawing.Point(403, 56)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(254, 101)
        Me.grconFirmDetails.TabIndex = 14
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4})
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Select "
        Me.GridColumn1.ColumnEdit = Me.RepChkSelect
        Me.GridColumn1.FieldName = "SELECT"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 338
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style7
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.ValueChecked = "1"
        Me.RepChkSelect.ValueGrayed = "0"
        Me.RepChkSelect.ValueUnchecked = "0"
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "FIRM CODE"
        Me.GridColumn2.FieldName = "CUSERFIRMCODE"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Firm Name"
        Me.GridColumn3.FieldName = "FIRMNAME"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        Me.GridColumn3.Width = 842
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "GroupCode"
        Me.GridColumn4.FieldName = "OOWNCODE"
        Me.GridColumn4.Name = "GridColumn4"
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(90, 33)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(304, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlSubGroup
        Me.chkCboEditFirmNo.TabIndex = 12
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.Location = New System.Drawing.Point(90, 57)
        Me.ctxtClientCode.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Properties.MaxLength = 10
        Me.ctxtClientCode.Size = New System.Drawing.Size(131, 20)
        Me.ctxtClientCode.StyleController = Me.LayCtrlSubGroup
        Me.ctxtClientCode.TabIndex = 13
        Me.ctxtClientCode.Tag = "!@#$%^*+~`<>?':;{}[],."""""
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(305, 265)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "industry-icon.png")
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = "LayoutControlGroup1"
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5})
        Me.laygrpRoot.Location = New System.Drawing.Point(0, 0)
        Me.laygrpRoot.Name = "Root"
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 0)
        Me.laygrpRoot.Size = New System.Drawing.Size(670, 166)
        Me.laygrpRoot.Text = "Root"
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.CaptionImage = CType(resources.GetObject("LayoutControlGroup5.CaptionImage"), System.Drawing.Image)
        Me.LayoutControlGroup5.CaptionImageIndex = 3
        Me.LayoutControlGroup5.CustomizationFormText = "  SubGroup Details"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem1, Me.LayoutControlItem1, Me.SimpleLabelItem2, Me.LayoutControlItem2, Me.SimpleLabelItem11, Me.LayoutControlGroup2, Me.LayoutControlItem3, Me.SimpleLabelItem3, Me.LayoutControlItem6, Me.SimpleSeparator1, Me.LayoutControlItem7, Me.LayoutControlGroup1})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 0)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(666, 164)
        Me.LayoutControlGroup5.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup5.Text = "  Fii : IC - XLS Field Details"
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.SimpleLabelItem1.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem1.CustomizationFormText = " Firm"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(82, 24)
        Me.SimpleLabelItem1.Text = "   Firm Name"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(62, 14)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(82, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(308, 24)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.SimpleLabelItem2.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem2.CustomizationFormText = " SubGroup Code "
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(82, 24)
        Me.SimpleLabelItem2.Text = "   Client Code"
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(67, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtClientCode
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(82, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(135, 24)
        Me.LayoutControlItem2.Tag = "Mandatory"
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'SimpleLabelItem11
        '
        Me.SimpleLabelItem11.AllowHotTrack = False
        Me.SimpleLabelItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.SimpleLabelItem11.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem11.CustomizationFormText = " SubGroup Name"
        Me.SimpleLabelItem11.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem11.Name = "SimpleLabelItem11"
        Me.SimpleLabelItem11.Size = New System.Drawing.Size(82, 24)
        Me.SimpleLabelItem11.Text = "   Segment"
        Me.SimpleLabelItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem11.TextSize = New System.Drawing.Size(53, 14)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Firm Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(390, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(268, 133)
        Me.LayoutControlGroup2.Text = "Firm Details"
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.grconFirmDetails
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(258, 105)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtClientName
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(217, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(173, 24)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.SimpleLabelItem3.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem3.CustomizationFormText = " Telephone No"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(217, 48)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(71, 24)
        Me.SimpleLabelItem3.Text = " Format No."
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(57, 14)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.seFormatNo
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(288, 48)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(102, 24)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 72)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(390, 2)
        Me.SimpleSeparator1.Text = "SimpleSeparator1"
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cboEditSegment
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(82, 48)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(135, 24)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImage = CType(resources.GetObject("LayoutControlGroup1.CaptionImage"), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageIndex = 2
        Me.LayoutControlGroup1.CustomizationFormText = " Profile Setting"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem5, Me.SimpleLabelItem4, Me.SimpleLabelItem5})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 74)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(390, 59)
        Me.LayoutControlGroup1.Text = " Profile Setting ( Copy Client Profile Setting From )"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtProfileClientCode
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(77, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(139, 24)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.seProfileFormatNo
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(286, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(94, 24)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.SimpleLabelItem4.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem4.CustomizationFormText = "  Client Code"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(77, 24)
        Me.SimpleLabelItem4.Text = "  Client Code"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(64, 14)
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.SimpleLabelItem5.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem5.CustomizationFormText = " Format No."
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(216, 0)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(70, 24)
        Me.SimpleLabelItem5.Text = " Format No."
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(57, 14)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "Firm Details"
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(609, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(315, 296)
        Me.LayoutControlGroup3.Text = "Firm Details"
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "Firm Details"
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(609, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup4.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(315, 296)
        Me.LayoutControlGroup4.Text = "Firm Details"
        '
        'TabCtrlSelection
        '
        Me.TabCtrlSelection.AppearancePage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabCtrlSelection.AppearancePage.Header.Options.UseFont = True
        Me.TabCtrlSelection.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.TabCtrlSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabCtrlSelection.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.TabCtrlSelection.Location = New System.Drawing.Point(2, 145)
        Me.TabCtrlSelection.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabCtrlSelection.Name = "TabCtrlSelection"
        Me.TabCtrlSelection.SelectedTabPage = Me.tabpgselection
        Me.TabCtrlSelection.Size = New System.Drawing.Size(687, 254)
        Me.TabCtrlSelection.TabIndex = 1
        Me.TabCtrlSelection.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabpgselection, Me.tabpgDefaultValue, Me.tabpgHeadFooter})
        '
        'tabpgselection
        '
        Me.tabpgselection.Appearance.Header.Options.UseTextOptions = True
        Me.tabpgselection.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabpgselection.Controls.Add(Me.grConSelectionCriteria)
        Me.tabpgselection.Controls.Add(Me.PanelControl1)
        Me.tabpgselection.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tabpgselection.Name = "tabpgselection"
        Me.tabpgselection.Size = New System.Drawing.Size(681, 227)
        Me.tabpgselection.Text = " [ &1 ] Selection Criteria"
        '
        'grConSelectionCriteria
        '
        Me.grConSelectionCriteria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConSelectionCriteria.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grConSelectionCriteria.Location = New System.Drawing.Point(0, 50)
        Me.grConSelectionCriteria.MainView = Me.grVwSelectionCriteria
        Me.grConSelectionCriteria.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grConSelectionCriteria.Name = "grConSelectionCriteria"
        Me.grConSelectionCriteria.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repleSelection, Me.repCboFormat, Me.reptxtCapt_Pre_Sufix, Me.repchkEditHidden})
        Me.grConSelectionCriteria.Size = New System.Drawing.Size(681, 177)
        Me.grConSelectionCriteria.TabIndex = 1
        Me.grConSelectionCriteria.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwSelectionCriteria})
        '
        'grVwSelectionCriteria
        '
        Me.grVwSelectionCriteria.ColumnPanelRowHeight = 40
        Me.grVwSelectionCriteria.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelection, Me.colOrderSet, Me.colActive, Me.colCaption, Me.colPrefix, Me.colSuffix, Me.colFormat, Me.colRetriveField, Me.colGroupField})
        Me.grVwSelectionCriteria.GridControl = Me.grConSelectionCriteria
        Me.grVwSelectionCriteria.Name = "grVwSelectionCriteria"
        Me.grVwSelectionCriteria.OptionsBehavior.FocusLeaveOnTab = True
        Me.grVwSelectionCriteria.OptionsSelection.MultiSelect = True
        Me.grVwSelectionCriteria.OptionsView.ShowGroupPanel = False
        Me.grVwSelectionCriteria.RowHeight = 2
        '
        'colSelection
        '
        Me.colSelection.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelection.AppearanceCell.Options.UseFont = True
        Me.colSelection.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colSelection.AppearanceHeader.Options.UseFont = True
        Me.colSelection.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelection.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelection.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colSelection.Caption = "Selection"
        Me.colSelection.ColumnEdit = Me.repleSelection
        Me.colSelection.FieldName = "Selection"
        Me.colSelection.Name = "colSelection"
        Me.colSelection.Visible = True
        Me.colSelection.VisibleIndex = 0
        Me.colSelection.Width = 299
        '
        'repleSelection
        '
        Me.repleSelection.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.repleSelection.AppearanceDropDownHeader.Options.UseFont = True
        Me.repleSelection.AutoHeight = False
        Me.repleSelection.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repleSelection.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repleSelection.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Selection", 120, "Selection"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CashFieldValue", "CashFieldValue", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CashGroup", "CashGroup", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FoFieldValue", "FoFieldValue", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FoGroup", "FoGroup", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.repleSelection.DisplayMember = "Selection"
        Me.repleSelection.Name = "repleSelection"
        Me.repleSelection.NullText = ""
        Me.repleSelection.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        Me.repleSelection.ValueMember = "Selection"
        '
        'colOrderSet
        '
        Me.colOrderSet.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colOrderSet.AppearanceCell.Options.UseFont = True
        Me.colOrderSet.AppearanceCell.Options.UseTextOptions = True
        Me.colOrderSet.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colOrderSet.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colOrderSet.AppearanceHeader.Options.UseFont = True
        Me.colOrderSet.AppearanceHeader.Options.UseTextOptions = True
        Me.colOrderSet.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colOrderSet.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colOrderSet.Caption = "Order Set"
        Me.colOrderSet.FieldName = "OrderNo"
        Me.colOrderSet.Name = "colOrderSet"
        Me.colOrderSet.OptionsColumn.AllowEdit = False
        Me.colOrderSet.Visible = True
        Me.colOrderSet.VisibleIndex = 1
        Me.colOrderSet.Width = 65
        '
        'colActive
        '
        Me.colActive.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colActive.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colActive.AppearanceHeader.Options.UseFont = True
        Me.colActive.AppearanceHeader.Options.UseTextOptions = True
        Me.colActive.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colActive.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colActive.Caption = " Active/ Hidden"
        Me.colActive.ColumnEdit = Me.repchkEditHidden
        Me.colActive.FieldName = "ExcelColumn"
        Me.colActive.Name = "colActive"
        Me.colActive.Visible = True
        Me.colActive.VisibleIndex = 2
        Me.colActive.Width = 97
        '
        'repchkEditHidden
        '
        Me.repchkEditHidden.AutoHeight = False
        Me.repchkEditHidden.Caption = "Check"
        Me.repchkEditHidden.Name = "repchkEditHidden"
        Me.repchkEditHidden.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.repchkEditHidden.ValueChecked = CType(1, Short)
        Me.repchkEditHidden.ValueGrayed = CType(0, Short)
        Me.repchkEditHidden.ValueUnchecked = CType(0, Short)
        '
        'colCaption
        '
        Me.colCaption.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCaption.AppearanceCell.Options.UseFont = True
        Me.colCaption.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colCaption.AppearanceHeader.Options.UseFont = True
        Me.colCaption.AppearanceHeader.Options.UseTextOptions = True
        Me.colCaption.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCaption.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colCaption.Caption = "Caption / Header"
        Me.colCaption.FieldName = "Caption"
        Me.colCaption.Name = "colCaption"
        Me.colCaption.Visible = True
        Me.colCaption.VisibleIndex = 3
        Me.colCaption.Width = 196
        '
        'colPrefix
        '
        Me.colPrefix.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colPrefix.AppearanceCell.Options.UseFont = True
        Me.colPrefix.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colPrefix.AppearanceHeader.Options.UseFont = True
        Me.colPrefix.AppearanceHeader.Options.UseTextOptions = True
        Me.colPrefix.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPrefix.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colPrefix.Caption = "Prefix Value"
        Me.colPrefix.FieldName = "Prefix"
        Me.colPrefix.Name = "colPrefix"
        Me.colPrefix.Visible = True
        Me.colPrefix.VisibleIndex = 4
        Me.colPrefix.Width = 152
        '
        'colSuffix
        '
        Me.colSuffix.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSuffix.AppearanceCell.Options.UseFont = True
        Me.colSuffix.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colSuffix.AppearanceHeader.Options.UseFont = True
        Me.colSuffix.AppearanceHeader.Options.UseTextOptions = True
        Me.colSuffix.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSuffix.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colSuffix.Caption = "Suffix Value"
        Me.colSuffix.FieldName = "Suffix"
        Me.colSuffix.Name = "colSuffix"
        Me.colSuffix.Visible = True
        Me.colSuffix.VisibleIndex = 5
        Me.colSuffix.Width = 141
        '
        'colFormat
        '
        Me.colFormat.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colFormat.AppearanceCell.Options.UseFont = True
        Me.colFormat.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colFormat.AppearanceHeader.Options.UseFont = True
        Me.colFormat.AppearanceHeader.Options.UseTextOptions = True
        Me.colFormat.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFormat.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.colFormat.Caption = "Format"
        Me.colFormat.ColumnEdit = Me.repCboFormat
        Me.colFormat.FieldName = "Format"
        Me.colFormat.Name = "colFormat"
        Me.colFormat.Visible = True
        Me.colFormat.VisibleIndex = 6
        Me.colFormat.Width = 230
        '
        'repCboFormat
        '
        Me.repCboFormat.AutoHeight = False
        Me.repCboFormat.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repCboFormat.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repCboFormat.Items.AddRange(New Object() {"DD-MM-YYYY", "DDMMYYYY", "YYYYMMDD", "MMDDYYYY", "DD/MM/YYYY", "MM-DD-YYYY", "MM/DD/YYYY", "YYYY-DD-MM", "YYYY/MM/DD", "YYYY-MM-DD", "DD-MON-YYYY", "MON-DD-YYYY", "YYYY-DD-MON", "YYYY-MON-DD", "DDMMYY", "DD-MM-YY", "DD/MM/YY", "MMYY"})
        Me.repCboFormat.Name = "repCboFormat"
        Me.repCboFormat.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colRetriveField
        '
        Me.colRetriveField.Caption = "Retrieve Field"
        Me.colRetriveField.FieldName = "RetrieveField"
        Me.colRetriveField.Name = "colRetriveField"
        '
        'colGroupField
        '
        Me.colGroupField.Caption = "Group Field"
        Me.colGroupField.FieldName = "GroupField"
        Me.colGroupField.Name = "colGroupField"
        '
        'reptxtCapt_Pre_Sufix
        '
        Me.reptxtCapt_Pre_Sufix.AutoHeight = False
        Me.reptxtCapt_Pre_Sufix.MaxLength = 50
        Me.reptxtCapt_Pre_Sufix.Name = "reptxtCapt_Pre_Sufix"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.Label7)
        Me.PanelControl1.Controls.Add(Me.Label6)
        Me.PanelControl1.Controls.Add(Me.leSelection)
        Me.PanelControl1.Controls.Add(Me.ceActive)
        Me.PanelControl1.Controls.Add(Me.Label1)
        Me.PanelControl1.Controls.Add(Me.CboDateFormat)
        Me.PanelControl1.Controls.Add(Me.Label5)
        Me.PanelControl1.Controls.Add(Me.beAddRemRow)
        Me.PanelControl1.Controls.Add(Me.ctxtSuffix)
        Me.PanelControl1.Controls.Add(Me.Label4)
        Me.PanelControl1.Controls.Add(Me.ctxtPrefix)
        Me.PanelControl1.Controls.Add(Me.ctxtCaptionHeader)
        Me.PanelControl1.Controls.Add(Me.Label2)
        Me.PanelControl1.Controls.Add(Me.Label3)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(681, 50)
        Me.PanelControl1.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.Label7.Location = New System.Drawing.Point(582, 5)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 14)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "[ Add/Remove Row ]"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 14)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "[ Selection ]"
        '
        'leSelection
        '
        Me.leSelection.Location = New System.Drawing.Point(8, 23)
        Me.leSelection.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.leSelection.Name = "leSelection"
        Me.leSelection.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.leSelection.Properties.Appearance.Options.UseFont = True
        Me.leSelection.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leSelection.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.leSelection.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSelection.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leSelection.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Selection", 120, "Selection "), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CashFieldValue", "CashFieldValue", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CashGroup", "CashGroup", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FoFieldValue", "FoFieldValue", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FoGroup", "FoGroup", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leSelection.Properties.DisplayMember = "Selection"
        Me.leSelection.Properties.NullText = ""
        Me.leSelection.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        Me.leSelection.Properties.ValueMember = "Selection"
        Me.leSelection.Size = New System.Drawing.Size(160, 20)
        Me.leSelection.TabIndex = 0
        '
        'ceActive
        '
        Me.ceActive.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ceActive.Location = New System.Drawing.Point(544, 25)
        Me.ceActive.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ceActive.Name = "ceActive"
        Me.ceActive.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ceActive.Properties.Appearance.Options.UseFont = True
        Me.ceActive.Properties.Caption = ""
        Me.ceActive.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.ceActive.Properties.ValueChecked = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ceActive.Properties.ValueGrayed = New Decimal(New Integer() {0, 0, 0, 0})
        Me.ceActive.Properties.ValueUnchecked = New Decimal(New Integer() {0, 0, 0, 0})
        Me.ceActive.Size = New System.Drawing.Size(20, 19)
        Me.ceActive.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.Label1.Location = New System.Drawing.Point(171, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "[ Caption / Header ]"
        '
        'CboDateFormat
        '
        Me.CboDateFormat.Location = New System.Drawing.Point(436, 23)
        Me.CboDateFormat.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CboDateFormat.Name = "CboDateFormat"
        Me.CboDateFormat.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CboDateFormat.Properties.Appearance.Options.UseFont = True
        Me.CboDateFormat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboDateFormat.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.CboDateFormat.Properties.Items.AddRange(New Object() {"DD-MM-YYYY", "DDMMYYYY", "YYYYMMDD", "MMDDYYYY", "DD/MM/YYYY", "MM-DD-YYYY", "MM/DD/YYYY", "YYYY-DD-MM", "YYYY/MM/DD", "YYYY-MM-DD", "DD-MON-YYYY", "MON-DD-YYYY", "YYYY-DD-MON", "YYYY-MON-DD", "DDMMYY", "DD-MM-YY", "DD/MM/YY", "MMYY"})
        Me.CboDateFormat.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CboDateFormat.Size = New System.Drawing.Size(90, 20)
        Me.CboDateFormat.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.Label5.Location = New System.Drawing.Point(530, 2)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 28)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "[ Active / " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Hidden ]"
        '
        'beAddRemRow
        '
        Me.beAddRemRow.Location = New System.Drawing.Point(592, 19)
        Me.beAddRemRow.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.beAddRemRow.Name = "beAddRemRow"
        Me.beAddRemRow.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.beAddRemRow.Properties.Appearance.Options.UseBackColor = True
        Me.beAddRemRow.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.beAddRemRow.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Add", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("beAddRemRow.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Add Row ( Shift + A )", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Remove", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("beAddRemRow.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Remove Row ( Shift + D )", Nothing, Nothing, True)})
        Me.beAddRemRow.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.beAddRemRow.Size = New System.Drawing.Size(74, 30)
        Me.beAddRemRow.TabIndex = 6
        '
        'ctxtSuffix
        '
        Me.ctxtSuffix.Location = New System.Drawing.Point(371, 23)
        Me.ctxtSuffix.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtSuffix.Name = "ctxtSuffix"
        Me.ctxtSuffix.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ctxtSuffix.Properties.Appearance.Options.UseFont = True
        Me.ctxtSuffix.Properties.MaxLength = 50
        Me.ctxtSuffix.Size = New System.Drawing.Size(62, 20)
        Me.ctxtSuffix.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.Label4.Location = New System.Drawing.Point(436, 8)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 14)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "[ Date Format ]"
        '
        'ctxtPrefix
        '
        Me.ctxtPrefix.Location = New System.Drawing.Point(306, 23)
        Me.ctxtPrefix.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtPrefix.Name = "ctxtPrefix"
        Me.ctxtPrefix.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ctxtPrefix.Properties.Appearance.Options.UseFont = True
        Me.ctxtPrefix.Properties.MaxLength = 50
        Me.ctxtPrefix.Size = New System.Drawing.Size(62, 20)
        Me.ctxtPrefix.TabIndex = 2
        '
        'ctxtCaptionHeader
        '
        Me.ctxtCaptionHeader.Location = New System.Drawing.Point(171, 23)
        Me.ctxtCaptionHeader.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtCaptionHeader.Name = "ctxtCaptionHeader"
        Me.ctxtCaptionHeader.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ctxtCaptionHeader.Properties.Appearance.Options.UseFont = True
        Me.ctxtCaptionHeader.Properties.MaxLength = 50
        Me.ctxtCaptionHeader.Size = New System.Drawing.Size(132, 20)
        Me.ctxtCaptionHeader.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.Label2.Location = New System.Drawing.Point(306, 8)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "[ Prefix ]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.Label3.Location = New System.Drawing.Point(371, 8)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "[ Suffix ]"
        '
        'tabpgDefaultValue
        '
        Me.tabpgDefaultValue.Appearance.Header.Options.UseTextOptions = True
        Me.tabpgDefaultValue.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabpgDefaultValue.Controls.Add(Me.LabelControl9)
        Me.tabpgDefaultValue.Controls.Add(Me.LabelControl8)
        Me.tabpgDefaultValue.Controls.Add(Me.LabelControl7)
        Me.tabpgDefaultValue.Controls.Add(Me.LabelControl6)
        Me.tabpgDefaultValue.Controls.Add(Me.imgCboShowHeadInOp)
        Me.tabpgDefaultValue.Controls.Add(Me.imgCboBuySellSepSheet)
        Me.tabpgDefaultValue.Controls.Add(Me.LabelControl5)
        Me.tabpgDefaultValue.Controls.Add(Me.ctxtFileSeparator)
        Me.tabpgDefaultValue.Controls.Add(Me.ceVerticalContract)
        Me.tabpgDefaultValue.Controls.Add(Me.GroupBox4)
        Me.tabpgDefaultValue.Controls.Add(Me.GroupBox5)
        Me.tabpgDefaultValue.Controls.Add(Me.GroupBox6)
        Me.tabpgDefaultValue.Controls.Add(Me.GroupBox7)
        Me.tabpgDefaultValue.Controls.Add(Me.GroupBox3)
        Me.tabpgDefaultValue.Controls.Add(Me.grConDefaultValue_Exch)
        Me.tabpgDefaultValue.Controls.Add(Me.GroupBox2)
        Me.tabpgDefaultValue.Controls.Add(Me.cboExchFileOutput)
        Me.tabpgDefaultValue.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tabpgDefaultValue.Name = "tabpgDefaultValue"
        Me.tabpgDefaultValue.Size = New System.Drawing.Size(590, 48)
        Me.tabpgDefaultValue.Text = " [ &2 ] Default Values"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Location = New System.Drawing.Point(9, 51)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(119, 14)
        Me.LabelControl9.TabIndex = 12
        Me.LabelControl9.Text = "[ Exchange Field Value ]"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Location = New System.Drawing.Point(497, 140)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(120, 14)
        Me.LabelControl8.TabIndex = 12
        Me.LabelControl8.Text = "Show Header in Output"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Location = New System.Drawing.Point(497, 99)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(125, 14)
        Me.LabelControl7.TabIndex = 11
        Me.LabelControl7.Text = "Buy/Sell Separate Sheet"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Location = New System.Drawing.Point(368, 120)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl6.TabIndex = 10
        Me.LabelControl6.Text = "Exch File Output"
        '
        'imgCboShowHeadInOp
        '
        Me.imgCboShowHeadInOp.Location = New System.Drawing.Point(625, 138)
        Me.imgCboShowHeadInOp.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.imgCboShowHeadInOp.Name = "imgCboShowHeadInOp"
        Me.imgCboShowHeadInOp.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imgCboShowHeadInOp.Properties.Appearance.Options.UseFont = True
        Me.imgCboShowHeadInOp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.imgCboShowHeadInOp.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.imgCboShowHeadInOp.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yes", New Decimal(New Integer() {1, 0, 0, 0}), 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("No", New Decimal(New Integer() {0, 0, 0, 0}), 0)})
        Me.imgCboShowHeadInOp.Properties.SmallImages = Me.ImageList1
        Me.imgCboShowHeadInOp.Size = New System.Drawing.Size(52, 22)
        Me.imgCboShowHeadInOp.TabIndex = 10
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "No.png")
        Me.ImageList1.Images.SetKeyName(1, "Yes.png")
        '
        'imgCboBuySellSepSheet
        '
        Me.imgCboBuySellSepSheet.Location = New System.Drawing.Point(625, 97)
        Me.imgCboBuySellSepSheet.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.imgCboBuySellSepSheet.Name = "imgCboBuySellSepSheet"
        Me.imgCboBuySellSepSheet.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imgCboBuySellSepSheet.Properties.Appearance.Options.UseFont = True
        Me.imgCboBuySellSepSheet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.imgCboBuySellSepSheet.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.imgCboBuySellSepSheet.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yes", New Decimal(New Integer() {1, 0, 0, 0}), 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("No", New Decimal(New Integer() {0, 0, 0, 0}), 0)})
        Me.imgCboBuySellSepSheet.Properties.SmallImages = Me.ImageList1
        Me.imgCboBuySellSepSheet.Size = New System.Drawing.Size(52, 22)
        Me.imgCboBuySellSepSheet.TabIndex = 7
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Location = New System.Drawing.Point(368, 141)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(70, 14)
        Me.LabelControl5.TabIndex = 6
        Me.LabelControl5.Text = "File Separator"
        '
        'ctxtFileSeparator
        '
        Me.ctxtFileSeparator.Location = New System.Drawing.Point(460, 138)
        Me.ctxtFileSeparator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtFileSeparator.Name = "ctxtFileSeparator"
        Me.ctxtFileSeparator.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ctxtFileSeparator.Properties.Appearance.Options.UseFont = True
        Me.ctxtFileSeparator.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFileSeparator.Properties.MaxLength = 1
        Me.ctxtFileSeparator.Size = New System.Drawing.Size(33, 20)
        Me.ctxtFileSeparator.TabIndex = 9
        '
        'ceVerticalContract
        '
        Me.ceVerticalContract.Location = New System.Drawing.Point(367, 97)
        Me.ceVerticalContract.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ceVerticalContract.Name = "ceVerticalContract"
        Me.ceVerticalContract.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ceVerticalContract.Properties.Appearance.Options.UseFont = True
        Me.ceVerticalContract.Properties.Caption = "Vertical Contract"
        Me.ceVerticalContract.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ceVerticalContract.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.ceVerticalContract.Properties.ValueChecked = "Y"
        Me.ceVerticalContract.Properties.ValueGrayed = "N"
        Me.ceVerticalContract.Properties.ValueUnchecked = "N"
        Me.ceVerticalContract.Size = New System.Drawing.Size(104, 19)
        Me.ceVerticalContract.TabIndex = 6
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboFileType)
        Me.GroupBox4.Controls.Add(Me.LabelControl10)
        Me.GroupBox4.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.GroupBox4.Location = New System.Drawing.Point(200, 52)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox4.Size = New System.Drawing.Size(163, 40)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "[ Default output File Type ]"
        '
        'cboFileType
        '
        Me.cboFileType.Location = New System.Drawing.Point(66, 15)
        Me.cboFileType.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cboFileType.Name = "cboFileType"
        Me.cboFileType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFileType.Properties.Appearance.Options.UseFont = True
        Me.cboFileType.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.cboFileType.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cboFileType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFileType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboFileType.Properties.Items.AddRange(New Object() {"Xls", "Csv", "Txt"})
        Me.cboFileType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboFileType.Size = New System.Drawing.Size(71, 20)
        Me.cboFileType.TabIndex = 0
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Location = New System.Drawing.Point(13, 17)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl10.TabIndex = 7
        Me.LabelControl10.Text = "File Type"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.meMailBody)
        Me.GroupBox5.Controls.Add(Me.LabelControl14)
        Me.GroupBox5.Controls.Add(Me.ctxtMailSubject)
        Me.GroupBox5.Controls.Add(Me.LabelControl13)
        Me.GroupBox5.Controls.Add(Me.LabelControl12)
        Me.GroupBox5.Controls.Add(Me.ctxtEmailId)
        Me.GroupBox5.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.GroupBox5.Location = New System.Drawing.Point(200, 159)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox5.Size = New System.Drawing.Size(477, 67)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "[ Default Email Details ]"
        '
        'meMailBody
        '
        Me.meMailBody.Location = New System.Drawing.Point(65, 43)
        Me.meMailBody.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.meMailBody.Name = "meMailBody"
        Me.meMailBody.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.meMailBody.Properties.Appearance.Options.UseFont = True
        Me.meMailBody.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.meMailBody.Properties.MaxLength = 2000
        Me.meMailBody.Size = New System.Drawing.Size(406, 20)
        Me.meMailBody.TabIndex = 2
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Location = New System.Drawing.Point(169, 19)
        Me.LabelControl14.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl14.TabIndex = 14
        Me.LabelControl14.Text = "Mail Subject"
        '
        'ctxtMailSubject
        '
        Me.ctxtMailSubject.Location = New System.Drawing.Point(261, 15)
        Me.ctxtMailSubject.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtMailSubject.Name = "ctxtMailSubject"
        Me.ctxtMailSubject.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ctxtMailSubject.Properties.Appearance.Options.UseFont = True
        Me.ctxtMailSubject.Properties.MaxLength = 200
        Me.ctxtMailSubject.Size = New System.Drawing.Size(210, 20)
        Me.ctxtMailSubject.TabIndex = 1
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Location = New System.Drawing.Point(12, 44)
        Me.LabelControl13.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(48, 14)
        Me.LabelControl13.TabIndex = 12
        Me.LabelControl13.Text = "Mail Body"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Location = New System.Drawing.Point(13, 19)
        Me.LabelControl12.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(41, 14)
        Me.LabelControl12.TabIndex = 10
        Me.LabelControl12.Text = "Email ID"
        '
        'ctxtEmailId
        '
        Me.ctxtEmailId.Location = New System.Drawing.Point(66, 16)
        Me.ctxtEmailId.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtEmailId.Name = "ctxtEmailId"
        Me.ctxtEmailId.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ctxtEmailId.Properties.Appearance.Options.UseFont = True
        Me.ctxtEmailId.Properties.MaxLength = 250
        Me.ctxtEmailId.Size = New System.Drawing.Size(97, 20)
        Me.ctxtEmailId.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ceShowGrpByDetail)
        Me.GroupBox6.Controls.Add(Me.ceTradeWiseDetails)
        Me.GroupBox6.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.GroupBox6.Location = New System.Drawing.Point(200, 96)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox6.Size = New System.Drawing.Size(163, 60)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "[ Default Trade Wise Details ]"
        '
        'ceShowGrpByDetail
        '
        Me.ceShowGrpByDetail.Location = New System.Drawing.Point(13, 36)
        Me.ceShowGrpByDetail.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ceShowGrpByDetail.Name = "ceShowGrpByDetail"
        Me.ceShowGrpByDetail.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ceShowGrpByDetail.Properties.Appearance.Options.UseFont = True
        Me.ceShowGrpByDetail.Properties.Caption = "Show Group By Detail"
        Me.ceShowGrpByDetail.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ceShowGrpByDetail.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.ceShowGrpByDetail.Properties.ValueChecked = "Y"
        Me.ceShowGrpByDetail.Properties.ValueGrayed = "N"
        Me.ceShowGrpByDetail.Properties.ValueUnchecked = "N"
        Me.ceShowGrpByDetail.Size = New System.Drawing.Size(125, 19)
        Me.ceShowGrpByDetail.TabIndex = 1
        '
        'ceTradeWiseDetails
        '
        Me.ceTradeWiseDetails.Location = New System.Drawing.Point(13, 16)
        Me.ceTradeWiseDetails.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ceTradeWiseDetails.Name = "ceTradeWiseDetails"
        Me.ceTradeWiseDetails.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ceTradeWiseDetails.Properties.Appearance.Options.UseFont = True
        Me.ceTradeWiseDetails.Properties.Caption = "Trade Wise Details"
        Me.ceTradeWiseDetails.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ceTradeWiseDetails.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.ceTradeWiseDetails.Properties.ValueChecked = "Y"
        Me.ceTradeWiseDetails.Properties.ValueGrayed = "N"
        Me.ceTradeWiseDetails.Properties.ValueUnchecked = "N"
        Me.ceTradeWiseDetails.Size = New System.Drawing.Size(125, 19)
        Me.ceTradeWiseDetails.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ctxtFileNaming)
        Me.GroupBox7.Controls.Add(Me.LabelControl11)
        Me.GroupBox7.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.GroupBox7.Location = New System.Drawing.Point(367, 52)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox7.Size = New System.Drawing.Size(310, 40)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "[ Default File Naming ]"
        '
        'ctxtFileNaming
        '
        Me.ctxtFileNaming.Location = New System.Drawing.Point(94, 14)
        Me.ctxtFileNaming.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtFileNaming.Name = "ctxtFileNaming"
        Me.ctxtFileNaming.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ctxtFileNaming.Properties.Appearance.Options.UseFont = True
        Me.ctxtFileNaming.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFileNaming.Properties.MaxLength = 200
        Me.ctxtFileNaming.Size = New System.Drawing.Size(212, 20)
        Me.ctxtFileNaming.TabIndex = 0
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Location = New System.Drawing.Point(10, 16)
        Me.LabelControl11.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl11.TabIndex = 8
        Me.LabelControl11.Text = "File Naming"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelControl3)
        Me.GroupBox3.Controls.Add(Me.LabelControl4)
        Me.GroupBox3.Controls.Add(Me.ctxtDefaultSqOffSell)
        Me.GroupBox3.Controls.Add(Me.ctxtDefaultSqOffBuy)
        Me.GroupBox3.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.GroupBox3.Location = New System.Drawing.Point(200, 6)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox3.Size = New System.Drawing.Size(192, 42)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "[ Default Square Off Buy/Sell Value ]"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Location = New System.Drawing.Point(100, 18)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl3.TabIndex = 7
        Me.LabelControl3.Text = "Sell"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Location = New System.Drawing.Point(13, 18)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl4.TabIndex = 6
        Me.LabelControl4.Text = "Buy"
        '
        'ctxtDefaultSqOffSell
        '
        Me.ctxtDefaultSqOffSell.Location = New System.Drawing.Point(124, 17)
        Me.ctxtDefaultSqOffSell.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtDefaultSqOffSell.Name = "ctxtDefaultSqOffSell"
        Me.ctxtDefaultSqOffSell.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ctxtDefaultSqOffSell.Properties.Appearance.Options.UseFont = True
        Me.ctxtDefaultSqOffSell.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDefaultSqOffSell.Properties.MaxLength = 10
        Me.ctxtDefaultSqOffSell.Size = New System.Drawing.Size(56, 20)
        Me.ctxtDefaultSqOffSell.TabIndex = 1
        '
        'ctxtDefaultSqOffBuy
        '
        Me.ctxtDefaultSqOffBuy.Location = New System.Drawing.Point(37, 17)
        Me.ctxtDefaultSqOffBuy.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtDefaultSqOffBuy.Name = "ctxtDefaultSqOffBuy"
        Me.ctxtDefaultSqOffBuy.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ctxtDefaultSqOffBuy.Properties.Appearance.Options.UseFont = True
        Me.ctxtDefaultSqOffBuy.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDefaultSqOffBuy.Properties.MaxLength = 10
        Me.ctxtDefaultSqOffBuy.Size = New System.Drawing.Size(56, 20)
        Me.ctxtDefaultSqOffBuy.TabIndex = 0
        '
        'grConDefaultValue_Exch
        '
        Me.grConDefaultValue_Exch.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grConDefaultValue_Exch.Location = New System.Drawing.Point(7, 66)
        Me.grConDefaultValue_Exch.MainView = Me.grVwDefaultValue_Exch
        Me.grConDefaultValue_Exch.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grConDefaultValue_Exch.Name = "grConDefaultValue_Exch"
        Me.grConDefaultValue_Exch.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reptxtExchPrefix})
        Me.grConDefaultValue_Exch.Size = New System.Drawing.Size(183, 160)
        Me.grConDefaultValue_Exch.TabIndex = 13
        Me.grConDefaultValue_Exch.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwDefaultValue_Exch})
        '
        'grVwDefaultValue_Exch
        '
        Me.grVwDefaultValue_Exch.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colExchange, Me.colExchPrefix, Me.colExchSuffix})
        Me.grVwDefaultValue_Exch.GridControl = Me.grConDefaultValue_Exch
        Me.grVwDefaultValue_Exch.Name = "grVwDefaultValue_Exch"
        Me.grVwDefaultValue_Exch.OptionsBehavior.FocusLeaveOnTab = True
        Me.grVwDefaultValue_Exch.OptionsView.ShowGroupPanel = False
        '
        'colExchange
        '
        Me.colExchange.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colExchange.AppearanceCell.Options.UseFont = True
        Me.colExchange.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colExchange.AppearanceHeader.Options.UseFont = True
        Me.colExchange.AppearanceHeader.Options.UseTextOptions = True
        Me.colExchange.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colExchange.Caption = "Exchange"
        Me.colExchange.FieldName = "Exchange"
        Me.colExchange.Name = "colExchange"
        Me.colExchange.Visible = True
        Me.colExchange.VisibleIndex = 0
        '
        'colExchPrefix
        '
        Me.colExchPrefix.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colExchPrefix.AppearanceCell.Options.UseFont = True
        Me.colExchPrefix.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colExchPrefix.AppearanceHeader.Options.UseFont = True
        Me.colExchPrefix.AppearanceHeader.Options.UseTextOptions = True
        Me.colExchPrefix.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colExchPrefix.Caption = "Prefix"
        Me.colExchPrefix.ColumnEdit = Me.reptxtExchPrefix
        Me.colExchPrefix.FieldName = "Prefix"
        Me.colExchPrefix.Name = "colExchPrefix"
        Me.colExchPrefix.Visible = True
        Me.colExchPrefix.VisibleIndex = 1
        '
        'reptxtExchPrefix
        '
        Me.reptxtExchPrefix.AutoHeight = False
        Me.reptxtExchPrefix.MaxLength = 100
        Me.reptxtExchPrefix.Name = "reptxtExchPrefix"
        '
        'colExchSuffix
        '
        Me.colExchSuffix.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colExchSuffix.AppearanceCell.Options.UseFont = True
        Me.colExchSuffix.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colExchSuffix.AppearanceHeader.Options.UseFont = True
        Me.colExchSuffix.AppearanceHeader.Options.UseTextOptions = True
        Me.colExchSuffix.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colExchSuffix.Caption = "Suffix"
        Me.colExchSuffix.ColumnEdit = Me.reptxtExchPrefix
        Me.colExchSuffix.FieldName = "Suffix"
        Me.colExchSuffix.Name = "colExchSuffix"
        Me.colExchSuffix.Visible = True
        Me.colExchSuffix.VisibleIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelControl2)
        Me.GroupBox2.Controls.Add(Me.LabelControl1)
        Me.GroupBox2.Controls.Add(Me.ctxtDefaultSell)
        Me.GroupBox2.Controls.Add(Me.ctxtDefaultBuy)
        Me.GroupBox2.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 6)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(183, 42)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "[ Default Buy/Sell Value ]"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(97, 18)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Sell"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(8, 18)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Buy"
        '
        'ctxtDefaultSell
        '
        Me.ctxtDefaultSell.Location = New System.Drawing.Point(120, 17)
        Me.ctxtDefaultSell.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtDefaultSell.Name = "ctxtDefaultSell"
        Me.ctxtDefaultSell.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ctxtDefaultSell.Properties.Appearance.Options.UseFont = True
        Me.ctxtDefaultSell.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDefaultSell.Properties.MaxLength = 10
        Me.ctxtDefaultSell.Size = New System.Drawing.Size(56, 20)
        Me.ctxtDefaultSell.TabIndex = 1
        '
        'ctxtDefaultBuy
        '
        Me.ctxtDefaultBuy.Location = New System.Drawing.Point(32, 17)
        Me.ctxtDefaultBuy.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtDefaultBuy.Name = "ctxtDefaultBuy"
        Me.ctxtDefaultBuy.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ctxtDefaultBuy.Properties.Appearance.Options.UseFont = True
        Me.ctxtDefaultBuy.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDefaultBuy.Properties.MaxLength = 10
        Me.ctxtDefaultBuy.Size = New System.Drawing.Size(56, 20)
        Me.ctxtDefaultBuy.TabIndex = 0
        '
        'cboExchFileOutput
        '
        Me.cboExchFileOutput.Location = New System.Drawing.Point(460, 117)
        Me.cboExchFileOutput.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cboExchFileOutput.Name = "cboExchFileOutput"
        Me.cboExchFileOutput.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboExchFileOutput.Properties.Appearance.Options.UseFont = True
        Me.cboExchFileOutput.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.cboExchFileOutput.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cboExchFileOutput.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboExchFileOutput.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboExchFileOutput.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1 All Together ", "1", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2 One File Exchange Wise Sheet", "2", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("3 Exchange Wise Different File", "3", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("4 Exchange Wise Buy Sell Separate File", "4", -1)})
        Me.cboExchFileOutput.Size = New System.Drawing.Size(217, 20)
        Me.cboExchFileOutput.TabIndex = 8
        '
        'tabpgHeadFooter
        '
        Me.tabpgHeadFooter.Appearance.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabpgHeadFooter.Appearance.Header.Options.UseFont = True
        Me.tabpgHeadFooter.Appearance.Header.Options.UseTextOptions = True
        Me.tabpgHeadFooter.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabpgHeadFooter.Controls.Add(Me.grConHeaderFooter)
        Me.tabpgHeadFooter.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tabpgHeadFooter.Name = "tabpgHeadFooter"
        Me.tabpgHeadFooter.Size = New System.Drawing.Size(590, 48)
        Me.tabpgHeadFooter.Text = " [ &3 ] Header / Footer"
        '
        'grConHeaderFooter
        '
        Me.grConHeaderFooter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConHeaderFooter.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grConHeaderFooter.Location = New System.Drawing.Point(0, 0)
        Me.grConHeaderFooter.MainView = Me.grVwHeaderFooter
        Me.grConHeaderFooter.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grConHeaderFooter.Name = "grConHeaderFooter"
        Me.grConHeaderFooter.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reptxtheader})
        Me.grConHeaderFooter.Size = New System.Drawing.Size(590, 48)
        Me.grConHeaderFooter.TabIndex = 0
        Me.grConHeaderFooter.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwHeaderFooter})
        '
        'grVwHeaderFooter
        '
        Me.grVwHeaderFooter.ColumnPanelRowHeight = 20
        Me.grVwHeaderFooter.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colInfo, Me.colHeader, Me.colFooter})
        Me.grVwHeaderFooter.GridControl = Me.grConHeaderFooter
        Me.grVwHeaderFooter.Name = "grVwHeaderFooter"
        Me.grVwHeaderFooter.OptionsBehavior.FocusLeaveOnTab = True
        Me.grVwHeaderFooter.OptionsView.ShowGroupPanel = False
        '
        'colInfo
        '
        Me.colInfo.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colInfo.AppearanceCell.Options.UseFont = True
        Me.colInfo.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colInfo.AppearanceHeader.Options.UseFont = True
        Me.colInfo.AppearanceHeader.Options.UseTextOptions = True
        Me.colInfo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInfo.Caption = "Info"
        Me.colInfo.FieldName = "Info"
        Me.colInfo.Name = "colInfo"
        Me.colInfo.OptionsColumn.AllowEdit = False
        Me.colInfo.OptionsColumn.AllowFocus = False
        Me.colInfo.Visible = True
        Me.colInfo.VisibleIndex = 0
        Me.colInfo.Width = 197
        '
        'colHeader
        '
        Me.colHeader.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colHeader.AppearanceCell.Options.UseFont = True
        Me.colHeader.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colHeader.AppearanceHeader.Options.UseFont = True
        Me.colHeader.AppearanceHeader.Options.UseTextOptions = True
        Me.colHeader.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHeader.Caption = "Header"
        Me.colHeader.ColumnEdit = Me.reptxtheader
        Me.colHeader.FieldName = "Header"
        Me.colHeader.Name = "colHeader"
        Me.colHeader.Visible = True
        Me.colHeader.VisibleIndex = 1
        Me.colHeader.Width = 488
        '
        'reptxtheader
        '
        Me.reptxtheader.AutoHeight = False
        Me.reptxtheader.MaxLength = 155
        Me.reptxtheader.Name = "reptxtheader"
        '
        'colFooter
        '
        Me.colFooter.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colFooter.AppearanceCell.Options.UseFont = True
        Me.colFooter.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colFooter.AppearanceHeader.Options.UseFont = True
        Me.colFooter.AppearanceHeader.Options.UseTextOptions = True
        Me.colFooter.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFooter.Caption = "Footer"
        Me.colFooter.ColumnEdit = Me.reptxtheader
        Me.colFooter.FieldName = "Footer"
        Me.colFooter.Name = "colFooter"
        Me.colFooter.Visible = True
        Me.colFooter.VisibleIndex = 2
        Me.colFooter.Width = 495
        '
        'FrmLdFiiIcXlsFieldMaster
        '
        Me.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(691, 460)
        Me.MaximumSize = New System.Drawing.Size(949, 646)
        Me.Name = "FrmLdFiiIcXlsFieldMaster"
        Me.Text = "Ld FII : IC - XLS Field Master"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlSubGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlSubGroup.ResumeLayout(False)
        CType(Me.cboEditSegment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seFormatNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seProfileFormatNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProfileClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabCtrlSelection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCtrlSelection.ResumeLayout(False)
        Me.tabpgselection.ResumeLayout(False)
        CType(Me.grConSelectionCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwSelectionCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repleSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repchkEditHidden, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCboFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxtCapt_Pre_Sufix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.leSelection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboDateFormat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.beAddRemRow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSuffix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPrefix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCaptionHeader.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpgDefaultValue.ResumeLayout(False)
        Me.tabpgDefaultValue.PerformLayout()
        CType(Me.imgCboShowHeadInOp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCboBuySellSepSheet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFileSeparator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceVerticalContract.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.cboFileType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.meMailBody.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMailSubject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.ceShowGrpByDetail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceTradeWiseDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.ctxtFileNaming.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ctxtDefaultSqOffSell.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDefaultSqOffBuy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConDefaultValue_Exch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwDefaultValue_Exch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxtExchPrefix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ctxtDefaultSell.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDefaultBuy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboExchFileOutput.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpgHeadFooter.ResumeLayout(False)
        CType(Me.grConHeaderFooter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwHeaderFooter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxtheader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
