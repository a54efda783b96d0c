<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLDAccGroupMaster
    Inherits WindowsApplication1.FrmLdBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDAccGroupMaster))
        Me.LayCtrlSubGroup = New DevExpress.XtraLayout.LayoutControl()
        Me.leSecondLevelGrp = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkSecondLevel = New DevExpress.XtraEditors.CheckEdit()
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.ctxtAccGrpName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAccGrpCode = New DevExpress.XtraEditors.TextEdit()
        Me.leMainLevelGrp = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkMainLevel = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleSeparator2 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.grConAccGrpDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwAccGrpDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colAccName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFirm = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColAccGrp = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColAccSubGrp = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoleFibsType = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlSubGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlSubGroup.SuspendLayout()
        CType(Me.leSecondLevelGrp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSecondLevel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccGrpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccGrpCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMainLevelGrp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMainLevel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConAccGrpDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAccGrpDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoleFibsType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.grConAccGrpDetails)
        Me.MainPanel.Controls.Add(Me.LayCtrlSubGroup)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.MainPanel.Size = New System.Drawing.Size(820, 641)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlSubGroup, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAccGrpDetails, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 630)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.grConAllData.Size = New System.Drawing.Size(816, 9)
        Me.grConAllData.Visible = False
        '
        'LayCtrlSubGroup
        '
        Me.LayCtrlSubGroup.Controls.Add(Me.leSecondLevelGrp)
        Me.LayCtrlSubGroup.Controls.Add(Me.chkSecondLevel)
        Me.LayCtrlSubGroup.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlSubGroup.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtAccGrpName)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtAccGrpCode)
        Me.LayCtrlSubGroup.Controls.Add(Me.leMainLevelGrp)
        Me.LayCtrlSubGroup.Controls.Add(Me.chkMainLevel)
        Me.LayCtrlSubGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayCtrlSubGroup.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13})
        Me.LayCtrlSubGroup.Images = Me.imageCollection1
        Me.LayCtrlSubGroup.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlSubGroup.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.LayCtrlSubGroup.Name = "LayCtrlSubGroup"
        Me.LayCtrlSubGroup.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(437, 0, 250, 350))
        Me.LayCtrlSubGroup.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlSubGroup.Root = Me.laygrpRoot
        Me.LayCtrlSubGroup.Size = New System.Drawing.Size(816, 263)
        Me.LayCtrlSubGroup.StyleController = Me.StyleController
        Me.LayCtrlSubGroup.TabIndex = 3
        Me.LayCtrlSubGroup.Text = "LayoutControl1"
        '
        'leSecondLevelGrp
        '
        Me.leSecondLevelGrp.Location = New System.Drawing.Point(330, 159)
        Me.leSecondLevelGrp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.leSecondLevelGrp.Name = "leSecondLevelGrp"
        Me.leSecondLevelGrp.Properties.Appearance.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leSecondLevelGrp.Properties.Appearance.Options.UseFont = True
        Me.leSecondLevelGrp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSecondLevelGrp.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leSecondLevelGrp.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Description")})
        Me.leSecondLevelGrp.Properties.DisplayMember = "Description"
        Me.leSecondLevelGrp.Properties.NullText = ""
        Me.leSecondLevelGrp.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leSecondLevelGrp.Properties.ValueMember = "Description"
        Me.leSecondLevelGrp.Size = New System.Drawing.Size(150, 20)
        Me.leSecondLevelGrp.StyleController = Me.LayCtrlSubGroup
        Me.leSecondLevelGrp.TabIndex = 8
        '
        'chkSecondLevel
        '
        Me.chkSecondLevel.Location = New System.Drawing.Point(23, 159)
        Me.chkSecondLevel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkSecondLevel.Name = "chkSecondLevel"
        Me.chkSecondLevel.Properties.Caption = "Second Level Group"
        Me.chkSecondLevel.Size = New System.Drawing.Size(158, 20)
        Me.chkSecondLevel.StyleController = Me.LayCtrlSubGroup
        Me.chkSecondLevel.TabIndex = 7
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Location = New System.Drawing.Point(491, 54)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(314, 198)
        Me.grconFirmDetails.TabIndex = 2
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4})
        Me.grVwFirmDetails.DetailHeight = 272
        Me.grVwFirmDetails.FixedLineWidth = 1
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!)
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Select"
        Me.GridColumn1.ColumnEdit = Me.RepChkSelect
        Me.GridColumn1.FieldName = "Select"
        Me.GridColumn1.MinWidth = 15
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 37
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.ValueChecked = "1"
        Me.RepChkSelect.ValueGrayed = "N"
        Me.RepChkSelect.ValueUnchecked = "N"
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!)
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Firm No"
        Me.GridColumn2.FieldName = "Firmno"
        Me.GridColumn2.MinWidth = 15
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Width = 56
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!)
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "firm Name"
        Me.GridColumn3.FieldName = "FrmName"
        Me.GridColumn3.MinWidth = 15
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        Me.GridColumn3.Width = 122
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!)
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Sno"
        Me.GridColumn4.FieldName = "Srlno"
        Me.GridColumn4.MinWidth = 15
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Width = 56
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(108, 31)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(375, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlSubGroup
        Me.chkCboEditFirmNo.TabIndex = 0
        '
        'ctxtAccGrpName
        '
        Me.ctxtAccGrpName.Location = New System.Drawing.Point(108, 79)
        Me.ctxtAccGrpName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtAccGrpName.Name = "ctxtAccGrpName"
        Me.ctxtAccGrpName.Properties.Appearance.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAccGrpName.Properties.Appearance.Options.UseFont = True
        Me.ctxtAccGrpName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAccGrpName.Properties.MaxLength = 30
        Me.ctxtAccGrpName.Size = New System.Drawing.Size(375, 20)
        Me.ctxtAccGrpName.StyleController = Me.LayCtrlSubGroup
        Me.ctxtAccGrpName.TabIndex = 4
        Me.ctxtAccGrpName.Tag = "Name"
        '
        'ctxtAccGrpCode
        '
        Me.ctxtAccGrpCode.Location = New System.Drawing.Point(108, 55)
        Me.ctxtAccGrpCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtAccGrpCode.Name = "ctxtAccGrpCode"
        Me.ctxtAccGrpCode.Properties.Appearance.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAccGrpCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtAccGrpCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAccGrpCode.Properties.MaxLength = 10
        Me.ctxtAccGrpCode.Size = New System.Drawing.Size(375, 20)
        Me.ctxtAccGrpCode.StyleController = Me.LayCtrlSubGroup
        Me.ctxtAccGrpCode.TabIndex = 3
        Me.ctxtAccGrpCode.Tag = ""
        '
        'leMainLevelGrp
        '
        Me.leMainLevelGrp.Location = New System.Drawing.Point(330, 133)
        Me.leMainLevelGrp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.leMainLevelGrp.Name = "leMainLevelGrp"
        Me.leMainLevelGrp.Properties.Appearance.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leMainLevelGrp.Properties.Appearance.Options.UseFont = True
        Me.leMainLevelGrp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMainLevelGrp.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leMainLevelGrp.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Description")})
        Me.leMainLevelGrp.Properties.DisplayMember = "Description"
        Me.leMainLevelGrp.Properties.NullText = ""
        Me.leMainLevelGrp.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leMainLevelGrp.Properties.ValueMember = "Description"
        Me.leMainLevelGrp.Size = New System.Drawing.Size(150, 20)
        Me.leMainLevelGrp.StyleController = Me.LayCtrlSubGroup
        Me.leMainLevelGrp.TabIndex = 6
        '
        'chkMainLevel
        '
        Me.chkMainLevel.Location = New System.Drawing.Point(23, 133)
        Me.chkMainLevel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkMainLevel.Name = "chkMainLevel"
        Me.chkMainLevel.Properties.Caption = "Top Level Group"
        Me.chkMainLevel.Size = New System.Drawing.Size(158, 20)
        Me.chkMainLevel.StyleController = Me.LayCtrlSubGroup
        Me.chkMainLevel.TabIndex = 5
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(305, 265)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(37, 15)
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "Comment_Task_16x16.png")
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = "Root"
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5})
        Me.laygrpRoot.Name = "Root"
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.laygrpRoot.Size = New System.Drawing.Size(816, 263)
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceItemCaption.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceTabPage.Header.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 9.0!)
        Me.LayoutControlGroup5.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 9.0!)
        Me.LayoutControlGroup5.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup5.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup5.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup5.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup5.CustomizationFormText = "Account Group "
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem1, Me.LayoutControlItem1, Me.SimpleLabelItem2, Me.LayoutControlItem2, Me.SimpleLabelItem11, Me.LayoutControlItem11, Me.LayoutControlGroup2, Me.SimpleSeparator1, Me.TabbedControlGroup1})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(814, 261)
        Me.LayoutControlGroup5.Text = "Account Group Details"
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "Firm No"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(101, 24)
        Me.SimpleLabelItem1.Text = "Firm No"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(78, 16)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(101, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(379, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "Account Group Code"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(101, 24)
        Me.SimpleLabelItem2.Text = "Code "
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(42, 16)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtAccGrpCode
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(101, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(379, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'SimpleLabelItem11
        '
        Me.SimpleLabelItem11.AllowHotTrack = False
        Me.SimpleLabelItem11.CustomizationFormText = "Account Group Name"
        Me.SimpleLabelItem11.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem11.Name = "SimpleLabelItem11"
        Me.SimpleLabelItem11.Size = New System.Drawing.Size(101, 24)
        Me.SimpleLabelItem11.Text = "Description"
        Me.SimpleLabelItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem11.TextSize = New System.Drawing.Size(47, 16)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ctxtAccGrpName
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(101, 48)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(379, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Firmlist"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(480, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(326, 229)
        Me.LayoutControlGroup2.Text = "Firmlist"
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.grconFirmDetails
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(318, 202)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 72)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(480, 2)
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 74)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup1
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(480, 155)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 2
        Me.LayoutControlGroup1.CustomizationFormText = "Location Details"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem4, Me.LayoutControlItem7, Me.SimpleLabelItem3, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.SimpleSeparator2, Me.SimpleLabelItem4, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(474, 124)
        Me.LayoutControlGroup1.Text = "Location Details"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.chkMainLevel
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(13, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(162, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.leMainLevelGrp
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(320, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(154, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkSecondLevel
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(13, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(162, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.leSecondLevelGrp
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(320, 26)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(154, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "Master HierarchyLevel"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(175, 0)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(145, 24)
        Me.SimpleLabelItem3.Text = "Master HierarchyLevel"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(124, 16)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(13, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 26)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(13, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleSeparator2
        '
        Me.SimpleSeparator2.AllowHotTrack = False
        Me.SimpleSeparator2.CustomizationFormText = "SimpleSeparator2"
        Me.SimpleSeparator2.Location = New System.Drawing.Point(0, 24)
        Me.SimpleSeparator2.Name = "SimpleSeparator2"
        Me.SimpleSeparator2.Size = New System.Drawing.Size(474, 2)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "Second Level Hierarchy"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(175, 26)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(145, 24)
        Me.SimpleLabelItem4.Text = "Second Level Hierarchy"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(133, 16)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 50)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(474, 74)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "Firmlist"
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(609, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(315, 296)
        Me.LayoutControlGroup3.Text = "Firmlist"
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "Firmlist"
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(609, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup4.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(315, 296)
        Me.LayoutControlGroup4.Text = "Firmlist"
        '
        'grConAccGrpDetails
        '
        Me.grConAccGrpDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConAccGrpDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConAccGrpDetails.Location = New System.Drawing.Point(2, 265)
        Me.grConAccGrpDetails.MainView = Me.grVwAccGrpDetails
        Me.grConAccGrpDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConAccGrpDetails.Name = "grConAccGrpDetails"
        Me.grConAccGrpDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repoleFibsType})
        Me.grConAccGrpDetails.Size = New System.Drawing.Size(816, 365)
        Me.grConAccGrpDetails.TabIndex = 19
        Me.grConAccGrpDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAccGrpDetails})
        '
        'grVwAccGrpDetails
        '
        Me.grVwAccGrpDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAccName, Me.colCode, Me.colFirm, Me.ColAccGrp, Me.ColAccSubGrp})
        Me.grVwAccGrpDetails.DetailHeight = 272
        Me.grVwAccGrpDetails.FixedLineWidth = 1
        Me.grVwAccGrpDetails.GridControl = Me.grConAccGrpDetails
        Me.grVwAccGrpDetails.Name = "grVwAccGrpDetails"
        Me.grVwAccGrpDetails.OptionsView.ShowGroupPanel = False
        '
        'colAccName
        '
        Me.colAccName.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAccName.AppearanceCell.Options.UseFont = True
        Me.colAccName.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Bold)
        Me.colAccName.AppearanceHeader.Options.UseFont = True
        Me.colAccName.AppearanceHeader.Options.UseTextOptions = True
        Me.colAccName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAccName.Caption = "Description"
        Me.colAccName.FieldName = "NMACCGRP"
        Me.colAccName.MinWidth = 15
        Me.colAccName.Name = "colAccName"
        Me.colAccName.Visible = True
        Me.colAccName.VisibleIndex = 0
        Me.colAccName.Width = 197
        '
        'colCode
        '
        Me.colCode.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCode.AppearanceCell.Options.UseFont = True
        Me.colCode.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Bold)
        Me.colCode.AppearanceHeader.Options.UseFont = True
        Me.colCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCode.Caption = "Code"
        Me.colCode.FieldName = "Code"
        Me.colCode.MinWidth = 15
        Me.colCode.Name = "colCode"
        Me.colCode.Visible = True
        Me.colCode.VisibleIndex = 1
        Me.colCode.Width = 135
        '
        'colFirm
        '
        Me.colFirm.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colFirm.AppearanceCell.Options.UseFont = True
        Me.colFirm.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Bold)
        Me.colFirm.AppearanceHeader.Options.UseFont = True
        Me.colFirm.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirm.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirm.Caption = "FirmNo"
        Me.colFirm.FieldName = "FirmNo"
        Me.colFirm.MinWidth = 15
        Me.colFirm.Name = "colFirm"
        Me.colFirm.Visible = True
        Me.colFirm.VisibleIndex = 2
        Me.colFirm.Width = 145
        '
        'ColAccGrp
        '
        Me.ColAccGrp.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColAccGrp.AppearanceCell.Options.UseFont = True
        Me.ColAccGrp.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColAccGrp.AppearanceHeader.Options.UseFont = True
        Me.ColAccGrp.AppearanceHeader.Options.UseTextOptions = True
        Me.ColAccGrp.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColAccGrp.Caption = "Description"
        Me.ColAccGrp.FieldName = "Master_h_code"
        Me.ColAccGrp.MinWidth = 15
        Me.ColAccGrp.Name = "ColAccGrp"
        Me.ColAccGrp.Visible = True
        Me.ColAccGrp.VisibleIndex = 3
        Me.ColAccGrp.Width = 158
        '
        'ColAccSubGrp
        '
        Me.ColAccSubGrp.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColAccSubGrp.AppearanceCell.Options.UseFont = True
        Me.ColAccSubGrp.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(65), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColAccSubGrp.AppearanceHeader.Options.UseFont = True
        Me.ColAccSubGrp.AppearanceHeader.Options.UseTextOptions = True
        Me.ColAccSubGrp.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColAccSubGrp.Caption = "Account Sub Group"
        Me.ColAccSubGrp.ColumnEdit = Me.repoleFibsType
        Me.ColAccSubGrp.FieldName = "Master_h_code"
        Me.ColAccSubGrp.MinWidth = 15
        Me.ColAccSubGrp.Name = "ColAccSubGrp"
        Me.ColAccSubGrp.Visible = True
        Me.ColAccSubGrp.VisibleIndex = 4
        Me.ColAccSubGrp.Width = 249
        '
        'repoleFibsType
        '
        Me.repoleFibsType.AutoHeight = False
        Me.repoleFibsType.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoleFibsType.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repoleFibsType.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Description")})
        Me.repoleFibsType.DisplayMember = "Description"
        Me.repoleFibsType.Name = "repoleFibsType"
        Me.repoleFibsType.NullText = ""
        Me.repoleFibsType.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.repoleFibsType.ValueMember = "Code"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkMainLevel
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem5"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(186, 106)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'frmLDAccGroupMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(820, 696)
        Me.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.MaximumSize = New System.Drawing.Size(868, 728)
        Me.Name = "frmLDAccGroupMaster"
        Me.Text = "Account Group Master"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlSubGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlSubGroup.ResumeLayout(False)
        CType(Me.leSecondLevelGrp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSecondLevel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccGrpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccGrpCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMainLevelGrp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMainLevel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConAccGrpDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAccGrpDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoleFibsType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LayCtrlSubGroup As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents laygrpRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtAccGrpName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAccGrpCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem11 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Public WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents grConAccGrpDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwAccGrpDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents leMainLevelGrp As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkMainLevel As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leSecondLevelGrp As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkSecondLevel As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleSeparator2 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents colAccName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFirm As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColAccGrp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColAccSubGrp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoleFibsType As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
End Class
