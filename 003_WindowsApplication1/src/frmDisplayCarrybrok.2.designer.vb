<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDisplayCarrybrok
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

    Friend WithEvents LayCtrlNarration As DevExpress.XtraLayout.LayoutControl

    Friend WithEvents ctxtStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtChecker As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMaker As DevExpress.XtraEditors.TextEdit
    Friend WithEvents colSelect As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colFirmCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCFIRMNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGrpCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents laygrpRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator

    Friend WithEvents grConCarrybrokslab As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwCarrybrokslab As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dtxtMinBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtBrokDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBrokCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkIsBrokDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ColStart As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColEnd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColBrok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColBrokRs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RepTxtStartEnd As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepTxtBrokCode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repCboRs As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisplayCarrybrok))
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
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grConCarrybrokslab = New DevExpress.XtraGrid.GridControl()
        Me.grVwCarrybrokslab = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColStart = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepTxtStartEnd = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ColEnd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColBrok = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepTxtBrokCode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ColBrokRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repCboRs = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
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
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConCarrybrokslab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwCarrybrokslab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepTxtStartEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepTxtBrokCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCboRs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.grConCarrybrokslab)
        Me.MainPanel.Controls.Add(Me.LayCtrlNarration)
        Me.MainPanel.Size = New System.Drawing.Size(589, 359)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlNarration, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConCarrybrokslab, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 335)
        Me.grConAllData.Size = New System.Drawing.Size(585, 22)
        Me.grConAllData.Visible = False
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "industry-icon.png")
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
        Me.LayCtrlNarration.Size = New System.Drawing.Size(585, 206)
        Me.LayCtrlNarration.StyleController = Me.StyleController
        Me.LayCtrlNarration.TabIndex = 5
        Me.LayCtrlNarration.Text = "LayoutControl1"
        '
        'chkIsBrokDefault
        '
        Me.chkIsBrokDefault.Location = New System.Drawing.Point(208, 110)
        Me.chkIsBrokDefault.Margin = New System.Windows.Forms.Padding(2)
        Me.chkIsBrokDefault.Name = "chkIsBrokDefault"
        Me.chkIsBrokDefault.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsBrokDefault.Properties.Appearance.Options.UseFont = True
        Me.chkIsBrokDefault.Properties.Caption = "  Set as Default"
        Me.chkIsBrokDefault.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkIsBrokDefault.Size = New System.Drawing.Size(117, 20)
        Me.chkIsBrokDefault.StyleController = Me.LayCtrlNarration
        Me.chkIsBrokDefault.TabIndex = 32
        '
        'ctxtBrokDesc
        '
        Me.ctxtBrokDesc.Location = New System.Drawing.Point(87, 84)
        Me.ctxtBrokDesc.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtBrokDesc.Name = "ctxtBrokDesc"
        Me.ctxtBrokDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBrokDesc.Properties.MaxLength = 10
        Me.ctxtBrokDesc.Size = New System.Drawing.Size(292, 22)
        Me.ctxtBrokDesc.StyleController = Me.LayCtrlNarration
        Me.ctxtBrokDesc.TabIndex = 31
        '
        'ctxtBrokCode
        '
        Me.ctxtBrokCode.Location = New System.Drawing.Point(87, 58)
        Me.ctxtBrokCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtBrokCode.Name = "ctxtBrokCode"
        Me.ctxtBrokCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBrokCode.Properties.MaxLength = 10
        Me.ctxtBrokCode.Size = New System.Drawing.Size(292, 22)
        Me.ctxtBrokCode.StyleController = Me.LayCtrlNarration
        Me.ctxtBrokCode.TabIndex = 30
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(87, 32)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(292, 22)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlNarration
        Me.chkCboEditFirmNo.TabIndex = 24
        '
        'dtxtMinBrok
        '
        Me.dtxtMinBrok.Location = New System.Drawing.Point(87, 110)
        Me.dtxtMinBrok.Margin = New System.Windows.Forms.Padding(2)
        Me.dtxtMinBrok.Name = "dtxtMinBrok"
        Me.dtxtMinBrok.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtxtMinBrok.Properties.Mask.EditMask = "#0.00"
        Me.dtxtMinBrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtMinBrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtMinBrok.Properties.MaxLength = 25
        Me.dtxtMinBrok.Size = New System.Drawing.Size(117, 22)
        Me.dtxtMinBrok.StyleController = Me.LayCtrlNarration
        Me.dtxtMinBrok.TabIndex = 25
        '
        'ctxtStatus
        '
        Me.ctxtStatus.Location = New System.Drawing.Point(324, 168)
        Me.ctxtStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtStatus.Name = "ctxtStatus"
        Me.ctxtStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtStatus.Size = New System.Drawing.Size(50, 22)
        Me.ctxtStatus.StyleController = Me.LayCtrlNarration
        Me.ctxtStatus.TabIndex = 23
        '
        'ctxtChecker
        '
        Me.ctxtChecker.Location = New System.Drawing.Point(208, 168)
        Me.ctxtChecker.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtChecker.Name = "ctxtChecker"
        Me.ctxtChecker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtChecker.Size = New System.Drawing.Size(59, 22)
        Me.ctxtChecker.StyleController = Me.LayCtrlNarration
        Me.ctxtChecker.TabIndex = 22
        '
        'ctxtMaker
        '
        Me.ctxtMaker.Location = New System.Drawing.Point(77, 168)
        Me.ctxtMaker.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtMaker.Name = "ctxtMaker"
        Me.ctxtMaker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMaker.Size = New System.Drawing.Size(61, 22)
        Me.ctxtMaker.StyleController = Me.LayCtrlNarration
        Me.ctxtMaker.TabIndex = 20
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconFirmDetails.Location = New System.Drawing.Point(388, 55)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(184, 138)
        Me.grconFirmDetails.TabIndex = 15
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelect, Me.colFirmCode, Me.colCFIRMNAME, Me.colGrpCode})
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'colSelect
        '
        Me.colSelect.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelect.AppearanceCell.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.colSelect.AppearanceHeader.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelect.Caption = "Select "
        Me.colSelect.ColumnEdit = Me.RepChkSelect
        Me.colSelect.FieldName = "SELECT"
        Me.colSelect.Name = "colSelect"
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 354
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
        Me.colFirmCode.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.colFirmCode.AppearanceHeader.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirmCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirmCode.Caption = "FIRM CODE"
        Me.colFirmCode.FieldName = "CUSERFIRMCODE"
        Me.colFirmCode.Name = "colFirmCode"
        Me.colFirmCode.OptionsColumn.AllowEdit = False
        '
        'colCFIRMNAME
        '
        Me.colCFIRMNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCFIRMNAME.AppearanceCell.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.colCFIRMNAME.AppearanceHeader.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.colCFIRMNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCFIRMNAME.Caption = "Firm Name"
        Me.colCFIRMNAME.FieldName = "FIRMNAME"
        Me.colCFIRMNAME.Name = "colCFIRMNAME"
        Me.colCFIRMNAME.OptionsColumn.AllowEdit = False
        Me.colCFIRMNAME.Visible = True
        Me.colCFIRMNAME.VisibleIndex = 1
        Me.colCFIRMNAME.Width = 808
        '
        'colGrpCode
        '
        Me.colGrpCode.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.colGrpCode.AppearanceHeader.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colGrpCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGrpCode.Caption = "GroupCode"
        Me.colGrpCode.FieldName = "OOWNCODE"
        Me.colGrpCode.Name = "colGrpCode"
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = "LayoutControlGroup1"
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.laygrpRoot.Name = "Root"
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.laygrpRoot.Size = New System.Drawing.Size(585, 206)
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup3.CustomizationFormText = "Narration Details"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.SimpleLabelItem2, Me.SimpleLabelItem4, Me.TabbedControlGroup1, Me.SimpleSeparator1, Me.LayoutControlItem9, Me.SimpleLabelItem7, Me.LayoutControlItem3, Me.SimpleLabelItem1, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.LayoutControlItem2, Me.EmptySpaceItem1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(581, 202)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup3.Text = "Carry Slab Details"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Firm Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(375, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(198, 170)
        Me.LayoutControlGroup2.Text = "Firm Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grconFirmDetails
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(188, 142)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = " Code"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 26)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(79, 26)
        Me.SimpleLabelItem2.Text = "  Brok Code"
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(74, 16)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "   Name"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 52)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(79, 26)
        Me.SimpleLabelItem4.Text = "  Brok Desc"
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(74, 16)
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 106)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup1
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(375, 64)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 2
        Me.LayoutControlGroup1.CustomizationFormText = "Address"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem3, Me.LayoutControlItem4, Me.SimpleLabelItem5, Me.LayoutControlItem6, Me.SimpleLabelItem6, Me.LayoutControlItem7})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(365, 29)
        Me.LayoutControlGroup1.Text = "Brokerage Status Details"
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = " Narration"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(64, 29)
        Me.SimpleLabelItem3.Text = " Maker"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(41, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtMaker
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(64, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(65, 29)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "  Checker"
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(129, 0)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(66, 29)
        Me.SimpleLabelItem5.Text = " Checker"
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(53, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtChecker
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(195, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(63, 29)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = "  Status"
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(258, 0)
        Me.SimpleLabelItem6.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(53, 29)
        Me.SimpleLabelItem6.Text = " Status"
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(44, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtStatus
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(311, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(54, 29)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 104)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(375, 2)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.dtxtMinBrok
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(79, 78)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(121, 26)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = "  Min. Total Brokerage"
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(0, 78)
        Me.SimpleLabelItem7.Name = "SimpleLabelItem7"
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(79, 26)
        Me.SimpleLabelItem7.Text = "  Min. Brok"
        Me.SimpleLabelItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(66, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(79, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(296, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = " Firm Number"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(79, 26)
        Me.SimpleLabelItem1.Text = "  Firm Name"
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(74, 16)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtBrokCode
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(79, 26)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(296, 26)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtBrokDesc
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(79, 52)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(296, 26)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkIsBrokDefault
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(200, 78)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(121, 26)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(321, 78)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(54, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'grConCarrybrokslab
        '
        Me.grConCarrybrokslab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConCarrybrokslab.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConCarrybrokslab.Location = New System.Drawing.Point(2, 208)
        Me.grConCarrybrokslab.MainView = Me.grVwCarrybrokslab
        Me.grConCarrybrokslab.Margin = New System.Windows.Forms.Padding(2)
        Me.grConCarrybrokslab.Name = "grConCarrybrokslab"
        Me.grConCarrybrokslab.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repCboRs, Me.RepTxtBrokCode, Me.RepTxtStartEnd})
        Me.grConCarrybrokslab.Size = New System.Drawing.Size(585, 127)
        Me.grConCarrybrokslab.TabIndex = 20
        Me.grConCarrybrokslab.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwCarrybrokslab})
        '
        'grVwCarrybrokslab
        '
        Me.grVwCarrybrokslab.ColumnPanelRowHeight = 30
        Me.grVwCarrybrokslab.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColStart, Me.ColEnd, Me.ColBrok, Me.ColBrokRs, Me.GridColumn5})
        Me.grVwCarrybrokslab.GridControl = Me.grConCarrybrokslab
        Me.grVwCarrybrokslab.Name = "grVwCarrybrokslab"
        Me.grVwCarrybrokslab.OptionsFilter.ShowAllTableValuesInFilterPopup = True
        Me.grVwCarrybrokslab.OptionsView.ShowGroupPanel = False
        '
        'ColStart
        '
        Me.ColStart.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColStart.AppearanceCell.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColStart.AppearanceHeader.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Options.UseTextOptions = True
        Me.ColStart.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColStart.Caption = "Start"
        Me.ColStart.ColumnEdit = Me.RepTxtStartEnd
        Me.ColStart.FieldName = "NSTARTRS"
        Me.ColStart.Name = "ColStart"
        Me.ColStart.OptionsColumn.AllowEdit = False
        Me.ColStart.Visible = True
        Me.ColStart.VisibleIndex = 0
        Me.ColStart.Width = 223
        '
        'RepTxtStartEnd
        '
        Me.RepTxtStartEnd.AutoHeight = False
        Me.RepTxtStartEnd.Mask.EditMask = "####0"
        Me.RepTxtStartEnd.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepTxtStartEnd.Mask.UseMaskAsDisplayFormat = True
        Me.RepTxtStartEnd.Name = "RepTxtStartEnd"
        '
        'ColEnd
        '
        Me.ColEnd.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColEnd.AppearanceCell.Options.UseFont = True
        Me.ColEnd.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColEnd.AppearanceHeader.Options.UseFont = True
        Me.ColEnd.AppearanceHeader.Options.UseTextOptions = True
        Me.ColEnd.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColEnd.Caption = "End"
        Me.ColEnd.ColumnEdit = Me.RepTxtStartEnd
        Me.ColEnd.FieldName = "NENDRS"
        Me.ColEnd.Name = "ColEnd"
        Me.ColEnd.Visible = True
        Me.ColEnd.VisibleIndex = 1
        Me.ColEnd.Width = 230
        '
        'ColBrok
        '
        Me.ColBrok.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColBrok.AppearanceCell.Options.UseFont = True
        Me.ColBrok.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColBrok.AppearanceHeader.Options.UseFont = True
        Me.ColBrok.AppearanceHeader.Options.UseTextOptions = True
        Me.ColBrok.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColBrok.Caption = "Brokerage"
        Me.ColBrok.ColumnEdit = Me.RepTxtBrokCode
        Me.ColBrok.FieldName = "NBROKRATE"
        Me.ColBrok.Name = "ColBrok"
        Me.ColBrok.Visible = True
        Me.ColBrok.VisibleIndex = 2
        Me.ColBrok.Width = 468
        '
        'RepTxtBrokCode
        '
        Me.RepTxtBrokCode.AutoHeight = False
        Me.RepTxtBrokCode.Mask.EditMask = "###0.0000"
        Me.RepTxtBrokCode.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepTxtBrokCode.Mask.UseMaskAsDisplayFormat = True
        Me.RepTxtBrokCode.Name = "RepTxtBrokCode"
        '
        'ColBrokRs
        '
        Me.ColBrokRs.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColBrokRs.AppearanceCell.Options.UseFont = True
        Me.ColBrokRs.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColBrokRs.AppearanceHeader.Options.UseFont = True
        Me.ColBrokRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColBrokRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColBrokRs.Caption = "Rs %"
        Me.ColBrokRs.ColumnEdit = Me.repCboRs
        Me.ColBrokRs.FieldName = "CBROKRS"
        Me.ColBrokRs.Name = "ColBrokRs"
        Me.ColBrokRs.Visible = True
        Me.ColBrokRs.VisibleIndex = 3
        Me.ColBrokRs.Width = 259
        '
        'repCboRs
        '
        Me.repCboRs.AutoHeight = False
        Me.repCboRs.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repCboRs.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repCboRs.Items.AddRange(New Object() {"Rs.", "%"})
        Me.repCboRs.Name = "repCboRs"
        Me.repCboRs.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "GridColumn5"
        Me.GridColumn5.FieldName = "CROWID"
        Me.GridColumn5.Name = "GridColumn5"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(110, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem1.Text = "&Delete"
        Me.ToolStripMenuItem1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem2.Text = "&Add"
        Me.ToolStripMenuItem2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDisplayCarrybrok
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 414)
        Me.MaximumSize = New System.Drawing.Size(753, 514)
        Me.Name = "frmDisplayCarrybrok"
        Me.Text = "Delivery Carry Forward Slabs"
        Me.Controls.SetChildIndex(Me.MainPanel, 0)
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
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConCarrybrokslab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwCarrybrokslab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepTxtStartEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepTxtBrokCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCboRs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
