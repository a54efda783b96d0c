Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraLayout
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.XtraTab
Partial Class FrmLdFiiIcXlsFieldMaster
    Inherits FrmLdBase

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLdFiiIcXlsFieldMaster))
        Me.LayCtrlSubGroup = New DevExpress.XtraLayout.LayoutControl()
        Me.cboEditSegment = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.seFormatNo = New DevExpress.XtraEditors.SpinEdit()
        Me.seProfileFormatNo = New DevExpress.XtraEditors.SpinEdit()
        Me.ctxtProfileClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.txtFamilyProfileCode = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grpFamilyProfileset = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabCtrlSelection = New DevExpress.XtraTab.XtraTabControl()
        Me.tabpgselection = New DevExpress.XtraTab.XtraTabPage()
        Me.grConSelectionCriteria = New DevExpress.XtraGrid.GridControl()
        Me.grVwSelectionCriteria = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSelection = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repleSelection = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colOrderSet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colActive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repchkEditHidden = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colCaption = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPrefix = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSuffix = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFormat = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repCboFormat = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.colRetriveField = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGroupField = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reptxtCapt_Pre_Sufix = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.leSelection = New DevExpress.XtraEditors.LookUpEdit()
        Me.ceActive = New DevExpress.XtraEditors.CheckEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboDateFormat = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.beAddRemRow = New DevExpress.XtraEditors.ButtonEdit()
        Me.ctxtSuffix = New DevExpress.XtraEditors.TextEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ctxtPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCaptionHeader = New DevExpress.XtraEditors.TextEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tabpgDefaultValue = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.meMailBody = New DevExpress.XtraEditors.MemoExEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMailSubject = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtEmailId = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.imgCboShowHeadInOp = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.imgCboBuySellSepSheet = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtFileSeparator = New DevExpress.XtraEditors.TextEdit()
        Me.ceVerticalContract = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ceShowGrpByDetail = New DevExpress.XtraEditors.CheckEdit()
        Me.ceTradeWiseDetails = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.ctxtFileNaming = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtDefaultSqOffSell = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtDefaultSqOffBuy = New DevExpress.XtraEditors.TextEdit()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cboFileType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.grConDefaultValue_Exch = New DevExpress.XtraGrid.GridControl()
        Me.grVwDefaultValue_Exch = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colExchange = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colExchPrefix = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reptxtExchPrefix = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colExchSuffix = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtDefaultSell = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtDefaultBuy = New DevExpress.XtraEditors.TextEdit()
        Me.cboExchFileOutput = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.tabpgHeadFooter = New DevExpress.XtraTab.XtraTabPage()
        Me.grConHeaderFooter = New DevExpress.XtraGrid.GridControl()
        Me.grVwHeaderFooter = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colInfo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHeader = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reptxtheader = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colFooter = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutConverter1 = New DevExpress.XtraLayout.Converter.LayoutConverter(Me.components)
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
        CType(Me.txtFamilyProfileCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpFamilyProfileset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupBox5.SuspendLayout()
        CType(Me.meMailBody.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMailSubject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCboShowHeadInOp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCboBuySellSepSheet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFileSeparator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceVerticalContract.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.ceShowGrpByDetail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceTradeWiseDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.ctxtFileNaming.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ctxtDefaultSqOffSell.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDefaultSqOffBuy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.cboFileType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.TabCtrlSelection)
        Me.MainPanel.Controls.Add(Me.LayCtrlSubGroup)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MainPanel.Size = New System.Drawing.Size(869, 613)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlSubGroup, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.TabCtrlSelection, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 598)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConAllData.Size = New System.Drawing.Size(865, 13)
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
        Me.LayCtrlSubGroup.Controls.Add(Me.txtFamilyProfileCode)
        Me.LayCtrlSubGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayCtrlSubGroup.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13})
        Me.LayCtrlSubGroup.Images = Me.imageCollection1
        Me.LayCtrlSubGroup.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlSubGroup.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LayCtrlSubGroup.Name = "LayCtrlSubGroup"
        Me.LayCtrlSubGroup.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(385, 370, 250, 350)
        Me.LayCtrlSubGroup.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlSubGroup.Root = Me.laygrpRoot
        Me.LayCtrlSubGroup.Size = New System.Drawing.Size(865, 261)
        Me.LayCtrlSubGroup.StyleController = Me.StyleController
        Me.LayCtrlSubGroup.TabIndex = 0
        Me.LayCtrlSubGroup.Text = "LayoutControl1"
        '
        'cboEditSegment
        '
        Me.cboEditSegment.Location = New System.Drawing.Point(121, 79)
        Me.cboEditSegment.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboEditSegment.Name = "cboEditSegment"
        Me.cboEditSegment.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEditSegment.Properties.Appearance.Options.UseFont = True
        Me.cboEditSegment.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboEditSegment.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboEditSegment.Properties.Items.AddRange(New Object() {"Derivative Segment", "Cash Segment"})
        Me.cboEditSegment.Properties.NullText = ""
        Me.cboEditSegment.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboEditSegment.Size = New System.Drawing.Size(172, 20)
        Me.cboEditSegment.StyleController = Me.LayCtrlSubGroup
        Me.cboEditSegment.TabIndex = 30
        '
        'seFormatNo
        '
        Me.seFormatNo.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seFormatNo.Location = New System.Drawing.Point(379, 79)
        Me.seFormatNo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.seFormatNo.Name = "seFormatNo"
        Me.seFormatNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.seFormatNo.Properties.Appearance.Options.UseFont = True
        Me.seFormatNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.seFormatNo.Properties.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.seFormatNo.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seFormatNo.Size = New System.Drawing.Size(243, 20)
        Me.seFormatNo.StyleController = Me.LayCtrlSubGroup
        Me.seFormatNo.TabIndex = 29
        '
        'seProfileFormatNo
        '
        Me.seProfileFormatNo.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seProfileFormatNo.Location = New System.Drawing.Point(379, 131)
        Me.seProfileFormatNo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.seProfileFormatNo.Name = "seProfileFormatNo"
        Me.seProfileFormatNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.seProfileFormatNo.Properties.Appearance.Options.UseFont = True
        Me.seProfileFormatNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.seProfileFormatNo.Properties.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.seProfileFormatNo.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seProfileFormatNo.Size = New System.Drawing.Size(238, 20)
        Me.seProfileFormatNo.StyleController = Me.LayCtrlSubGroup
        Me.seProfileFormatNo.TabIndex = 28
        '
        'ctxtProfileClientCode
        '
        Me.ctxtProfileClientCode.Location = New System.Drawing.Point(121, 131)
        Me.ctxtProfileClientCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtProfileClientCode.Name = "ctxtProfileClientCode"
        Me.ctxtProfileClientCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtProfileClientCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtProfileClientCode.Size = New System.Drawing.Size(173, 20)
        Me.ctxtProfileClientCode.StyleController = Me.LayCtrlSubGroup
        Me.ctxtProfileClientCode.TabIndex = 27
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Enabled = False
        Me.ctxtClientName.Location = New System.Drawing.Point(297, 55)
        Me.ctxtClientName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Size = New System.Drawing.Size(325, 20)
        Me.ctxtClientName.StyleController = Me.LayCtrlSubGroup
        Me.ctxtClientName.TabIndex = 26
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Location = New System.Drawing.Point(631, 58)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(221, 193)
        Me.grconFirmDetails.TabIndex = 14
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4})
        Me.grVwFirmDetails.FixedLineWidth = 3
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Select"
        Me.GridColumn1.ColumnEdit = Me.RepChkSelect
        Me.GridColumn1.FieldName = "chkSelect"
        Me.GridColumn1.Name = "colchkselect"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 338
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = " "
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Standard
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.ValueChecked = "YES"
        Me.RepChkSelect.ValueGrayed = "NO"
        Me.RepChkSelect.ValueUnchecked = "NO"
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Firm No"
        Me.GridColumn2.FieldName = "Firm_No"
        Me.GridColumn2.Name = "colFirmNo"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Firm Name"
        Me.GridColumn3.FieldName = "Firm_Name"
        Me.GridColumn3.Name = "colFirmName"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        Me.GridColumn3.Width = 842
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Date of Birth"
        Me.GridColumn4.FieldName = "Date_of_Birth"
        Me.GridColumn4.Name = "colDateofBirth"
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(121, 31)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(501, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlSubGroup
        Me.chkCboEditFirmNo.TabIndex = 12
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.Location = New System.Drawing.Point(121, 55)
        Me.ctxtClientCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Properties.MaxLength = 10
        Me.ctxtClientCode.Size = New System.Drawing.Size(172, 20)
        Me.ctxtClientCode.StyleController = Me.LayCtrlSubGroup
        Me.ctxtClientCode.TabIndex = 13
        Me.ctxtClientCode.Tag = "str_req"
        '
        'txtFamilyProfileCode
        '
        Me.txtFamilyProfileCode.Location = New System.Drawing.Point(121, 198)
        Me.txtFamilyProfileCode.Name = "txtFamilyProfileCode"
        Me.txtFamilyProfileCode.Size = New System.Drawing.Size(496, 20)
        Me.txtFamilyProfileCode.StyleController = Me.LayCtrlSubGroup
        Me.txtFamilyProfileCode.TabIndex = 31
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.CustomizationFormText = "TabbedGroups"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = "TabbedGroups"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(305, 265)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(50, 20)
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "attention.png")
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = "LayoutControlGroup1"
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5})
        Me.laygrpRoot.Name = "Root"
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 0)
        Me.laygrpRoot.Size = New System.Drawing.Size(865, 261)
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup5.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup5.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup5.CustomizationFormText = "Edit Firm No"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem1, Me.LayoutControlItem1, Me.SimpleLabelItem2, Me.LayoutControlItem2, Me.SimpleLabelItem11, Me.LayoutControlGroup2, Me.LayoutControlItem3, Me.SimpleLabelItem3, Me.LayoutControlItem6, Me.SimpleSeparator1, Me.LayoutControlItem7, Me.LayoutControlGroup1, Me.grpFamilyProfileset})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 0)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(861, 258)
        Me.LayoutControlGroup5.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup5.Text = "Edit Firm No"
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SimpleLabelItem1.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem1.CustomizationFormText = "Firm Id"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleSeparator4"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem1.Text = "Firm Id "
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(62, 14)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem1.CustomizationFormText = "Edit Firm No"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(113, 0)
        Me.LayoutControlItem1.Name = "Edit Firm No"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(505, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SimpleLabelItem2.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem2.CustomizationFormText = "Client Code"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem2.Name = "SimpleSeparator1"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem2.Text = "Client Code"
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(67, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtClientCode
        Me.LayoutControlItem2.CustomizationFormText = "Client Code"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(113, 24)
        Me.LayoutControlItem2.Name = "Client Code"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(176, 24)
        Me.LayoutControlItem2.Tag = "str_req"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'SimpleLabelItem11
        '
        Me.SimpleLabelItem11.AllowHotTrack = False
        Me.SimpleLabelItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SimpleLabelItem11.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem11.CustomizationFormText = "Alias Code"
        Me.SimpleLabelItem11.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem11.Name = "SimpleLabelItem8"
        Me.SimpleLabelItem11.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem11.Text = "Category2 "
        Me.SimpleLabelItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem11.TextSize = New System.Drawing.Size(53, 14)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Mark CM/FO/Currency"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(618, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(235, 230)
        Me.LayoutControlGroup2.Text = "Mark CM/FO/Currency"
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.grconFirmDetails
        Me.LayoutControlItem14.CustomizationFormText = "Family Wise profile set"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "Family Wise profile set"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(225, 197)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtClientName
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(289, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(329, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SimpleLabelItem3.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem3.CustomizationFormText = "Format No"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(289, 48)
        Me.SimpleLabelItem3.Name = "SimpleSeparator2"
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(82, 24)
        Me.SimpleLabelItem3.Text = "Format No "
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(57, 14)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.seFormatNo
        Me.LayoutControlItem6.CustomizationFormText = "Format No"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(371, 48)
        Me.LayoutControlItem6.Name = "Format No"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(247, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 72)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(618, 1)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cboEditSegment
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(113, 48)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(176, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 2
        Me.LayoutControlGroup1.CustomizationFormText = "Mark CM/FO/Currency"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem5, Me.SimpleLabelItem4, Me.SimpleLabelItem5, Me.EmptySpaceItem3, Me.EmptySpaceItem2, Me.EmptySpaceItem6, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 73)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(618, 67)
        Me.LayoutControlGroup1.Text = "Profile Format No"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtProfileClientCode
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(108, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(177, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.seProfileFormatNo
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(366, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(242, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SimpleLabelItem4.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem4.CustomizationFormText = "Profile Client Code"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem17"
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(108, 24)
        Me.SimpleLabelItem4.Text = "Profile Client Code"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(64, 20)
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SimpleLabelItem5.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem5.CustomizationFormText = "Format No "
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(285, 0)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem18"
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(81, 24)
        Me.SimpleLabelItem5.Text = "Format No "
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(57, 20)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(108, 24)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(177, 10)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(285, 24)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(81, 10)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(366, 24)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(242, 10)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(108, 10)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'grpFamilyProfileset
        '
        Me.grpFamilyProfileset.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.grpFamilyProfileset.AppearanceGroup.Options.UseFont = True
        Me.grpFamilyProfileset.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grpFamilyProfileset.AppearanceItemCaption.Options.UseFont = True
        Me.grpFamilyProfileset.CustomizationFormText = "Family Profile Name Set"
        Me.grpFamilyProfileset.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.SimpleLabelItem6, Me.EmptySpaceItem4, Me.EmptySpaceItem5})
        Me.grpFamilyProfileset.Location = New System.Drawing.Point(0, 140)
        Me.grpFamilyProfileset.Name = "grpFamilyProfileset"
        Me.grpFamilyProfileset.OptionsItemText.TextToControlDistance = 3
        Me.grpFamilyProfileset.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.grpFamilyProfileset.Size = New System.Drawing.Size(618, 90)
        Me.grpFamilyProfileset.Text = "Family Profile Name Set"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.txtFamilyProfileCode
        Me.LayoutControlItem8.Location = New System.Drawing.Point(108, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(500, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SimpleLabelItem6.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem6.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(108, 24)
        Me.SimpleLabelItem6.Text = "Family No."
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(50, 20)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(108, 33)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(108, 24)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(500, 33)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "Mark CM/FO/Currency"
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(609, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(315, 296)
        Me.LayoutControlGroup3.Text = "Mark CM/FO/Currency"
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "Mark CM/FO/Currency"
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(609, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup4.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(315, 296)
        Me.LayoutControlGroup4.Text = "Mark CM/FO/Currency"
        '
        'TabCtrlSelection
        '
        Me.TabCtrlSelection.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabCtrlSelection.AppearancePage.Header.Options.UseFont = True
        Me.TabCtrlSelection.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.TabCtrlSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabCtrlSelection.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.TabCtrlSelection.Location = New System.Drawing.Point(2, 263)
        Me.TabCtrlSelection.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabCtrlSelection.Name = "TabCtrlSelection"
        Me.TabCtrlSelection.SelectedTabPage = Me.tabpgselection
        Me.TabCtrlSelection.Size = New System.Drawing.Size(865, 335)
        Me.TabCtrlSelection.TabIndex = 1
        Me.TabCtrlSelection.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabpgselection, Me.tabpgDefaultValue, Me.tabpgHeadFooter})
        '
        'tabpgselection
        '
        Me.tabpgselection.Appearance.Header.Options.UseTextOptions = True
        Me.tabpgselection.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabpgselection.Controls.Add(Me.grConSelectionCriteria)
        Me.tabpgselection.Controls.Add(Me.PanelControl1)
        Me.tabpgselection.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tabpgselection.Name = "tabpgselection"
        Me.tabpgselection.Size = New System.Drawing.Size(863, 311)
        Me.tabpgselection.Text = "Field Master"
        '
        'grConSelectionCriteria
        '
        Me.grConSelectionCriteria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConSelectionCriteria.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConSelectionCriteria.Location = New System.Drawing.Point(0, 65)
        Me.grConSelectionCriteria.MainView = Me.grVwSelectionCriteria
        Me.grConSelectionCriteria.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConSelectionCriteria.Name = "grConSelectionCriteria"
        Me.grConSelectionCriteria.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repleSelection, Me.repCboFormat, Me.reptxtCapt_Pre_Sufix, Me.repchkEditHidden})
        Me.grConSelectionCriteria.Size = New System.Drawing.Size(863, 246)
        Me.grConSelectionCriteria.TabIndex = 1
        Me.grConSelectionCriteria.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwSelectionCriteria})
        '
        'grVwSelectionCriteria
        '
        Me.grVwSelectionCriteria.ColumnPanelRowHeight = 39
        Me.grVwSelectionCriteria.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelection, Me.colOrderSet, Me.colActive, Me.colCaption, Me.colPrefix, Me.colSuffix, Me.colFormat, Me.colRetriveField, Me.colGroupField})
        Me.grVwSelectionCriteria.FixedLineWidth = 3
        Me.grVwSelectionCriteria.GridControl = Me.grConSelectionCriteria
        Me.grVwSelectionCriteria.Name = "grVwSelectionCriteria"
        Me.grVwSelectionCriteria.OptionsBehavior.FocusLeaveOnTab = True
        Me.grVwSelectionCriteria.OptionsSelection.MultiSelect = True
        Me.grVwSelectionCriteria.OptionsView.ShowGroupPanel = False
        Me.grVwSelectionCriteria.RowHeight = 3
        '
        'colSelection
        '
        Me.colSelection.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelection.AppearanceCell.Options.UseFont = True
        Me.colSelection.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colSelection.AppearanceHeader.Options.UseFont = True
        Me.colSelection.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelection.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelection.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.colSelection.Caption = "Field_Name"
        Me.colSelection.ColumnEdit = Me.repleSelection
        Me.colSelection.FieldName = "Selection"
        Me.colSelection.Name = "colFieldName"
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
        Me.repleSelection.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Selection", "Field_Name", 120, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Left_Margin", "Left_Margin", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Seperator", "Seperator", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Right_Margin", "Right_Margin", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Blank", "Blank", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.repleSelection.DisplayMember = "Selection"
        Me.repleSelection.Name = "repleSelection"
        Me.repleSelection.NullText = ""
        Me.repleSelection.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.repleSelection.ValueMember = "Selection"
        '
        'colOrderSet
        '
        Me.colOrderSet.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colOrderSet.AppearanceCell.Options.UseFont = True
        Me.colOrderSet.AppearanceCell.Options.UseTextOptions = True
        Me.colOrderSet.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colOrderSet.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colOrderSet.AppearanceHeader.Options.UseFont = True
        Me.colOrderSet.AppearanceHeader.Options.UseTextOptions = True
        Me.colOrderSet.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colOrderSet.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.colOrderSet.Caption = "Order No"
        Me.colOrderSet.FieldName = "OrderNo"
        Me.colOrderSet.Name = "colOrder"
        Me.colOrderSet.OptionsColumn.AllowEdit = False
        Me.colOrderSet.Visible = True
        Me.colOrderSet.VisibleIndex = 1
        Me.colOrderSet.Width = 65
        '
        'colActive
        '
        Me.colActive.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colActive.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colActive.AppearanceHeader.Options.UseFont = True
        Me.colActive.AppearanceHeader.Options.UseTextOptions = True
        Me.colActive.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colActive.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.colActive.Caption = "Active"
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
        Me.repchkEditHidden.Caption = " "
        Me.repchkEditHidden.Name = "repchkEditHidden"
        Me.repchkEditHidden.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.repchkEditHidden.ValueChecked = CType(1S, Short)
        Me.repchkEditHidden.ValueGrayed = CType(0S, Short)
        Me.repchkEditHidden.ValueUnchecked = CType(0S, Short)
        '
        'colCaption
        '
        Me.colCaption.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCaption.AppearanceCell.Options.UseFont = True
        Me.colCaption.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colCaption.AppearanceHeader.Options.UseFont = True
        Me.colCaption.AppearanceHeader.Options.UseTextOptions = True
        Me.colCaption.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCaption.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.colCaption.Caption = "Caption Name"
        Me.colCaption.FieldName = "Caption"
        Me.colCaption.Name = "colCaption_Name"
        Me.colCaption.Visible = True
        Me.colCaption.VisibleIndex = 3
        Me.colCaption.Width = 196
        '
        'colPrefix
        '
        Me.colPrefix.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colPrefix.AppearanceCell.Options.UseFont = True
        Me.colPrefix.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colPrefix.AppearanceHeader.Options.UseFont = True
        Me.colPrefix.AppearanceHeader.Options.UseTextOptions = True
        Me.colPrefix.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPrefix.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.colPrefix.Caption = "Prefix Caption"
        Me.colPrefix.FieldName = "Prefix"
        Me.colPrefix.Name = "colPrefixCaption"
        Me.colPrefix.Visible = True
        Me.colPrefix.VisibleIndex = 4
        Me.colPrefix.Width = 152
        '
        'colSuffix
        '
        Me.colSuffix.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSuffix.AppearanceCell.Options.UseFont = True
        Me.colSuffix.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colSuffix.AppearanceHeader.Options.UseFont = True
        Me.colSuffix.AppearanceHeader.Options.UseTextOptions = True
        Me.colSuffix.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSuffix.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.colSuffix.Caption = "Suffix Caption"
        Me.colSuffix.FieldName = "Suffix"
        Me.colSuffix.Name = "colSuffixCaption"
        Me.colSuffix.Visible = True
        Me.colSuffix.VisibleIndex = 5
        Me.colSuffix.Width = 141
        '
        'colFormat
        '
        Me.colFormat.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colFormat.AppearanceCell.Options.UseFont = True
        Me.colFormat.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colFormat.AppearanceHeader.Options.UseFont = True
        Me.colFormat.AppearanceHeader.Options.UseTextOptions = True
        Me.colFormat.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFormat.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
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
        Me.repCboFormat.Items.AddRange(New Object() {"[Blank Space ]", "[Left Margin ]", "[Printable Value ]", "[Right Margin ]", "[Separator ]", "[HLine1 -]", "[HLine2 =]", "[HLine3 .]", "[HLine4 _]", "[##Q###P##]", "[Printable-Thous-Sep]", "[##Q###P##- ]", "[   PRESENT  DATE   ]", "[ 1 SPACE SEPARATOR ]", "[ 2 SPACE SEPARATOR ]", "[ 3 SPACE SEPARATOR ]", "DOT|DAT  NBR    YYYYMMDD", "D.O.T.|DAT  NBR    YYYYMMDD"})
        Me.repCboFormat.Name = "repCboFormat"
        Me.repCboFormat.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colRetriveField
        '
        Me.colRetriveField.Caption = "Retireve Matching Value From"
        Me.colRetriveField.FieldName = "RetrieveField"
        Me.colRetriveField.Name = "colRetiveField"
        '
        'colGroupField
        '
        Me.colGroupField.Caption = "Group Helper Field"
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
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(863, 65)
        Me.PanelControl1.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.Label7.Location = New System.Drawing.Point(582, 5)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 14)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Display Hidden"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 14)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Field Name"
        '
        'leSelection
        '
        Me.leSelection.Location = New System.Drawing.Point(8, 23)
        Me.leSelection.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.leSelection.Name = "leSelection"
        Me.leSelection.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.leSelection.Properties.Appearance.Options.UseFont = True
        Me.leSelection.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leSelection.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.leSelection.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSelection.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leSelection.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Selection", "Field Name", 120, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Left_Margin", "Left_Margin", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Seperator", "Seperator", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Right_Margin", "Right_Margin", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Blank", "Blank", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.leSelection.Properties.DisplayMember = "Selection"
        Me.leSelection.Properties.NullText = ""
        Me.leSelection.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leSelection.Properties.ValueMember = "Selection"
        Me.leSelection.Size = New System.Drawing.Size(161, 20)
        Me.leSelection.TabIndex = 0
        '
        'ceActive
        '
        Me.ceActive.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ceActive.Location = New System.Drawing.Point(544, 25)
        Me.ceActive.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceActive.Name = "ceActive"
        Me.ceActive.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ceActive.Properties.Appearance.Options.UseFont = True
        Me.ceActive.Properties.Caption = ""
        Me.ceActive.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.ceActive.Properties.ValueChecked = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ceActive.Properties.ValueGrayed = New Decimal(New Integer() {0, 0, 0, 0})
        Me.ceActive.Properties.ValueUnchecked = New Decimal(New Integer() {0, 0, 0, 0})
        Me.ceActive.Size = New System.Drawing.Size(21, 20)
        Me.ceActive.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.Label1.Location = New System.Drawing.Point(171, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Caption Name"
        '
        'CboDateFormat
        '
        Me.CboDateFormat.Location = New System.Drawing.Point(436, 23)
        Me.CboDateFormat.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CboDateFormat.Name = "CboDateFormat"
        Me.CboDateFormat.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CboDateFormat.Properties.Appearance.Options.UseFont = True
        Me.CboDateFormat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboDateFormat.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.CboDateFormat.Properties.Items.AddRange(New Object() {"[Blank Space ]", "[Left Margin ]", "[Printable Value ]", "[Right Margin ]", "[Separator ]", "[HLine1 -]", "[HLine2 =]", "[HLine3 .]", "[HLine4 _]", "[##Q###P##]", "[Printable-Thous-Sep]", "[##Q###P##- ]", "[   PRESENT  DATE   ]", "[ 1 SPACE SEPARATOR ]", "[ 2 SPACE SEPARATOR ]", "[ 3 SPACE SEPARATOR ]", "DOT|DAT  NBR    YYYYMMDD", "D.O.T.|DAT  NBR    YYYYMMDD"})
        Me.CboDateFormat.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CboDateFormat.Size = New System.Drawing.Size(91, 20)
        Me.CboDateFormat.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.Label5.Location = New System.Drawing.Point(533, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 28)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Add" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Row"
        '
        'beAddRemRow
        '
        Me.beAddRemRow.Location = New System.Drawing.Point(592, 19)
        Me.beAddRemRow.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.beAddRemRow.Name = "beAddRemRow"
        Me.beAddRemRow.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.beAddRemRow.Properties.Appearance.Options.UseBackColor = True
        Me.beAddRemRow.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.beAddRemRow.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Add", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Remove", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.beAddRemRow.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.beAddRemRow.Size = New System.Drawing.Size(75, 22)
        Me.beAddRemRow.TabIndex = 6
        '
        'ctxtSuffix
        '
        Me.ctxtSuffix.Location = New System.Drawing.Point(371, 23)
        Me.ctxtSuffix.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtSuffix.Name = "ctxtSuffix"
        Me.ctxtSuffix.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtSuffix.Properties.Appearance.Options.UseFont = True
        Me.ctxtSuffix.Properties.MaxLength = 50
        Me.ctxtSuffix.Size = New System.Drawing.Size(63, 20)
        Me.ctxtSuffix.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.Label4.Location = New System.Drawing.Point(436, 8)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 14)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Format"
        '
        'ctxtPrefix
        '
        Me.ctxtPrefix.Location = New System.Drawing.Point(306, 23)
        Me.ctxtPrefix.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtPrefix.Name = "ctxtPrefix"
        Me.ctxtPrefix.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtPrefix.Properties.Appearance.Options.UseFont = True
        Me.ctxtPrefix.Properties.MaxLength = 50
        Me.ctxtPrefix.Size = New System.Drawing.Size(63, 20)
        Me.ctxtPrefix.TabIndex = 2
        '
        'ctxtCaptionHeader
        '
        Me.ctxtCaptionHeader.Location = New System.Drawing.Point(171, 23)
        Me.ctxtCaptionHeader.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtCaptionHeader.Name = "ctxtCaptionHeader"
        Me.ctxtCaptionHeader.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtCaptionHeader.Properties.Appearance.Options.UseFont = True
        Me.ctxtCaptionHeader.Properties.MaxLength = 50
        Me.ctxtCaptionHeader.Size = New System.Drawing.Size(133, 20)
        Me.ctxtCaptionHeader.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.Label2.Location = New System.Drawing.Point(306, 8)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Prefix"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.Label3.Location = New System.Drawing.Point(371, 8)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Suffix"
        '
        'tabpgDefaultValue
        '
        Me.tabpgDefaultValue.Appearance.Header.Options.UseTextOptions = True
        Me.tabpgDefaultValue.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabpgDefaultValue.Controls.Add(Me.LabelControl9)
        Me.tabpgDefaultValue.Controls.Add(Me.LabelControl8)
        Me.tabpgDefaultValue.Controls.Add(Me.GroupBox5)
        Me.tabpgDefaultValue.Controls.Add(Me.LabelControl7)
        Me.tabpgDefaultValue.Controls.Add(Me.LabelControl6)
        Me.tabpgDefaultValue.Controls.Add(Me.imgCboShowHeadInOp)
        Me.tabpgDefaultValue.Controls.Add(Me.imgCboBuySellSepSheet)
        Me.tabpgDefaultValue.Controls.Add(Me.LabelControl5)
        Me.tabpgDefaultValue.Controls.Add(Me.ctxtFileSeparator)
        Me.tabpgDefaultValue.Controls.Add(Me.ceVerticalContract)
        Me.tabpgDefaultValue.Controls.Add(Me.GroupBox6)
        Me.tabpgDefaultValue.Controls.Add(Me.GroupBox7)
        Me.tabpgDefaultValue.Controls.Add(Me.GroupBox3)
        Me.tabpgDefaultValue.Controls.Add(Me.grConDefaultValue_Exch)
        Me.tabpgDefaultValue.Controls.Add(Me.GroupBox2)
        Me.tabpgDefaultValue.Controls.Add(Me.cboExchFileOutput)
        Me.tabpgDefaultValue.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tabpgDefaultValue.Name = "tabpgDefaultValue"
        Me.tabpgDefaultValue.Size = New System.Drawing.Size(793, 115)
        Me.tabpgDefaultValue.Text = "Default Value"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Location = New System.Drawing.Point(9, 51)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(119, 14)
        Me.LabelControl9.TabIndex = 12
        Me.LabelControl9.Text = "EX Value  Separator"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(540, 148)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(120, 14)
        Me.LabelControl8.TabIndex = 12
        Me.LabelControl8.Text = "Verticle Contract "
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.meMailBody)
        Me.GroupBox5.Controls.Add(Me.LabelControl14)
        Me.GroupBox5.Controls.Add(Me.ctxtMailSubject)
        Me.GroupBox5.Controls.Add(Me.LabelControl13)
        Me.GroupBox5.Controls.Add(Me.LabelControl12)
        Me.GroupBox5.Controls.Add(Me.ctxtEmailId)
        Me.GroupBox5.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.GroupBox5.Location = New System.Drawing.Point(200, 173)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox5.Size = New System.Drawing.Size(523, 117)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Mail Details"
        '
        'meMailBody
        '
        Me.meMailBody.Location = New System.Drawing.Point(65, 43)
        Me.meMailBody.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.meMailBody.Name = "meMailBody"
        Me.meMailBody.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.meMailBody.Properties.Appearance.Options.UseFont = True
        Me.meMailBody.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.meMailBody.Properties.MaxLength = 2000
        Me.meMailBody.Size = New System.Drawing.Size(440, 20)
        Me.meMailBody.TabIndex = 2
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Location = New System.Drawing.Point(180, 19)
        Me.LabelControl14.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl14.TabIndex = 14
        Me.LabelControl14.Text = "Mail Subject"
        '
        'ctxtMailSubject
        '
        Me.ctxtMailSubject.Location = New System.Drawing.Point(261, 15)
        Me.ctxtMailSubject.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtMailSubject.Name = "ctxtMailSubject"
        Me.ctxtMailSubject.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtMailSubject.Properties.Appearance.Options.UseFont = True
        Me.ctxtMailSubject.Properties.MaxLength = 200
        Me.ctxtMailSubject.Size = New System.Drawing.Size(244, 20)
        Me.ctxtMailSubject.TabIndex = 1
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Location = New System.Drawing.Point(12, 45)
        Me.LabelControl13.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(48, 14)
        Me.LabelControl13.TabIndex = 12
        Me.LabelControl13.Text = "Mail Body"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Location = New System.Drawing.Point(13, 19)
        Me.LabelControl12.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(41, 14)
        Me.LabelControl12.TabIndex = 10
        Me.LabelControl12.Text = "Email "
        '
        'ctxtEmailId
        '
        Me.ctxtEmailId.Location = New System.Drawing.Point(66, 17)
        Me.ctxtEmailId.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtEmailId.Name = "ctxtEmailId"
        Me.ctxtEmailId.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtEmailId.Properties.Appearance.Options.UseFont = True
        Me.ctxtEmailId.Properties.MaxLength = 250
        Me.ctxtEmailId.Size = New System.Drawing.Size(98, 20)
        Me.ctxtEmailId.TabIndex = 0
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(540, 98)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(125, 14)
        Me.LabelControl7.TabIndex = 11
        Me.LabelControl7.Text = "Buy /Sell Separate Sheet"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(411, 125)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl6.TabIndex = 10
        Me.LabelControl6.Text = "Show Headings"
        '
        'imgCboShowHeadInOp
        '
        Me.imgCboShowHeadInOp.Location = New System.Drawing.Point(668, 145)
        Me.imgCboShowHeadInOp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.imgCboShowHeadInOp.Name = "imgCboShowHeadInOp"
        Me.imgCboShowHeadInOp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imgCboShowHeadInOp.Properties.Appearance.Options.UseFont = True
        Me.imgCboShowHeadInOp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.imgCboShowHeadInOp.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.imgCboShowHeadInOp.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yes", CType(1, Decimal), 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("No", CType(0, Decimal), 0)})
        Me.imgCboShowHeadInOp.Properties.SmallImages = Me.ImageList1
        Me.imgCboShowHeadInOp.Size = New System.Drawing.Size(53, 22)
        Me.imgCboShowHeadInOp.TabIndex = 10
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Off.ico")
        Me.ImageList1.Images.SetKeyName(1, "On.ico")
        '
        'imgCboBuySellSepSheet
        '
        Me.imgCboBuySellSepSheet.Location = New System.Drawing.Point(668, 96)
        Me.imgCboBuySellSepSheet.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.imgCboBuySellSepSheet.Name = "imgCboBuySellSepSheet"
        Me.imgCboBuySellSepSheet.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imgCboBuySellSepSheet.Properties.Appearance.Options.UseFont = True
        Me.imgCboBuySellSepSheet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.imgCboBuySellSepSheet.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.imgCboBuySellSepSheet.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yes", CType(1, Decimal), 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("No", CType(0, Decimal), 0)})
        Me.imgCboBuySellSepSheet.Properties.SmallImages = Me.ImageList1
        Me.imgCboBuySellSepSheet.Size = New System.Drawing.Size(53, 22)
        Me.imgCboBuySellSepSheet.TabIndex = 7
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(411, 149)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(70, 14)
        Me.LabelControl5.TabIndex = 6
        Me.LabelControl5.Text = "File Separator"
        '
        'ctxtFileSeparator
        '
        Me.ctxtFileSeparator.Location = New System.Drawing.Point(503, 145)
        Me.ctxtFileSeparator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtFileSeparator.Name = "ctxtFileSeparator"
        Me.ctxtFileSeparator.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtFileSeparator.Properties.Appearance.Options.UseFont = True
        Me.ctxtFileSeparator.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFileSeparator.Properties.MaxLength = 1
        Me.ctxtFileSeparator.Size = New System.Drawing.Size(34, 20)
        Me.ctxtFileSeparator.TabIndex = 9
        '
        'ceVerticalContract
        '
        Me.ceVerticalContract.Location = New System.Drawing.Point(411, 96)
        Me.ceVerticalContract.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceVerticalContract.Name = "ceVerticalContract"
        Me.ceVerticalContract.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ceVerticalContract.Properties.Appearance.Options.UseFont = True
        Me.ceVerticalContract.Properties.Caption = "No"
        Me.ceVerticalContract.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ceVerticalContract.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.ceVerticalContract.Properties.ValueChecked = "Y"
        Me.ceVerticalContract.Properties.ValueGrayed = "N"
        Me.ceVerticalContract.Properties.ValueUnchecked = "N"
        Me.ceVerticalContract.Size = New System.Drawing.Size(105, 20)
        Me.ceVerticalContract.TabIndex = 6
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ceShowGrpByDetail)
        Me.GroupBox6.Controls.Add(Me.ceTradeWiseDetails)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.GroupBox6.Location = New System.Drawing.Point(200, 93)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox6.Size = New System.Drawing.Size(181, 74)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Group By"
        '
        'ceShowGrpByDetail
        '
        Me.ceShowGrpByDetail.Location = New System.Drawing.Point(13, 36)
        Me.ceShowGrpByDetail.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceShowGrpByDetail.Name = "ceShowGrpByDetail"
        Me.ceShowGrpByDetail.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ceShowGrpByDetail.Properties.Appearance.Options.UseFont = True
        Me.ceShowGrpByDetail.Properties.Caption = "Show Group Header"
        Me.ceShowGrpByDetail.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ceShowGrpByDetail.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.ceShowGrpByDetail.Properties.ValueChecked = "Y"
        Me.ceShowGrpByDetail.Properties.ValueGrayed = "N"
        Me.ceShowGrpByDetail.Properties.ValueUnchecked = "N"
        Me.ceShowGrpByDetail.Size = New System.Drawing.Size(126, 20)
        Me.ceShowGrpByDetail.TabIndex = 1
        '
        'ceTradeWiseDetails
        '
        Me.ceTradeWiseDetails.Location = New System.Drawing.Point(13, 17)
        Me.ceTradeWiseDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceTradeWiseDetails.Name = "ceTradeWiseDetails"
        Me.ceTradeWiseDetails.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ceTradeWiseDetails.Properties.Appearance.Options.UseFont = True
        Me.ceTradeWiseDetails.Properties.Caption = "Trade Wise"
        Me.ceTradeWiseDetails.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ceTradeWiseDetails.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.ceTradeWiseDetails.Properties.ValueChecked = "Y"
        Me.ceTradeWiseDetails.Properties.ValueGrayed = "N"
        Me.ceTradeWiseDetails.Properties.ValueUnchecked = "N"
        Me.ceTradeWiseDetails.Size = New System.Drawing.Size(126, 20)
        Me.ceTradeWiseDetails.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ctxtFileNaming)
        Me.GroupBox7.Controls.Add(Me.LabelControl11)
        Me.GroupBox7.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.GroupBox7.Location = New System.Drawing.Point(412, 15)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox7.Size = New System.Drawing.Size(311, 61)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "File Naming Convention"
        '
        'ctxtFileNaming
        '
        Me.ctxtFileNaming.Location = New System.Drawing.Point(94, 14)
        Me.ctxtFileNaming.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtFileNaming.Name = "ctxtFileNaming"
        Me.ctxtFileNaming.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtFileNaming.Properties.Appearance.Options.UseFont = True
        Me.ctxtFileNaming.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFileNaming.Properties.MaxLength = 200
        Me.ctxtFileNaming.Size = New System.Drawing.Size(213, 20)
        Me.ctxtFileNaming.TabIndex = 0
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Location = New System.Drawing.Point(10, 17)
        Me.LabelControl11.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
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
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.GroupBox3.Location = New System.Drawing.Point(192, 15)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox3.Size = New System.Drawing.Size(218, 61)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Default Sq. Off Code"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(100, 18)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl3.TabIndex = 7
        Me.LabelControl3.Text = "Sell"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(14, 18)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl4.TabIndex = 6
        Me.LabelControl4.Text = "Buy"
        '
        'ctxtDefaultSqOffSell
        '
        Me.ctxtDefaultSqOffSell.Location = New System.Drawing.Point(124, 17)
        Me.ctxtDefaultSqOffSell.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtDefaultSqOffSell.Name = "ctxtDefaultSqOffSell"
        Me.ctxtDefaultSqOffSell.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtDefaultSqOffSell.Properties.Appearance.Options.UseFont = True
        Me.ctxtDefaultSqOffSell.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDefaultSqOffSell.Properties.MaxLength = 10
        Me.ctxtDefaultSqOffSell.Size = New System.Drawing.Size(57, 20)
        Me.ctxtDefaultSqOffSell.TabIndex = 1
        '
        'ctxtDefaultSqOffBuy
        '
        Me.ctxtDefaultSqOffBuy.Location = New System.Drawing.Point(37, 17)
        Me.ctxtDefaultSqOffBuy.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtDefaultSqOffBuy.Name = "ctxtDefaultSqOffBuy"
        Me.ctxtDefaultSqOffBuy.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtDefaultSqOffBuy.Properties.Appearance.Options.UseFont = True
        Me.ctxtDefaultSqOffBuy.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDefaultSqOffBuy.Properties.MaxLength = 10
        Me.ctxtDefaultSqOffBuy.Size = New System.Drawing.Size(57, 20)
        Me.ctxtDefaultSqOffBuy.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboFileType)
        Me.GroupBox4.Controls.Add(Me.LabelControl10)
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.GroupBox4.Location = New System.Drawing.Point(0, 93)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox4.Size = New System.Drawing.Size(164, 52)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Default File Type"
        '
        'cboFileType
        '
        Me.cboFileType.Location = New System.Drawing.Point(66, 15)
        Me.cboFileType.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboFileType.Name = "cboFileType"
        Me.cboFileType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFileType.Properties.Appearance.Options.UseFont = True
        Me.cboFileType.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.cboFileType.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cboFileType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFileType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboFileType.Properties.Items.AddRange(New Object() {"Excel", "1.3.7", "1.4.3"})
        Me.cboFileType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboFileType.Size = New System.Drawing.Size(72, 20)
        Me.cboFileType.TabIndex = 0
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Location = New System.Drawing.Point(13, 17)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl10.TabIndex = 7
        Me.LabelControl10.Text = "Version"
        '
        'grConDefaultValue_Exch
        '
        Me.grConDefaultValue_Exch.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConDefaultValue_Exch.Location = New System.Drawing.Point(7, 99)
        Me.grConDefaultValue_Exch.MainView = Me.grVwDefaultValue_Exch
        Me.grConDefaultValue_Exch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConDefaultValue_Exch.Name = "grConDefaultValue_Exch"
        Me.grConDefaultValue_Exch.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reptxtExchPrefix})
        Me.grConDefaultValue_Exch.Size = New System.Drawing.Size(184, 210)
        Me.grConDefaultValue_Exch.TabIndex = 13
        Me.grConDefaultValue_Exch.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwDefaultValue_Exch})
        '
        'grVwDefaultValue_Exch
        '
        Me.grVwDefaultValue_Exch.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colExchange, Me.colExchPrefix, Me.colExchSuffix})
        Me.grVwDefaultValue_Exch.FixedLineWidth = 3
        Me.grVwDefaultValue_Exch.GridControl = Me.grConDefaultValue_Exch
        Me.grVwDefaultValue_Exch.Name = "grVwDefaultValue_Exch"
        Me.grVwDefaultValue_Exch.OptionsBehavior.FocusLeaveOnTab = True
        Me.grVwDefaultValue_Exch.OptionsView.ShowGroupPanel = False
        '
        'colExchange
        '
        Me.colExchange.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colExchange.AppearanceCell.Options.UseFont = True
        Me.colExchange.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.colExchPrefix.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colExchPrefix.AppearanceCell.Options.UseFont = True
        Me.colExchPrefix.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.colExchSuffix.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colExchSuffix.AppearanceCell.Options.UseFont = True
        Me.colExchSuffix.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 15)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox2.Size = New System.Drawing.Size(184, 61)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Default Code"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(97, 18)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Sell"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(8, 18)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Buy"
        '
        'ctxtDefaultSell
        '
        Me.ctxtDefaultSell.Location = New System.Drawing.Point(120, 17)
        Me.ctxtDefaultSell.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtDefaultSell.Name = "ctxtDefaultSell"
        Me.ctxtDefaultSell.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtDefaultSell.Properties.Appearance.Options.UseFont = True
        Me.ctxtDefaultSell.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDefaultSell.Properties.MaxLength = 10
        Me.ctxtDefaultSell.Size = New System.Drawing.Size(57, 20)
        Me.ctxtDefaultSell.TabIndex = 1
        '
        'ctxtDefaultBuy
        '
        Me.ctxtDefaultBuy.Location = New System.Drawing.Point(32, 17)
        Me.ctxtDefaultBuy.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtDefaultBuy.Name = "ctxtDefaultBuy"
        Me.ctxtDefaultBuy.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtDefaultBuy.Properties.Appearance.Options.UseFont = True
        Me.ctxtDefaultBuy.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDefaultBuy.Properties.MaxLength = 10
        Me.ctxtDefaultBuy.Size = New System.Drawing.Size(57, 20)
        Me.ctxtDefaultBuy.TabIndex = 0
        '
        'cboExchFileOutput
        '
        Me.cboExchFileOutput.Location = New System.Drawing.Point(503, 122)
        Me.cboExchFileOutput.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboExchFileOutput.Name = "cboExchFileOutput"
        Me.cboExchFileOutput.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboExchFileOutput.Properties.Appearance.Options.UseFont = True
        Me.cboExchFileOutput.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.cboExchFileOutput.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cboExchFileOutput.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboExchFileOutput.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboExchFileOutput.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Y", "1", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("N", "0", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("C", "2", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("U", "3", -1)})
        Me.cboExchFileOutput.Size = New System.Drawing.Size(218, 20)
        Me.cboExchFileOutput.TabIndex = 8
        '
        'tabpgHeadFooter
        '
        Me.tabpgHeadFooter.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabpgHeadFooter.Appearance.Header.Options.UseFont = True
        Me.tabpgHeadFooter.Appearance.Header.Options.UseTextOptions = True
        Me.tabpgHeadFooter.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabpgHeadFooter.Controls.Add(Me.grConHeaderFooter)
        Me.tabpgHeadFooter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tabpgHeadFooter.Name = "tabpgHeadFooter"
        Me.tabpgHeadFooter.Size = New System.Drawing.Size(793, 115)
        Me.tabpgHeadFooter.Text = "Header/Footer"
        '
        'grConHeaderFooter
        '
        Me.grConHeaderFooter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConHeaderFooter.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConHeaderFooter.Location = New System.Drawing.Point(0, 0)
        Me.grConHeaderFooter.MainView = Me.grVwHeaderFooter
        Me.grConHeaderFooter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConHeaderFooter.Name = "grConHeaderFooter"
        Me.grConHeaderFooter.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reptxtheader})
        Me.grConHeaderFooter.Size = New System.Drawing.Size(793, 115)
        Me.grConHeaderFooter.TabIndex = 0
        Me.grConHeaderFooter.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwHeaderFooter})
        '
        'grVwHeaderFooter
        '
        Me.grVwHeaderFooter.ColumnPanelRowHeight = 20
        Me.grVwHeaderFooter.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colInfo, Me.colHeader, Me.colFooter})
        Me.grVwHeaderFooter.FixedLineWidth = 3
        Me.grVwHeaderFooter.GridControl = Me.grConHeaderFooter
        Me.grVwHeaderFooter.Name = "grVwHeaderFooter"
        Me.grVwHeaderFooter.OptionsBehavior.FocusLeaveOnTab = True
        Me.grVwHeaderFooter.OptionsView.ShowGroupPanel = False
        '
        'colInfo
        '
        Me.colInfo.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colInfo.AppearanceCell.Options.UseFont = True
        Me.colInfo.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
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
        Me.colHeader.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colHeader.AppearanceCell.Options.UseFont = True
        Me.colHeader.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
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
        Me.colFooter.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colFooter.AppearanceCell.Options.UseFont = True
        Me.colFooter.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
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
        'LayoutConverter1
        '
        '
        'FrmLdFiiIcXlsFieldMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(869, 667)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximumSize = New System.Drawing.Size(949, 699)
        Me.Name = "FrmLdFiiIcXlsFieldMaster"
        Me.Text = "FII/IC Torrelia Field Master"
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
        CType(Me.txtFamilyProfileCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpFamilyProfileset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.meMailBody.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMailSubject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCboShowHeadInOp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCboBuySellSepSheet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFileSeparator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceVerticalContract.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.cboFileType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.PerformLayout()

    End Sub

End Class
