Imports System.ComponentModel

Partial Public Class frmDisplayClScripBrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisplayClScripBrok))
        Me.reptxteditstartend = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.reptxteditbrok = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.repcmbedit = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayCtrlNarration = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtScripCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.ctxtScripName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtDescription = New DevExpress.XtraEditors.TextEdit()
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
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grConclscripbrokslab = New DevExpress.XtraGrid.GridControl()
        Me.grVwclscripbrokslab = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColStart = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColEnd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColBrokerage = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColBrokerageRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColDSquare = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColDSquareRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColSettle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColSettleRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColBrokMin = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColOpenPos = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColOpenPosRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.StyleController, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxteditstartend, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxteditbrok, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repcmbedit, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlNarration, ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlNarration.SuspendLayout()
        CType(Me.ctxtClientName.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtScripCode.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientCode.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtScripName.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDescription.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtStatus.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtChecker.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMaker.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpRoot, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConclscripbrokslab, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwclscripbrokslab, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, ComponentModel.ISupportInitialize).BeginInit()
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
        Me.MainPanel.Controls.Add(Me.grConclscripbrokslab)
        Me.MainPanel.Controls.Add(Me.LayCtrlNarration)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MainPanel.Size = New System.Drawing.Size(850, 454)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlNarration, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConclscripbrokslab, 0)
        '
        'grConAllData.EmbeddedNavigator
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 444)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConAllData.Size = New System.Drawing.Size(846, 8)
        Me.grConAllData.Visible = False
        '
        'reptxteditstartend
        '
        Me.reptxteditstartend.AutoHeight = False
        Me.reptxteditstartend.Mask.EditMask = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4921969)
        Me.reptxteditstartend.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.reptxteditstartend.Mask.UseMaskAsDisplayFormat = True
        Me.reptxteditstartend.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4921998)
        '
        'reptxteditbrok
        '
        Me.reptxteditbrok.AutoHeight = False
        Me.reptxteditbrok.Mask.EditMask = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922035)
        Me.reptxteditbrok.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.reptxteditbrok.Mask.UseMaskAsDisplayFormat = True
        Me.reptxteditbrok.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922056)
        '
        'repcmbedit
        '
        Me.repcmbedit.AutoHeight = False
        Me.repcmbedit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repcmbedit.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repcmbedit.Items.AddRange(New Object() {A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1379405), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1379412)})
        Me.repcmbedit.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922085)
        Me.repcmbedit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239122)), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239179))
        '
        'LayCtrlNarration
        '
        Me.LayCtrlNarration.Controls.Add(Me.ctxtClientName)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtScripCode)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtClientCode)
        Me.LayCtrlNarration.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtScripName)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtDescription)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtStatus)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtChecker)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtMaker)
        Me.LayCtrlNarration.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlNarration.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayCtrlNarration.Images = Me.imageCollection1
        Me.LayCtrlNarration.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlNarration.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LayCtrlNarration.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611438)
        Me.LayCtrlNarration.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(828, 61, 250, 350)
        Me.LayCtrlNarration.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlNarration.Root = Me.laygrpRoot
        Me.LayCtrlNarration.Size = New System.Drawing.Size(846, 269)
        Me.LayCtrlNarration.StyleController = Me.StyleController
        Me.LayCtrlNarration.TabIndex = 5
        Me.LayCtrlNarration.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1238601)
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Enabled = False
        Me.ctxtClientName.Location = New System.Drawing.Point(259, 60)
        Me.ctxtClientName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtClientName.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1915889)
        Me.ctxtClientName.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientName.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientName.Size = New System.Drawing.Size(302, 22)
        Me.ctxtClientName.StyleController = Me.LayCtrlNarration
        Me.ctxtClientName.TabIndex = 3
        '
        'ctxtScripCode
        '
        Me.ctxtScripCode.Location = New System.Drawing.Point(133, 86)
        Me.ctxtScripCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtScripCode.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922106)
        Me.ctxtScripCode.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtScripCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtScripCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtScripCode.Properties.MaxLength = 10
        Me.ctxtScripCode.Size = New System.Drawing.Size(122, 22)
        Me.ctxtScripCode.StyleController = Me.LayCtrlNarration
        Me.ctxtScripCode.TabIndex = 4
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.Location = New System.Drawing.Point(133, 60)
        Me.ctxtClientCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtClientCode.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1796956)
        Me.ctxtClientCode.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Properties.MaxLength = 10
        Me.ctxtClientCode.Size = New System.Drawing.Size(122, 22)
        Me.ctxtClientCode.StyleController = Me.LayCtrlNarration
        Me.ctxtClientCode.TabIndex = 2
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(133, 34)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkCboEditFirmNo.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(758003)
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(428, 22)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlNarration
        Me.chkCboEditFirmNo.TabIndex = 0
        '
        'ctxtScripName
        '
        Me.ctxtScripName.Enabled = False
        Me.ctxtScripName.Location = New System.Drawing.Point(259, 86)
        Me.ctxtScripName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtScripName.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922133)
        Me.ctxtScripName.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtScripName.Properties.Appearance.Options.UseFont = True
        Me.ctxtScripName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtScripName.Size = New System.Drawing.Size(302, 22)
        Me.ctxtScripName.StyleController = Me.LayCtrlNarration
        Me.ctxtScripName.TabIndex = 5
        '
        'ctxtDescription
        '
        Me.ctxtDescription.Location = New System.Drawing.Point(133, 112)
        Me.ctxtDescription.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtDescription.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922160)
        Me.ctxtDescription.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDescription.Properties.Appearance.Options.UseFont = True
        Me.ctxtDescription.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDescription.Properties.MaxLength = 25
        Me.ctxtDescription.Size = New System.Drawing.Size(428, 22)
        Me.ctxtDescription.StyleController = Me.LayCtrlNarration
        Me.ctxtDescription.TabIndex = 6
        '
        'ctxtStatus
        '
        Me.ctxtStatus.Location = New System.Drawing.Point(131, 223)
        Me.ctxtStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtStatus.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611688)
        Me.ctxtStatus.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtStatus.Properties.Appearance.Options.UseFont = True
        Me.ctxtStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtStatus.Size = New System.Drawing.Size(122, 22)
        Me.ctxtStatus.StyleController = Me.LayCtrlNarration
        Me.ctxtStatus.TabIndex = 9
        '
        'ctxtChecker
        '
        Me.ctxtChecker.Location = New System.Drawing.Point(131, 197)
        Me.ctxtChecker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtChecker.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611709)
        Me.ctxtChecker.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtChecker.Properties.Appearance.Options.UseFont = True
        Me.ctxtChecker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtChecker.Size = New System.Drawing.Size(122, 22)
        Me.ctxtChecker.StyleController = Me.LayCtrlNarration
        Me.ctxtChecker.TabIndex = 8
        '
        'ctxtMaker
        '
        Me.ctxtMaker.Location = New System.Drawing.Point(131, 171)
        Me.ctxtMaker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtMaker.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1811340)
        Me.ctxtMaker.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtMaker.Properties.Appearance.Options.UseFont = True
        Me.ctxtMaker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMaker.Size = New System.Drawing.Size(122, 22)
        Me.ctxtMaker.StyleController = Me.LayCtrlNarration
        Me.ctxtMaker.TabIndex = 7
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Location = New System.Drawing.Point(570, 58)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1214158)
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(263, 195)
        Me.grconFirmDetails.TabIndex = 1
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelect, Me.colFirmCode, Me.colCFIRMNAME, Me.colGrpCode})
        Me.grVwFirmDetails.FixedLineWidth = 3
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213301)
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
        Me.colSelect.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(967956)
        Me.colSelect.ColumnEdit = Me.RepChkSelect
        Me.colSelect.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1214145)
        Me.colSelect.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611732)
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 49
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1261758)
        Me.RepChkSelect.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.RepChkSelect.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2810694)
        Me.RepChkSelect.ValueChecked = CType(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015), Object)
        Me.RepChkSelect.ValueGrayed = CType(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878), Object)
        Me.RepChkSelect.ValueUnchecked = CType(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878), Object)
        '
        'colFirmCode
        '
        Me.colFirmCode.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.colFirmCode.AppearanceHeader.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirmCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirmCode.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2810719)
        Me.colFirmCode.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1547091)
        Me.colFirmCode.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611751)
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
        Me.colCFIRMNAME.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1547026)
        Me.colCFIRMNAME.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2810738)
        Me.colCFIRMNAME.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611774)
        Me.colCFIRMNAME.OptionsColumn.AllowEdit = False
        Me.colCFIRMNAME.Visible = True
        Me.colCFIRMNAME.VisibleIndex = 1
        Me.colCFIRMNAME.Width = 140
        '
        'colGrpCode
        '
        Me.colGrpCode.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.colGrpCode.AppearanceHeader.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colGrpCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGrpCode.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1729949)
        Me.colGrpCode.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(968371)
        Me.colGrpCode.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611799)
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1304990)
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.laygrpRoot.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239214)
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.laygrpRoot.Size = New System.Drawing.Size(846, 269)
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImageOptions.Image = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1296025)), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup3.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611820)
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.SimpleLabelItem2, Me.SimpleLabelItem4, Me.TabbedControlGroup1, Me.SimpleSeparator1, Me.LayoutControlItem9, Me.SimpleLabelItem7, Me.LayoutControlItem3, Me.SimpleLabelItem1, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.LayoutControlItem2, Me.LayoutControlItem5})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240243)
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(842, 263)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup3.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922191)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2811090)
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(557, 0)
        Me.LayoutControlGroup2.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239313)
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(277, 229)
        Me.LayoutControlGroup2.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2811090)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grconFirmDetails
        Me.LayoutControlItem1.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239445)
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239445)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(267, 199)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611898)
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 26)
        Me.SimpleLabelItem2.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239594)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(125, 26)
        Me.SimpleLabelItem2.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922262)
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(74, 16)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611909)
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 52)
        Me.SimpleLabelItem4.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239923)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(125, 26)
        Me.SimpleLabelItem4.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922279)
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(74, 16)
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240096)
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 106)
        Me.TabbedControlGroup1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240096)
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup1
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(557, 123)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4685225)), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 2
        Me.LayoutControlGroup1.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1260289)
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem3, Me.LayoutControlItem4, Me.SimpleLabelItem6, Me.LayoutControlItem6, Me.SimpleLabelItem5, Me.LayoutControlItem7, Me.EmptySpaceItem2, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1304990)
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(547, 86)
        Me.LayoutControlGroup1.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611943)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4611992)
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem3.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239648)
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(118, 26)
        Me.SimpleLabelItem3.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(65469)
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(74, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtMaker
        Me.LayoutControlItem4.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239809)
        Me.LayoutControlItem4.Location = New System.Drawing.Point(118, 0)
        Me.LayoutControlItem4.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239809)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(126, 26)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1458695)
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 52)
        Me.SimpleLabelItem6.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240019)
        Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(118, 22)
        Me.SimpleLabelItem6.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(65495)
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(40, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtChecker
        Me.LayoutControlItem6.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239681)
        Me.LayoutControlItem6.Location = New System.Drawing.Point(118, 26)
        Me.LayoutControlItem6.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239681)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(126, 26)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612013)
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 26)
        Me.SimpleLabelItem5.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239969)
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(118, 26)
        Me.SimpleLabelItem5.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(65480)
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(49, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtStatus
        Me.LayoutControlItem7.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239747)
        Me.LayoutControlItem7.Location = New System.Drawing.Point(118, 52)
        Me.LayoutControlItem7.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239747)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(126, 34)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 74)
        Me.EmptySpaceItem2.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240774)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(118, 12)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(244, 0)
        Me.EmptySpaceItem3.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240805)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(303, 86)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1252443)
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 104)
        Me.SimpleSeparator1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1252443)
        Me.SimpleSeparator1.Size = New System.Drawing.Size(557, 2)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ctxtDescription
        Me.LayoutControlItem9.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240358)
        Me.LayoutControlItem9.Location = New System.Drawing.Point(125, 78)
        Me.LayoutControlItem9.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240358)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(432, 26)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612049)
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(0, 78)
        Me.SimpleLabelItem7.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240063)
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(125, 26)
        Me.SimpleLabelItem7.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3566288)
        Me.SimpleLabelItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(78, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem3.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239482)
        Me.LayoutControlItem3.Location = New System.Drawing.Point(125, 0)
        Me.LayoutControlItem3.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239482)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(432, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2811005)
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239540)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(125, 26)
        Me.SimpleLabelItem1.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4920359)
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(74, 16)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtClientCode
        Me.LayoutControlItem8.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240282)
        Me.LayoutControlItem8.Location = New System.Drawing.Point(125, 26)
        Me.LayoutControlItem8.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240282)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(126, 26)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtScripCode
        Me.LayoutControlItem10.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240319)
        Me.LayoutControlItem10.Location = New System.Drawing.Point(125, 52)
        Me.LayoutControlItem10.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240319)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(126, 26)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtClientName
        Me.LayoutControlItem2.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239408)
        Me.LayoutControlItem2.Location = New System.Drawing.Point(251, 26)
        Me.LayoutControlItem2.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239408)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(306, 26)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtScripName
        Me.LayoutControlItem5.CustomizationFormText = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239869)
        Me.LayoutControlItem5.Location = New System.Drawing.Point(251, 52)
        Me.LayoutControlItem5.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1239869)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(306, 26)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'grConclscripbrokslab
        '
        Me.grConclscripbrokslab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConclscripbrokslab.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConclscripbrokslab.Location = New System.Drawing.Point(2, 271)
        Me.grConclscripbrokslab.MainView = Me.grVwclscripbrokslab
        Me.grConclscripbrokslab.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConclscripbrokslab.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922294)
        Me.grConclscripbrokslab.Size = New System.Drawing.Size(846, 173)
        Me.grConclscripbrokslab.TabIndex = 20
        Me.grConclscripbrokslab.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwclscripbrokslab})
        '
        'grVwclscripbrokslab
        '
        Me.grVwclscripbrokslab.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColStart, Me.ColEnd, Me.ColBrokerage, Me.ColBrokerageRs, Me.ColDSquare, Me.ColDSquareRs, Me.ColSettle, Me.ColSettleRs, Me.ColBrokMin, Me.ColOpenPos, Me.ColOpenPosRs, Me.GridColumn11})
        Me.grVwclscripbrokslab.FixedLineWidth = 3
        Me.grVwclscripbrokslab.GridControl = Me.grConclscripbrokslab
        Me.grVwclscripbrokslab.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922335)
        Me.grVwclscripbrokslab.OptionsView.ShowGroupPanel = False
        '
        'ColStart
        '
        Me.ColStart.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColStart.AppearanceCell.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColStart.AppearanceHeader.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Options.UseTextOptions = True
        Me.ColStart.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColStart.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2746058)
        Me.ColStart.ColumnEdit = Me.reptxteditstartend
        Me.ColStart.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612243)
        Me.ColStart.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612258)
        Me.ColStart.OptionsColumn.AllowEdit = False
        Me.ColStart.Visible = True
        Me.ColStart.VisibleIndex = 0
        Me.ColStart.Width = 95
        '
        'ColEnd
        '
        Me.ColEnd.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColEnd.AppearanceCell.Options.UseFont = True
        Me.ColEnd.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColEnd.AppearanceHeader.Options.UseFont = True
        Me.ColEnd.AppearanceHeader.Options.UseTextOptions = True
        Me.ColEnd.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColEnd.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612329)
        Me.ColEnd.ColumnEdit = Me.reptxteditstartend
        Me.ColEnd.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(811513)
        Me.ColEnd.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612336)
        Me.ColEnd.Visible = True
        Me.ColEnd.VisibleIndex = 1
        Me.ColEnd.Width = 95
        '
        'ColBrokerage
        '
        Me.ColBrokerage.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColBrokerage.AppearanceCell.Options.UseFont = True
        Me.ColBrokerage.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColBrokerage.AppearanceHeader.Options.UseFont = True
        Me.ColBrokerage.AppearanceHeader.Options.UseTextOptions = True
        Me.ColBrokerage.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColBrokerage.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(810549)
        Me.ColBrokerage.ColumnEdit = Me.reptxteditbrok
        Me.ColBrokerage.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(810532)
        Me.ColBrokerage.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922374)
        Me.ColBrokerage.Visible = True
        Me.ColBrokerage.VisibleIndex = 2
        Me.ColBrokerage.Width = 95
        '
        'ColBrokerageRs
        '
        Me.ColBrokerageRs.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColBrokerageRs.AppearanceCell.Options.UseFont = True
        Me.ColBrokerageRs.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColBrokerageRs.AppearanceHeader.Options.UseFont = True
        Me.ColBrokerageRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColBrokerageRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColBrokerageRs.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612437)
        Me.ColBrokerageRs.ColumnEdit = Me.repcmbedit
        Me.ColBrokerageRs.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612444)
        Me.ColBrokerageRs.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922399)
        Me.ColBrokerageRs.Visible = True
        Me.ColBrokerageRs.VisibleIndex = 3
        Me.ColBrokerageRs.Width = 72
        '
        'ColDSquare
        '
        Me.ColDSquare.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDSquare.AppearanceCell.Options.UseFont = True
        Me.ColDSquare.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDSquare.AppearanceHeader.Options.UseFont = True
        Me.ColDSquare.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDSquare.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDSquare.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922428)
        Me.ColDSquare.ColumnEdit = Me.reptxteditbrok
        Me.ColDSquare.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(810517)
        Me.ColDSquare.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922445)
        Me.ColDSquare.Visible = True
        Me.ColDSquare.VisibleIndex = 4
        Me.ColDSquare.Width = 90
        '
        'ColDSquareRs
        '
        Me.ColDSquareRs.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDSquareRs.AppearanceCell.Options.UseFont = True
        Me.ColDSquareRs.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDSquareRs.AppearanceHeader.Options.UseFont = True
        Me.ColDSquareRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDSquareRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDSquareRs.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612437)
        Me.ColDSquareRs.ColumnEdit = Me.repcmbedit
        Me.ColDSquareRs.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4816749)
        Me.ColDSquareRs.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922466)
        Me.ColDSquareRs.Visible = True
        Me.ColDSquareRs.VisibleIndex = 5
        Me.ColDSquareRs.Width = 73
        '
        'ColSettle
        '
        Me.ColSettle.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColSettle.AppearanceCell.Options.UseFont = True
        Me.ColSettle.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColSettle.AppearanceHeader.Options.UseFont = True
        Me.ColSettle.AppearanceHeader.Options.UseTextOptions = True
        Me.ColSettle.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColSettle.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922491)
        Me.ColSettle.ColumnEdit = Me.reptxteditbrok
        Me.ColSettle.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(811597)
        Me.ColSettle.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922512)
        Me.ColSettle.Visible = True
        Me.ColSettle.VisibleIndex = 6
        Me.ColSettle.Width = 105
        '
        'ColSettleRs
        '
        Me.ColSettleRs.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColSettleRs.AppearanceCell.Options.UseFont = True
        Me.ColSettleRs.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColSettleRs.AppearanceHeader.Options.UseFont = True
        Me.ColSettleRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColSettleRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColSettleRs.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612437)
        Me.ColSettleRs.ColumnEdit = Me.repcmbedit
        Me.ColSettleRs.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4816760)
        Me.ColSettleRs.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922531)
        Me.ColSettleRs.Visible = True
        Me.ColSettleRs.VisibleIndex = 7
        Me.ColSettleRs.Width = 73
        '
        'ColBrokMin
        '
        Me.ColBrokMin.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1543333)
        Me.ColBrokMin.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4354)
        Me.ColBrokMin.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922554)
        '
        'ColOpenPos
        '
        Me.ColOpenPos.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColOpenPos.AppearanceCell.Options.UseFont = True
        Me.ColOpenPos.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColOpenPos.AppearanceHeader.Options.UseFont = True
        Me.ColOpenPos.AppearanceHeader.Options.UseTextOptions = True
        Me.ColOpenPos.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColOpenPos.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922575)
        Me.ColOpenPos.ColumnEdit = Me.reptxteditbrok
        Me.ColOpenPos.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(810358)
        Me.ColOpenPos.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922602)
        Me.ColOpenPos.Visible = True
        Me.ColOpenPos.VisibleIndex = 8
        Me.ColOpenPos.Width = 120
        '
        'ColOpenPosRs
        '
        Me.ColOpenPosRs.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColOpenPosRs.AppearanceCell.Options.UseFont = True
        Me.ColOpenPosRs.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColOpenPosRs.AppearanceHeader.Options.UseFont = True
        Me.ColOpenPosRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColOpenPosRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColOpenPosRs.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4612437)
        Me.ColOpenPosRs.ColumnEdit = Me.repcmbedit
        Me.ColOpenPosRs.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4816779)
        Me.ColOpenPosRs.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922623)
        Me.ColOpenPosRs.Visible = True
        Me.ColOpenPosRs.VisibleIndex = 9
        Me.ColOpenPosRs.Width = 83
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1280836)
        Me.GridColumn11.FieldName = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1692945)
        Me.GridColumn11.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1280836)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 219)
        Me.EmptySpaceItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1240656)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(834, 23)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'frmDisplayClScripBrok
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(850, 509)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922648)
        Me.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4922691)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.StyleController, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxteditstartend, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxteditbrok, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repcmbedit, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlNarration, ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlNarration.ResumeLayout(False)
        CType(Me.ctxtClientName.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtScripCode.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientCode.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtScripName.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDescription.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtStatus.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtChecker.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMaker.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpRoot, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConclscripbrokslab, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwclscripbrokslab, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
