Imports DevExpress.XtraLayout
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Partial Class frmDisplayTerminalBrok
    Inherits FrmLdBase

    'NOTE: The following procedure is required by the component designer
    'It can be modified using the component designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisplayTerminalBrok))
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayCtrlNarration = New DevExpress.XtraLayout.LayoutControl()
        Me.chkIsBrokDefault = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtTerminal = New DevExpress.XtraEditors.TextEdit()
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
        Me.ntxtMinBrokContract = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtFARContractBrok = New DevExpress.XtraEditors.TextEdit()
        Me.CmbMinApplicable = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem10 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grConTerminalbrok = New DevExpress.XtraGrid.GridControl()
        Me.grVwTerminalbrok = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColStart = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reptxtStartEnd = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ColEnd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColBrok = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reptxteditbrok = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ColBrokRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repcmbedit = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlNarration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlNarration.SuspendLayout()
        CType(Me.chkIsBrokDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtTerminal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBrokCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtMinBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtChecker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMaker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtMinBrokContract.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtFARContractBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbMinApplicable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConTerminalbrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwTerminalbrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxtStartEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxteditbrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repcmbedit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 9.0!)
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 9.0!)
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 9.0!)
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 9.0!)
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 9.0!)
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.grConTerminalbrok)
        Me.MainPanel.Controls.Add(Me.LayCtrlNarration)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MainPanel.Size = New System.Drawing.Size(1014, 493)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlNarration, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConTerminalbrok, 0)
        '
        'grConAllData
        '
        '
        '
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 483)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConAllData.Size = New System.Drawing.Size(1010, 8)
        Me.grConAllData.Visible = False
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject(Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(1075) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(1092) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(1090) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(49)), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, Global.Microsoft.VisualBasic.ChrW(80) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(46) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(102))
        '
        'LayCtrlNarration
        '
        Me.LayCtrlNarration.Controls.Add(Me.chkIsBrokDefault)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtTerminal)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtBrokCode)
        Me.LayCtrlNarration.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtMinBrok)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtStatus)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtChecker)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtMaker)
        Me.LayCtrlNarration.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlNarration.Controls.Add(Me.ntxtMinBrokContract)
        Me.LayCtrlNarration.Controls.Add(Me.ntxtFARContractBrok)
        Me.LayCtrlNarration.Controls.Add(Me.CmbMinApplicable)
        Me.LayCtrlNarration.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayCtrlNarration.Images = Me.imageCollection1
        Me.LayCtrlNarration.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlNarration.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LayCtrlNarration.Name = Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(78) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110)
        Me.LayCtrlNarration.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(541, 76, 250, 350))
        Me.LayCtrlNarration.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlNarration.Root = Me.laygrpRoot
        Me.LayCtrlNarration.Size = New System.Drawing.Size(1010, 279)
        Me.LayCtrlNarration.StyleController = Me.StyleController
        Me.LayCtrlNarration.TabIndex = 5
        Me.LayCtrlNarration.Text = Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(49)
        '
        'chkIsBrokDefault
        '
        Me.chkIsBrokDefault.Location = New System.Drawing.Point(400, 42)
        Me.chkIsBrokDefault.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkIsBrokDefault.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(104) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(66) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(102) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(116)
        Me.chkIsBrokDefault.Properties.Appearance.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 9.0!)
        Me.chkIsBrokDefault.Properties.Appearance.Options.UseFont = True
        Me.chkIsBrokDefault.Properties.Caption = Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(102) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(116)
        Me.chkIsBrokDefault.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkIsBrokDefault.Size = New System.Drawing.Size(192, 20)
        Me.chkIsBrokDefault.StyleController = Me.LayCtrlNarration
        Me.chkIsBrokDefault.TabIndex = 32
        '
        'ctxtTerminal
        '
        Me.ctxtTerminal.Location = New System.Drawing.Point(168, 68)
        Me.ctxtTerminal.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtTerminal.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(84) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108)
        Me.ctxtTerminal.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTerminal.Properties.MaxLength = 6
        Me.ctxtTerminal.Size = New System.Drawing.Size(228, 22)
        Me.ctxtTerminal.StyleController = Me.LayCtrlNarration
        Me.ctxtTerminal.TabIndex = 31
        '
        'ctxtBrokCode
        '
        Me.ctxtBrokCode.Location = New System.Drawing.Point(168, 42)
        Me.ctxtBrokCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtBrokCode.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(66) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(100) & Global.Microsoft.VisualBasic.ChrW(101)
        Me.ctxtBrokCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBrokCode.Properties.MaxLength = 10
        Me.ctxtBrokCode.Size = New System.Drawing.Size(228, 22)
        Me.ctxtBrokCode.StyleController = Me.LayCtrlNarration
        Me.ctxtBrokCode.TabIndex = 30
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(168, 16)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkCboEditFirmNo.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(104) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(69) & Global.Microsoft.VisualBasic.ChrW(100) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(70) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(78) & Global.Microsoft.VisualBasic.ChrW(111)
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(621, 22)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlNarration
        Me.chkCboEditFirmNo.TabIndex = 24
        '
        'dtxtMinBrok
        '
        Me.dtxtMinBrok.Location = New System.Drawing.Point(168, 94)
        Me.dtxtMinBrok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtMinBrok.Name = Global.Microsoft.VisualBasic.ChrW(89) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(66) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107)
        Me.dtxtMinBrok.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtxtMinBrok.Properties.Mask.EditMask = Global.Microsoft.VisualBasic.ChrW(49) & Global.Microsoft.VisualBasic.ChrW(44) & Global.Microsoft.VisualBasic.ChrW(51) & Global.Microsoft.VisualBasic.ChrW(55) & Global.Microsoft.VisualBasic.ChrW(57) & Global.Microsoft.VisualBasic.ChrW(44) & Global.Microsoft.VisualBasic.ChrW(55) & Global.Microsoft.VisualBasic.ChrW(54) & Global.Microsoft.VisualBasic.ChrW(56) & Global.Microsoft.VisualBasic.ChrW(56) & Global.Microsoft.VisualBasic.ChrW(53) & Global.Microsoft.VisualBasic.ChrW(46) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(44) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(57) & Global.Microsoft.VisualBasic.ChrW(57)
        Me.dtxtMinBrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtMinBrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtMinBrok.Properties.MaxLength = 25
        Me.dtxtMinBrok.Size = New System.Drawing.Size(228, 22)
        Me.dtxtMinBrok.StyleController = Me.LayCtrlNarration
        Me.dtxtMinBrok.TabIndex = 25
        '
        'ctxtStatus
        '
        Me.ctxtStatus.Location = New System.Drawing.Point(169, 231)
        Me.ctxtStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtStatus.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(115)
        Me.ctxtStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtStatus.Size = New System.Drawing.Size(615, 22)
        Me.ctxtStatus.StyleController = Me.LayCtrlNarration
        Me.ctxtStatus.TabIndex = 23
        '
        'ctxtChecker
        '
        Me.ctxtChecker.Location = New System.Drawing.Point(169, 205)
        Me.ctxtChecker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtChecker.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(104) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(114)
        Me.ctxtChecker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtChecker.Size = New System.Drawing.Size(615, 22)
        Me.ctxtChecker.StyleController = Me.LayCtrlNarration
        Me.ctxtChecker.TabIndex = 22
        '
        'ctxtMaker
        '
        Me.ctxtMaker.Location = New System.Drawing.Point(169, 179)
        Me.ctxtMaker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtMaker.Name = Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(114)
        Me.ctxtMaker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMaker.Size = New System.Drawing.Size(615, 22)
        Me.ctxtMaker.StyleController = Me.LayCtrlNarration
        Me.ctxtMaker.TabIndex = 20
        '
        'grconFirmDetails
        '
        '
        '
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Location = New System.Drawing.Point(798, 43)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Name = Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(70) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(115)
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(182, 220)
        Me.grconFirmDetails.TabIndex = 15
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelect, Me.colFirmCode, Me.colCFIRMNAME, Me.colGrpCode})
        Me.grVwFirmDetails.FixedLineWidth = 3
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(86) & Global.Microsoft.VisualBasic.ChrW(119) & Global.Microsoft.VisualBasic.ChrW(70) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(115)
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'colSelect
        '
        Me.colSelect.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelect.AppearanceCell.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!)
        Me.colSelect.AppearanceHeader.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelect.Caption = Global.Microsoft.VisualBasic.ChrW(1042)
        Me.colSelect.ColumnEdit = Me.RepChkSelect
        Me.colSelect.FieldName = Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(116)
        Me.colSelect.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(116)
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 50
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = Global.Microsoft.VisualBasic.ChrW(1042)
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Standard
        Me.RepChkSelect.Name = Global.Microsoft.VisualBasic.ChrW(82) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(104) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(116)
        Me.RepChkSelect.ValueChecked = "Y"
        Me.RepChkSelect.ValueGrayed = "N"
        Me.RepChkSelect.ValueUnchecked = "N"
        '
        'colFirmCode
        '
        Me.colFirmCode.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!)
        Me.colFirmCode.AppearanceHeader.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirmCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirmCode.Caption = Global.Microsoft.VisualBasic.ChrW(1050)
        Me.colFirmCode.FieldName = Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(70) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(82) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(79) & Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(69)
        Me.colFirmCode.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(70) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(100) & Global.Microsoft.VisualBasic.ChrW(101)
        Me.colFirmCode.OptionsColumn.AllowEdit = False
        '
        'colCFIRMNAME
        '
        Me.colCFIRMNAME.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCFIRMNAME.AppearanceCell.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!)
        Me.colCFIRMNAME.AppearanceHeader.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.colCFIRMNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCFIRMNAME.Caption = Global.Microsoft.VisualBasic.ChrW(1085)
        Me.colCFIRMNAME.FieldName = Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(70) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(82) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(78) & Global.Microsoft.VisualBasic.ChrW(65) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(69)
        Me.colCFIRMNAME.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(70) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(82) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(78) & Global.Microsoft.VisualBasic.ChrW(65) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(69)
        Me.colCFIRMNAME.OptionsColumn.AllowEdit = False
        Me.colCFIRMNAME.Visible = True
        Me.colCFIRMNAME.VisibleIndex = 1
        Me.colCFIRMNAME.Width = 163
        '
        'colGrpCode
        '
        Me.colGrpCode.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!)
        Me.colGrpCode.AppearanceHeader.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colGrpCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGrpCode.Caption = Global.Microsoft.VisualBasic.ChrW(1043)
        Me.colGrpCode.FieldName = Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(68)
        Me.colGrpCode.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(71) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(100) & Global.Microsoft.VisualBasic.ChrW(101)
        '
        'ntxtMinBrokContract
        '
        Me.ntxtMinBrokContract.Location = New System.Drawing.Point(596, 94)
        Me.ntxtMinBrokContract.Name = Global.Microsoft.VisualBasic.ChrW(89) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(66) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(116)
        Me.ntxtMinBrokContract.Size = New System.Drawing.Size(193, 22)
        Me.ntxtMinBrokContract.StyleController = Me.LayCtrlNarration
        Me.ntxtMinBrokContract.TabIndex = 34
        '
        'ntxtFARContractBrok
        '
        Me.ntxtFARContractBrok.Location = New System.Drawing.Point(168, 120)
        Me.ntxtFARContractBrok.Name = Global.Microsoft.VisualBasic.ChrW(89) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(70) & Global.Microsoft.VisualBasic.ChrW(65) & Global.Microsoft.VisualBasic.ChrW(82) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(66) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107)
        Me.ntxtFARContractBrok.Size = New System.Drawing.Size(228, 22)
        Me.ntxtFARContractBrok.StyleController = Me.LayCtrlNarration
        Me.ntxtFARContractBrok.TabIndex = 35
        '
        'CmbMinApplicable
        '
        Me.CmbMinApplicable.Location = New System.Drawing.Point(596, 68)
        Me.CmbMinApplicable.Name = Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(65) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101)
        Me.CmbMinApplicable.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbMinApplicable.Properties.Items.AddRange(New Object() {Global.Microsoft.VisualBasic.ChrW(1053), Global.Microsoft.VisualBasic.ChrW(1044)})
        Me.CmbMinApplicable.Size = New System.Drawing.Size(193, 22)
        Me.CmbMinApplicable.StyleController = Me.LayCtrlNarration
        Me.CmbMinApplicable.TabIndex = 36
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(82) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(116)
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.laygrpRoot.Name = Global.Microsoft.VisualBasic.ChrW(82) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(116)
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.laygrpRoot.Size = New System.Drawing.Size(993, 294)
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImageOptions.Image = CType(resources.GetObject(Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(1092) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(1090) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(49) & Global.Microsoft.VisualBasic.ChrW(46) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103)), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup3.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(84) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(100) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(115)
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.TabbedControlGroup1, Me.SimpleSeparator1, Me.LayoutControlItem9, Me.LayoutControlItem3, Me.SimpleLabelItem1, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.SimpleLabelItem4, Me.SimpleLabelItem7, Me.SimpleLabelItem2, Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.SimpleLabelItem8, Me.SimpleLabelItem9, Me.LayoutControlItem12, Me.SimpleLabelItem10, Me.EmptySpaceItem5, Me.LayoutControlItem5, Me.LayoutControlItem11})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(71) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(51)
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(989, 288)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup3.Text = Global.Microsoft.VisualBasic.ChrW(1048) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1092) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1094) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1103)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(1060) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1099)
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(785, 0)
        Me.LayoutControlGroup2.Name = Global.Microsoft.VisualBasic.ChrW(82) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(104) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(71) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(49)
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(196, 257)
        Me.LayoutControlGroup2.Text = Global.Microsoft.VisualBasic.ChrW(1060) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1099)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grconFirmDetails
        Me.LayoutControlItem1.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(70) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(115)
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(70) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(115)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(186, 224)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(84) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(100) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(71) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(49)
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 131)
        Me.TabbedControlGroup1.Name = Global.Microsoft.VisualBasic.ChrW(84) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(100) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(71) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(49)
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup1
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(785, 126)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!)
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject(Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(1092) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(1090) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(56) & Global.Microsoft.VisualBasic.ChrW(46) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103)), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 2
        Me.LayoutControlGroup1.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(49)
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem3, Me.LayoutControlItem4, Me.SimpleLabelItem6, Me.LayoutControlItem6, Me.SimpleLabelItem5, Me.LayoutControlItem7, Me.EmptySpaceItem2, Me.EmptySpaceItem4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = Global.Microsoft.VisualBasic.ChrW(82) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(116)
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(775, 88)
        Me.LayoutControlGroup1.Text = Global.Microsoft.VisualBasic.ChrW(1055) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1076) & Global.Microsoft.VisualBasic.ChrW(1087) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1089) & Global.Microsoft.VisualBasic.ChrW(1080)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(1057) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1079) & Global.Microsoft.VisualBasic.ChrW(1076) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1083)
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem3.Name = Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(51)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(156, 26)
        Me.SimpleLabelItem3.Text = Global.Microsoft.VisualBasic.ChrW(1042) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1076) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1083): :
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(41, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtMaker
        Me.LayoutControlItem4.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(52)
        Me.LayoutControlItem4.Location = New System.Drawing.Point(156, 0)
        Me.LayoutControlItem4.Name = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(52)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(619, 26)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(1055) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1083)
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 52)
        Me.SimpleLabelItem6.Name = Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(54)
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(156, 20)
        Me.SimpleLabelItem6.Text = Global.Microsoft.VisualBasic.ChrW(1055) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1083): :
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(44, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtChecker
        Me.LayoutControlItem6.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(55)
        Me.LayoutControlItem6.Location = New System.Drawing.Point(156, 26)
        Me.LayoutControlItem6.Name = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(55)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(619, 26)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1077)
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 26)
        Me.SimpleLabelItem5.Name = Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(53)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(156, 26)
        Me.SimpleLabelItem5.Text = Global.Microsoft.VisualBasic.ChrW(1057) & Global.Microsoft.VisualBasic.ChrW(1090) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1090) & Global.Microsoft.VisualBasic.ChrW(1091) & Global.Microsoft.VisualBasic.ChrW(1089): :
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(57, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtStatus
        Me.LayoutControlItem7.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(56)
        Me.LayoutControlItem7.Location = New System.Drawing.Point(156, 52)
        Me.LayoutControlItem7.Name = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(56)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(619, 26)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem2.Name = Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(49)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(156, 16)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(156, 78)
        Me.EmptySpaceItem4.Name = Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(50)
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(619, 10)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(49)
        Me.SimpleSeparator1.Location = New System.Drawing.Point(160, 130)
        Me.SimpleSeparator1.Name = Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(49)
        Me.SimpleSeparator1.Size = New System.Drawing.Size(625, 1)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.dtxtMinBrok
        Me.LayoutControlItem9.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(49) & Global.Microsoft.VisualBasic.ChrW(48)
        Me.LayoutControlItem9.Location = New System.Drawing.Point(160, 78)
        Me.LayoutControlItem9.Name = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(49) & Global.Microsoft.VisualBasic.ChrW(48)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(232, 26)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem3.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(51)
        Me.LayoutControlItem3.Location = New System.Drawing.Point(160, 0)
        Me.LayoutControlItem3.Name = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(51)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(625, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(1060) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084)
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(50)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(160, 26)
        Me.SimpleLabelItem1.Text = Global.Microsoft.VisualBasic.ChrW(1060) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(46): :
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(142, 16)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtBrokCode
        Me.LayoutControlItem8.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(52)
        Me.LayoutControlItem8.Location = New System.Drawing.Point(160, 26)
        Me.LayoutControlItem8.Name = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(52)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(232, 26)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtTerminal
        Me.LayoutControlItem10.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(53)
        Me.LayoutControlItem10.Location = New System.Drawing.Point(160, 52)
        Me.LayoutControlItem10.Name = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(53)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(232, 26)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(1050) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1076) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1073) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1082) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1072)
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 52)
        Me.SimpleLabelItem4.MaxSize = New System.Drawing.Size(0, 26)
        Me.SimpleLabelItem4.MinSize = New System.Drawing.Size(112, 26)
        Me.SimpleLabelItem4.Name = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(51)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(160, 26)
        Me.SimpleLabelItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.SimpleLabelItem4.Text = Global.Microsoft.VisualBasic.ChrW(1050) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1076) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1073) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1082) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1072): :
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(108, 16)
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108)
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(0, 78)
        Me.SimpleLabelItem7.MaxSize = New System.Drawing.Size(0, 26)
        Me.SimpleLabelItem7.MinSize = New System.Drawing.Size(70, 26)
        Me.SimpleLabelItem7.Name = Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(49) & Global.Microsoft.VisualBasic.ChrW(52)
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(160, 26)
        Me.SimpleLabelItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.SimpleLabelItem7.Text = Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108): :
        Me.SimpleLabelItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(66, 16)
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(1041) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(1082) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1076)
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 26)
        Me.SimpleLabelItem2.Name = Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(50)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(160, 26)
        Me.SimpleLabelItem2.Text = Global.Microsoft.VisualBasic.ChrW(1041) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(46): :
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(142, 16)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkIsBrokDefault
        Me.LayoutControlItem2.CustomizationFormText = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(49)
        Me.LayoutControlItem2.Location = New System.Drawing.Point(392, 26)
        Me.LayoutControlItem2.Name = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(49)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(196, 26)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(588, 26)
        Me.EmptySpaceItem1.Name = Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(52)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(197, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(392, 52)
        Me.SimpleLabelItem8.Name = Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(54)
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(196, 26)
        Me.SimpleLabelItem8.Text = Global.Microsoft.VisualBasic.ChrW(1052) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(46): :
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(142, 16)
        '
        'SimpleLabelItem9
        '
        Me.SimpleLabelItem9.AllowHotTrack = False
        Me.SimpleLabelItem9.Location = New System.Drawing.Point(392, 78)
        Me.SimpleLabelItem9.Name = Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(55)
        Me.SimpleLabelItem9.Size = New System.Drawing.Size(196, 26)
        Me.SimpleLabelItem9.Text = Global.Microsoft.VisualBasic.ChrW(1052) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(46) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1041) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107): :
        Me.SimpleLabelItem9.TextSize = New System.Drawing.Size(142, 16)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ntxtFARContractBrok
        Me.LayoutControlItem12.Location = New System.Drawing.Point(160, 104)
        Me.LayoutControlItem12.Name = Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(48)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(232, 26)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'SimpleLabelItem10
        '
        Me.SimpleLabelItem10.AllowHotTrack = False
        Me.SimpleLabelItem10.Location = New System.Drawing.Point(0, 104)
        Me.SimpleLabelItem10.Name = Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(76) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(49) & Global.Microsoft.VisualBasic.ChrW(49)
        Me.SimpleLabelItem10.Size = New System.Drawing.Size(160, 27)
        Me.SimpleLabelItem10.Text = Global.Microsoft.VisualBasic.ChrW(1063) & Global.Microsoft.VisualBasic.ChrW(1083) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1089) & Global.Microsoft.VisualBasic.ChrW(1090) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(58): :
        Me.SimpleLabelItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem10.TextSize = New System.Drawing.Size(50, 20)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(392, 104)
        Me.EmptySpaceItem5.Name = Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(73) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(56)
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(393, 26)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.CmbMinApplicable
        Me.LayoutControlItem5.Location = New System.Drawing.Point(588, 52)
        Me.LayoutControlItem5.Name = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(53) & Global.Microsoft.VisualBasic.ChrW(53)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(197, 26)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ntxtMinBrokContract
        Me.LayoutControlItem11.Location = New System.Drawing.Point(588, 78)
        Me.LayoutControlItem11.Name = Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(117) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(84) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(66) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(53) & Global.Microsoft.VisualBasic.ChrW(52)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(197, 26)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'grConTerminalbrok
        '
        Me.grConTerminalbrok.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.grConTerminalbrok.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConTerminalbrok.Location = New System.Drawing.Point(2, 281)
        Me.grConTerminalbrok.MainView = Me.grVwTerminalbrok
        Me.grConTerminalbrok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConTerminalbrok.Name = Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(84) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107)
        Me.grConTerminalbrok.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reptxteditbrok, Me.repcmbedit, Me.reptxtStartEnd})
        Me.grConTerminalbrok.Size = New System.Drawing.Size(1010, 202)
        Me.grConTerminalbrok.TabIndex = 20
        Me.grConTerminalbrok.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwTerminalbrok})
        '
        'grVwTerminalbrok
        '
        Me.grVwTerminalbrok.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColStart, Me.ColEnd, Me.ColBrok, Me.ColBrokRs, Me.GridColumn5})
        Me.grVwTerminalbrok.FixedLineWidth = 3
        Me.grVwTerminalbrok.GridControl = Me.grConTerminalbrok
        Me.grVwTerminalbrok.Name = Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(86) & Global.Microsoft.VisualBasic.ChrW(119) & Global.Microsoft.VisualBasic.ChrW(84) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107)
        Me.grVwTerminalbrok.OptionsView.ShowGroupPanel = False
        '
        'ColStart
        '
        Me.ColStart.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColStart.AppearanceCell.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColStart.AppearanceHeader.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Options.UseTextOptions = True
        Me.ColStart.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColStart.Caption = Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1095) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1083) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1076) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1087) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1079) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1072)
        Me.ColStart.ColumnEdit = Me.reptxtStartEnd
        Me.ColStart.FieldName = Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(69) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(121)
        Me.ColStart.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(69) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(121)
        Me.ColStart.OptionsColumn.AllowEdit = False
        Me.ColStart.Visible = True
        Me.ColStart.VisibleIndex = 0
        Me.ColStart.Width = 186
        '
        'reptxtStartEnd
        '
        Me.reptxtStartEnd.AutoHeight = False
        Me.reptxtStartEnd.Mask.EditMask = Global.Microsoft.VisualBasic.ChrW(49) & Global.Microsoft.VisualBasic.ChrW(44) & Global.Microsoft.VisualBasic.ChrW(51) & Global.Microsoft.VisualBasic.ChrW(55) & Global.Microsoft.VisualBasic.ChrW(57) & Global.Microsoft.VisualBasic.ChrW(44) & Global.Microsoft.VisualBasic.ChrW(55) & Global.Microsoft.VisualBasic.ChrW(54) & Global.Microsoft.VisualBasic.ChrW(56) & Global.Microsoft.VisualBasic.ChrW(56) & Global.Microsoft.VisualBasic.ChrW(53) & Global.Microsoft.VisualBasic.ChrW(46) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(44) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(57) & Global.Microsoft.VisualBasic.ChrW(57)
        Me.reptxtStartEnd.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.reptxtStartEnd.Mask.UseMaskAsDisplayFormat = True
        Me.reptxtStartEnd.Name = Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(69) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(100)
        '
        'ColEnd
        '
        Me.ColEnd.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColEnd.AppearanceCell.Options.UseFont = True
        Me.ColEnd.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColEnd.AppearanceHeader.Options.UseFont = True
        Me.ColEnd.AppearanceHeader.Options.UseTextOptions = True
        Me.ColEnd.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColEnd.Caption = Global.Microsoft.VisualBasic.ChrW(1050) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1095) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1076) & Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1087) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1079) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1085)
        Me.ColEnd.ColumnEdit = Me.reptxtStartEnd
        Me.ColEnd.FieldName = Global.Microsoft.VisualBasic.ChrW(69) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(100) & Global.Microsoft.VisualBasic.ChrW(69) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(121)
        Me.ColEnd.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(69) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(100) & Global.Microsoft.VisualBasic.ChrW(69) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(121)
        Me.ColEnd.Visible = True
        Me.ColEnd.VisibleIndex = 1
        Me.ColEnd.Width = 236
        '
        'ColBrok
        '
        Me.ColBrok.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColBrok.AppearanceCell.Options.UseFont = True
        Me.ColBrok.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColBrok.AppearanceHeader.Options.UseFont = True
        Me.ColBrok.AppearanceHeader.Options.UseTextOptions = True
        Me.ColBrok.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColBrok.Caption = Global.Microsoft.VisualBasic.ChrW(1041) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(1082) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1076)
        Me.ColBrok.ColumnEdit = Me.reptxteditbrok
        Me.ColBrok.FieldName = Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(66) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107)
        Me.ColBrok.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(66) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107)
        Me.ColBrok.Visible = True
        Me.ColBrok.VisibleIndex = 2
        Me.ColBrok.Width = 458
        '
        'reptxteditbrok
        '
        Me.reptxteditbrok.AutoHeight = False
        Me.reptxteditbrok.Mask.EditMask = Global.Microsoft.VisualBasic.ChrW(49) & Global.Microsoft.VisualBasic.ChrW(44) & Global.Microsoft.VisualBasic.ChrW(51) & Global.Microsoft.VisualBasic.ChrW(55) & Global.Microsoft.VisualBasic.ChrW(57) & Global.Microsoft.VisualBasic.ChrW(44) & Global.Microsoft.VisualBasic.ChrW(55) & Global.Microsoft.VisualBasic.ChrW(54) & Global.Microsoft.VisualBasic.ChrW(56) & Global.Microsoft.VisualBasic.ChrW(56) & Global.Microsoft.VisualBasic.ChrW(53) & Global.Microsoft.VisualBasic.ChrW(46) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(44) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(90) & Global.Microsoft.VisualBasic.ChrW(57) & Global.Microsoft.VisualBasic.ChrW(57)
        Me.reptxteditbrok.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.reptxteditbrok.Mask.UseMaskAsDisplayFormat = True
        Me.reptxteditbrok.Name = Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(120) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(100) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(66) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107)
        '
        'ColBrokRs
        '
        Me.ColBrokRs.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColBrokRs.AppearanceCell.Options.UseFont = True
        Me.ColBrokRs.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1036), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColBrokRs.AppearanceHeader.Options.UseFont = True
        Me.ColBrokRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColBrokRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColBrokRs.Caption = Global.Microsoft.VisualBasic.ChrW(69) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(82) & Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(46) & Global.Microsoft.VisualBasic.ChrW(65) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1041) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107)
        Me.ColBrokRs.ColumnEdit = Me.repcmbedit
        Me.ColBrokRs.FieldName = Global.Microsoft.VisualBasic.ChrW(67) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(116) & Global.Microsoft.VisualBasic.ChrW(66) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(82) & Global.Microsoft.VisualBasic.ChrW(115)
        Me.ColBrokRs.Name = Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(66) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107) & Global.Microsoft.VisualBasic.ChrW(82) & Global.Microsoft.VisualBasic.ChrW(115)
        Me.ColBrokRs.Visible = True
        Me.ColBrokRs.VisibleIndex = 3
        Me.ColBrokRs.Width = 282
        '
        'repcmbedit
        '
        Me.repcmbedit.AutoHeight = False
        Me.repcmbedit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repcmbedit.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repcmbedit.Items.AddRange(New Object() {Global.Microsoft.VisualBasic.ChrW(1089), Global.Microsoft.VisualBasic.ChrW(1092)})
        Me.repcmbedit.Name = Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(98) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(100) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(116)
        Me.repcmbedit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(108)
        Me.GridColumn5.FieldName = Global.Microsoft.VisualBasic.ChrW(84) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108)
        Me.GridColumn5.Name = Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(108)
        '
        'frmDisplayTerminalBrok
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 547)
        Me.Icon = CType(resources.GetObject(Global.Microsoft.VisualBasic.ChrW(46) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(99) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(110)), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = Global.Microsoft.VisualBasic.ChrW(102) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(115) & Global.Microsoft.VisualBasic.ChrW(112) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(121) & Global.Microsoft.VisualBasic.ChrW(84) & Global.Microsoft.VisualBasic.ChrW(101) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(109) & Global.Microsoft.VisualBasic.ChrW(105) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(108) & Global.Microsoft.VisualBasic.ChrW(66) & Global.Microsoft.VisualBasic.ChrW(114) & Global.Microsoft.VisualBasic.ChrW(111) & Global.Microsoft.VisualBasic.ChrW(107)
        Me.Text = Global.Microsoft.VisualBasic.ChrW(1052) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1086) & Global.Microsoft.VisualBasic.ChrW(1082) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1088) & Global.Microsoft.VisualBasic.ChrW(1085) & Global.Microsoft.VisualBasic.ChrW(1099)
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
        CType(Me.ctxtTerminal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBrokCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtMinBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtChecker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMaker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtMinBrokContract.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtFARContractBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbMinApplicable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConTerminalbrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwTerminalbrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxtStartEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxteditbrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repcmbedit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
