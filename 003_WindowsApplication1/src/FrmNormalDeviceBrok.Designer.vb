Imports System.Text
Partial Class frmNormalDeviceBrok
    Inherits FrmLdBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNormalDeviceBrok))
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayCtrlNarration = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtMinOrderPer = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFOMaxBrok = New DevExpress.XtraEditors.TextEdit()
        Me.chkSetAsDefault = New DevExpress.XtraEditors.CheckEdit()
        Me.dtxtFARContractBrok = New DevExpress.XtraEditors.TextEdit()
        Me.leDevice = New DevExpress.XtraEditors.LookUpEdit()
        Me.dtxtMaxOrderBrok = New DevExpress.XtraEditors.TextEdit()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.ctxtBrokCode = New DevExpress.XtraEditors.TextEdit()
        Me.dtxtminbrok = New DevExpress.XtraEditors.TextEdit()
        Me.dtxtMinTotalbrok = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtStatus = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtChecker = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBrokName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMaker = New DevExpress.XtraEditors.TextEdit()
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colFirmCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCFIRMNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGrpCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cboMinApplicability = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.ctxtMintotalcashbrok = New DevExpress.XtraEditors.TextEdit()
        Me.dtxtMaxOrdBrokLeg2 = New DevExpress.XtraEditors.TextEdit()
        Me.dtxtTotalMinBrokLeg2 = New DevExpress.XtraEditors.TextEdit()
        Me.dtxtOpenPosMaxBrok = New DevExpress.XtraEditors.TextEdit()
        Me.dtxtOpenPosLotWiseBrok = New DevExpress.XtraEditors.TextEdit()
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
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem10 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem12 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem13 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem14 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem15 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.lblMaxOrdBrokLeg2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblTotalMinBrokLeg2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.lblOpenPosMaxBrok = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblOpenPosLotWiseBrok = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grConJobbbrokslab = New DevExpress.XtraGrid.GridControl()
        Me.grVwJobbbrokslab = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColStart = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reptxteditstartend = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colEnd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColBrokerage = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reptxteditbrok = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colBrokRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repcmbedit = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.ColDsquare = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColDSquareRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColVSquare = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColVSquareRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColOpenPosition = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOpenPosRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRowId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColCcmRowId = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlNarration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlNarration.SuspendLayout()
        CType(Me.ctxtMinOrderPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFOMaxBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSetAsDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtFARContractBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDevice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtMaxOrderBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBrokCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtminbrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtMinTotalbrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtChecker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBrokName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMaker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMinApplicability.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMintotalcashbrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtMaxOrdBrokLeg2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtTotalMinBrokLeg2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtOpenPosMaxBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtOpenPosLotWiseBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMaxOrdBrokLeg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTotalMinBrokLeg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOpenPosMaxBrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOpenPosLotWiseBrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConJobbbrokslab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwJobbbrokslab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxteditstartend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxteditbrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repcmbedit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 9.0!)
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 9.0!)
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 9.0!)
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 9.0!)
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 9.0!)
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.grConJobbbrokslab)
        Me.MainPanel.Controls.Add(Me.LayCtrlNarration)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MainPanel.Size = New System.Drawing.Size(1217, 513)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlNarration, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConJobbbrokslab, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 496)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConAllData.Size = New System.Drawing.Size(1213, 15)
        Me.grConAllData.Visible = False
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'LayCtrlNarration
        '
        Me.LayCtrlNarration.Controls.Add(Me.ctxtMinOrderPer)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtFOMaxBrok)
        Me.LayCtrlNarration.Controls.Add(Me.chkSetAsDefault)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtFARContractBrok)
        Me.LayCtrlNarration.Controls.Add(Me.leDevice)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtMaxOrderBrok)
        Me.LayCtrlNarration.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtBrokCode)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtminbrok)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtMinTotalbrok)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtStatus)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtChecker)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtBrokName)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtMaker)
        Me.LayCtrlNarration.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlNarration.Controls.Add(Me.cboMinApplicability)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtMintotalcashbrok)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtMaxOrdBrokLeg2)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtTotalMinBrokLeg2)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtOpenPosMaxBrok)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtOpenPosLotWiseBrok)
        Me.LayCtrlNarration.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayCtrlNarration.Images = Me.imageCollection1
        Me.LayCtrlNarration.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlNarration.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LayCtrlNarration.Name = "LayCtrlNarration"
        Me.LayCtrlNarration.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(538, 143, 250, 350))
        Me.LayCtrlNarration.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlNarration.Root = Me.laygrpRoot
        Me.LayCtrlNarration.Size = New System.Drawing.Size(1213, 333)
        Me.LayCtrlNarration.StyleController = Me.StyleController
        Me.LayCtrlNarration.TabIndex = 5
        Me.LayCtrlNarration.Text = Global.Microsoft.VisualBasic.ChrW(13)
        '
        'ctxtMinOrderPer
        '
        Me.ctxtMinOrderPer.Location = New System.Drawing.Point(577, 135)
        Me.ctxtMinOrderPer.Name = "ctxtMinOrderPer"
        Me.ctxtMinOrderPer.Properties.Mask.EditMask = "c2"
        Me.ctxtMinOrderPer.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtMinOrderPer.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtMinOrderPer.Size = New System.Drawing.Size(276, 22)
        Me.ctxtMinOrderPer.StyleController = Me.LayCtrlNarration
        Me.ctxtMinOrderPer.TabIndex = 10
        '
        'ctxtFOMaxBrok
        '
        Me.ctxtFOMaxBrok.Location = New System.Drawing.Point(281, 187)
        Me.ctxtFOMaxBrok.Name = "ctxtFOMaxBrok"
        Me.ctxtFOMaxBrok.Properties.Mask.EditMask = "c2"
        Me.ctxtFOMaxBrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtFOMaxBrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtFOMaxBrok.Size = New System.Drawing.Size(188, 22)
        Me.ctxtFOMaxBrok.StyleController = Me.LayCtrlNarration
        Me.ctxtFOMaxBrok.TabIndex = 13
        '
        'chkSetAsDefault
        '
        Me.chkSetAsDefault.Location = New System.Drawing.Point(465, 83)
        Me.chkSetAsDefault.Margin = New System.Windows.Forms.Padding(10, 2, 2, 2)
        Me.chkSetAsDefault.Name = "chkSetAsDefault"
        Me.chkSetAsDefault.Properties.Caption = "Set As Default"
        Me.chkSetAsDefault.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSetAsDefault.Size = New System.Drawing.Size(152, 20)
        Me.chkSetAsDefault.StyleController = Me.LayCtrlNarration
        Me.chkSetAsDefault.TabIndex = 6
        '
        'dtxtFARContractBrok
        '
        Me.dtxtFARContractBrok.Location = New System.Drawing.Point(630, 161)
        Me.dtxtFARContractBrok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtFARContractBrok.Name = "dtxtFARContractBrok"
        Me.dtxtFARContractBrok.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtxtFARContractBrok.Properties.Mask.EditMask = "n2"
        Me.dtxtFARContractBrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtFARContractBrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtFARContractBrok.Properties.MaxLength = 25
        Me.dtxtFARContractBrok.Size = New System.Drawing.Size(223, 22)
        Me.dtxtFARContractBrok.StyleController = Me.LayCtrlNarration
        Me.dtxtFARContractBrok.TabIndex = 12
        '
        'leDevice
        '
        Me.leDevice.Location = New System.Drawing.Point(577, 57)
        Me.leDevice.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.leDevice.Name = "leDevice"
        Me.leDevice.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDevice.Properties.NullText = ""
        Me.leDevice.Size = New System.Drawing.Size(276, 22)
        Me.leDevice.StyleController = Me.LayCtrlNarration
        Me.leDevice.TabIndex = 4
        '
        'dtxtMaxOrderBrok
        '
        Me.dtxtMaxOrderBrok.Location = New System.Drawing.Point(281, 161)
        Me.dtxtMaxOrderBrok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtMaxOrderBrok.Name = "dtxtMaxOrderBrok"
        Me.dtxtMaxOrderBrok.Properties.Mask.EditMask = "c2"
        Me.dtxtMaxOrderBrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtMaxOrderBrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtMaxOrderBrok.Size = New System.Drawing.Size(180, 22)
        Me.dtxtMaxOrderBrok.StyleController = Me.LayCtrlNarration
        Me.dtxtMaxOrderBrok.TabIndex = 11
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(281, 31)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(572, 22)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlNarration
        Me.chkCboEditFirmNo.TabIndex = 0
        '
        'ctxtBrokCode
        '
        Me.ctxtBrokCode.Location = New System.Drawing.Point(281, 57)
        Me.ctxtBrokCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtBrokCode.Name = "ctxtBrokCode"
        Me.ctxtBrokCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBrokCode.Properties.MaxLength = 10
        Me.ctxtBrokCode.Size = New System.Drawing.Size(180, 22)
        Me.ctxtBrokCode.StyleController = Me.LayCtrlNarration
        Me.ctxtBrokCode.TabIndex = 3
        '
        'dtxtminbrok
        '
        Me.dtxtminbrok.Location = New System.Drawing.Point(577, 109)
        Me.dtxtminbrok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtminbrok.Name = "dtxtminbrok"
        Me.dtxtminbrok.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtxtminbrok.Properties.EditFormat.FormatString = "c2"
        Me.dtxtminbrok.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.dtxtminbrok.Properties.Mask.EditMask = "c2"
        Me.dtxtminbrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtminbrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtminbrok.Size = New System.Drawing.Size(276, 22)
        Me.dtxtminbrok.StyleController = Me.LayCtrlNarration
        Me.dtxtminbrok.TabIndex = 8
        '
        'dtxtMinTotalbrok
        '
        Me.dtxtMinTotalbrok.Location = New System.Drawing.Point(281, 109)
        Me.dtxtMinTotalbrok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtMinTotalbrok.Name = "dtxtMinTotalbrok"
        Me.dtxtMinTotalbrok.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtxtMinTotalbrok.Properties.Mask.EditMask = "c2"
        Me.dtxtMinTotalbrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtMinTotalbrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtMinTotalbrok.Size = New System.Drawing.Size(180, 22)
        Me.dtxtMinTotalbrok.StyleController = Me.LayCtrlNarration
        Me.dtxtMinTotalbrok.TabIndex = 7
        '
        'ctxtStatus
        '
        Me.ctxtStatus.Location = New System.Drawing.Point(284, 322)
        Me.ctxtStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtStatus.Name = "ctxtStatus"
        Me.ctxtStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtStatus.Size = New System.Drawing.Size(179, 22)
        Me.ctxtStatus.StyleController = Me.LayCtrlNarration
        Me.ctxtStatus.TabIndex = 17
        '
        'ctxtChecker
        '
        Me.ctxtChecker.Location = New System.Drawing.Point(572, 296)
        Me.ctxtChecker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtChecker.Name = "ctxtChecker"
        Me.ctxtChecker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtChecker.Size = New System.Drawing.Size(276, 22)
        Me.ctxtChecker.StyleController = Me.LayCtrlNarration
        Me.ctxtChecker.TabIndex = 16
        '
        'ctxtBrokName
        '
        Me.ctxtBrokName.Location = New System.Drawing.Point(281, 83)
        Me.ctxtBrokName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtBrokName.Name = "ctxtBrokName"
        Me.ctxtBrokName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBrokName.Properties.MaxLength = 25
        Me.ctxtBrokName.Size = New System.Drawing.Size(180, 22)
        Me.ctxtBrokName.StyleController = Me.LayCtrlNarration
        Me.ctxtBrokName.TabIndex = 5
        '
        'ctxtMaker
        '
        Me.ctxtMaker.Location = New System.Drawing.Point(284, 296)
        Me.ctxtMaker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtMaker.Name = "ctxtMaker"
        Me.ctxtMaker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMaker.Size = New System.Drawing.Size(179, 22)
        Me.ctxtMaker.StyleController = Me.LayCtrlNarration
        Me.ctxtMaker.TabIndex = 15
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Location = New System.Drawing.Point(862, 58)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(321, 290)
        Me.grconFirmDetails.TabIndex = 2
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelect, Me.colFirmCode, Me.colCFIRMNAME, Me.colGrpCode})
        Me.grVwFirmDetails.FixedLineWidth = 3
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'colSelect
        '
        Me.colSelect.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!)
        Me.colSelect.AppearanceHeader.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelect.Caption = "Select"
        Me.colSelect.ColumnEdit = Me.RepChkSelect
        Me.colSelect.FieldName = "Select"
        Me.colSelect.Name = "colSelect"
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 363
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.ValueChecked = "1"
        Me.RepChkSelect.ValueGrayed = "255"
        Me.RepChkSelect.ValueUnchecked = "255"
        '
        'colFirmCode
        '
        Me.colFirmCode.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!)
        Me.colFirmCode.AppearanceHeader.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirmCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirmCode.Caption = "Firm No"
        Me.colFirmCode.FieldName = "CFIRMNO"
        Me.colFirmCode.Name = "colFirmCode"
        Me.colFirmCode.OptionsColumn.AllowEdit = False
        '
        'colCFIRMNAME
        '
        Me.colCFIRMNAME.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!)
        Me.colCFIRMNAME.AppearanceHeader.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.colCFIRMNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCFIRMNAME.Caption = "Firm Name"
        Me.colCFIRMNAME.FieldName = "CFIRMNAME"
        Me.colCFIRMNAME.Name = "colCFIRMNAME"
        Me.colCFIRMNAME.OptionsColumn.AllowEdit = False
        Me.colCFIRMNAME.Visible = True
        Me.colCFIRMNAME.VisibleIndex = 1
        Me.colCFIRMNAME.Width = 817
        '
        'colGrpCode
        '
        Me.colGrpCode.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!)
        Me.colGrpCode.AppearanceHeader.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colGrpCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGrpCode.Caption = "Group Code"
        Me.colGrpCode.FieldName = "CGRPCODE"
        Me.colGrpCode.Name = "colGrpCode"
        '
        'cboMinApplicability
        '
        Me.cboMinApplicability.Location = New System.Drawing.Point(281, 135)
        Me.cboMinApplicability.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboMinApplicability.Name = "cboMinApplicability"
        Me.cboMinApplicability.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboMinApplicability.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboMinApplicability.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Open Position Based", "1", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Transaction Based", "2", -1)})
        Me.cboMinApplicability.Size = New System.Drawing.Size(180, 22)
        Me.cboMinApplicability.StyleController = Me.LayCtrlNarration
        Me.cboMinApplicability.TabIndex = 9
        '
        'ctxtMintotalcashbrok
        '
        Me.ctxtMintotalcashbrok.Location = New System.Drawing.Point(658, 187)
        Me.ctxtMintotalcashbrok.Name = "ctxtMintotalcashbrok"
        Me.ctxtMintotalcashbrok.Properties.Mask.EditMask = "c2"
        Me.ctxtMintotalcashbrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtMintotalcashbrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtMintotalcashbrok.Size = New System.Drawing.Size(195, 22)
        Me.ctxtMintotalcashbrok.StyleController = Me.LayCtrlNarration
        Me.ctxtMintotalcashbrok.TabIndex = 14
        '
        'dtxtMaxOrdBrokLeg2
        '
        Me.dtxtMaxOrdBrokLeg2.Location = New System.Drawing.Point(281, 213)
        Me.dtxtMaxOrdBrokLeg2.Name = "dtxtMaxOrdBrokLeg2"
        Me.dtxtMaxOrdBrokLeg2.Properties.Mask.EditMask = "c2"
        Me.dtxtMaxOrdBrokLeg2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtMaxOrdBrokLeg2.Size = New System.Drawing.Size(189, 22)
        Me.dtxtMaxOrdBrokLeg2.StyleController = Me.LayCtrlNarration
        Me.dtxtMaxOrdBrokLeg2.TabIndex = 18
        '
        'dtxtTotalMinBrokLeg2
        '
        Me.dtxtTotalMinBrokLeg2.Location = New System.Drawing.Point(659, 213)
        Me.dtxtTotalMinBrokLeg2.Name = "dtxtTotalMinBrokLeg2"
        Me.dtxtTotalMinBrokLeg2.Properties.Mask.EditMask = "c2"
        Me.dtxtTotalMinBrokLeg2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtTotalMinBrokLeg2.Size = New System.Drawing.Size(194, 22)
        Me.dtxtTotalMinBrokLeg2.StyleController = Me.LayCtrlNarration
        Me.dtxtTotalMinBrokLeg2.TabIndex = 19
        '
        'dtxtOpenPosMaxBrok
        '
        Me.dtxtOpenPosMaxBrok.Location = New System.Drawing.Point(281, 239)
        Me.dtxtOpenPosMaxBrok.Name = "dtxtOpenPosMaxBrok"
        Me.dtxtOpenPosMaxBrok.Properties.Mask.EditMask = "c2"
        Me.dtxtOpenPosMaxBrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtOpenPosMaxBrok.Size = New System.Drawing.Size(189, 22)
        Me.dtxtOpenPosMaxBrok.StyleController = Me.LayCtrlNarration
        Me.dtxtOpenPosMaxBrok.TabIndex = 20
        '
        'dtxtOpenPosLotWiseBrok
        '
        Me.dtxtOpenPosLotWiseBrok.Location = New System.Drawing.Point(659, 239)
        Me.dtxtOpenPosLotWiseBrok.Name = "dtxtOpenPosLotWiseBrok"
        Me.dtxtOpenPosLotWiseBrok.Properties.Mask.EditMask = "c2"
        Me.dtxtOpenPosLotWiseBrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtOpenPosLotWiseBrok.Size = New System.Drawing.Size(194, 22)
        Me.dtxtOpenPosLotWiseBrok.StyleController = Me.LayCtrlNarration
        Me.dtxtOpenPosLotWiseBrok.TabIndex = 21
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = "LayoutControlGroup1"
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.laygrpRoot.Name = "Root"
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.laygrpRoot.Size = New System.Drawing.Size(1196, 364)
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup3.CustomizationFormText = "Contract Firm Details"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.SimpleLabelItem2, Me.SimpleLabelItem4, Me.TabbedControlGroup1, Me.LayoutControlItem9, Me.LayoutControlItem5, Me.SimpleLabelItem7, Me.LayoutControlItem11, Me.SimpleLabelItem8, Me.SimpleLabelItem9, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.SimpleLabelItem1, Me.LayoutControlItem10, Me.SimpleLabelItem10, Me.LayoutControlItem12, Me.SimpleLabelItem11, Me.LayoutControlItem14, Me.LayoutControlItem13, Me.SimpleLabelItem12, Me.LayoutControlItem17, Me.SimpleLabelItem13, Me.LayoutControlItem18, Me.LayoutControlItem16, Me.EmptySpaceItem1, Me.SimpleLabelItem14, Me.SimpleLabelItem15, Me.lblMaxOrdBrokLeg2, Me.LayoutControlItem15, Me.LayoutControlItem8, Me.lblTotalMinBrokLeg2, Me.lblOpenPosMaxBrok, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.lblOpenPosLotWiseBrok, Me.LayoutControlItem21})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "Inner"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(1192, 358)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup3.Text = "FIRM DETAILS"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Firm Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(849, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(335, 327)
        Me.LayoutControlGroup2.Text = "Firm Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grconFirmDetails
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(325, 294)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "Broker Code"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 26)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(273, 26)
        Me.SimpleLabelItem2.Text = "Broker Code"
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(93, 16)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "Checker"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 52)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(273, 26)
        Me.SimpleLabelItem4.Text = "Broker Name"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(93, 16)
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 234)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup1
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(849, 93)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font(A.StringResources.GetString(149327), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 2
        Me.LayoutControlGroup1.CustomizationFormText = "Minimum Applicability"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem3, Me.LayoutControlItem4, Me.SimpleLabelItem5, Me.LayoutControlItem6, Me.SimpleLabelItem6, Me.LayoutControlItem7, Me.EmptySpaceItem2, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(839, 56)
        Me.LayoutControlGroup1.Text = "Purchase"
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "Maker"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(271, 26)
        Me.SimpleLabelItem3.Text = "Maker"
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(173, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtMaker
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(271, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(183, 26)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "Checker"
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(454, 0)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(105, 26)
        Me.SimpleLabelItem5.Text = "Checker"
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(49, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtChecker
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(559, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(280, 26)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = "Status"
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 26)
        Me.SimpleLabelItem6.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(271, 20)
        Me.SimpleLabelItem6.Text = "Status"
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(40, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtStatus
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(271, 26)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(183, 30)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(454, 26)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(385, 30)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 46)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(271, 10)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.dtxtMinTotalbrok
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(273, 78)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(184, 26)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtBrokName
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(273, 52)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(184, 26)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = "Fix Brok Lot Wise"
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(0, 78)
        Me.SimpleLabelItem7.Name = "SimpleLabelItem7"
        Me.SimpleLabelItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(273, 26)
        Me.SimpleLabelItem7.Text = "Fix Brokerage Lot Wise"
        Me.SimpleLabelItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(124, 16)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.dtxtminbrok
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(569, 78)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(280, 26)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.CustomizationFormText = "Min Applicability"
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(457, 78)
        Me.SimpleLabelItem8.Name = "SimpleLabelItem8"
        Me.SimpleLabelItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(112, 26)
        Me.SimpleLabelItem8.Text = "Min. Applicability"
        Me.SimpleLabelItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(58, 16)
        '
        'SimpleLabelItem9
        '
        Me.SimpleLabelItem9.AllowHotTrack = False
        Me.SimpleLabelItem9.CustomizationFormText = "Min Contract Order"
        Me.SimpleLabelItem9.Location = New System.Drawing.Point(0, 104)
        Me.SimpleLabelItem9.Name = "SimpleLabelItem9"
        Me.SimpleLabelItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem9.Size = New System.Drawing.Size(273, 26)
        Me.SimpleLabelItem9.Text = "Min Contract Order %"
        Me.SimpleLabelItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem9.TextSize = New System.Drawing.Size(104, 16)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtBrokCode
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(273, 26)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(184, 26)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(273, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(576, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "Firm Name"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(273, 26)
        Me.SimpleLabelItem1.Text = "Firm Name"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(66, 16)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cboMinApplicability
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(273, 104)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(184, 26)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'SimpleLabelItem10
        '
        Me.SimpleLabelItem10.AllowHotTrack = False
        Me.SimpleLabelItem10.CustomizationFormText = "Max Ord. Brok."
        Me.SimpleLabelItem10.Location = New System.Drawing.Point(0, 130)
        Me.SimpleLabelItem10.Name = "SimpleLabelItem10"
        Me.SimpleLabelItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem10.Size = New System.Drawing.Size(273, 26)
        Me.SimpleLabelItem10.Text = "Max Order"
        Me.SimpleLabelItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem10.TextSize = New System.Drawing.Size(98, 16)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.dtxtMaxOrderBrok
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(273, 130)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(184, 26)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'SimpleLabelItem11
        '
        Me.SimpleLabelItem11.AllowHotTrack = False
        Me.SimpleLabelItem11.CustomizationFormText = "Device"
        Me.SimpleLabelItem11.Location = New System.Drawing.Point(457, 26)
        Me.SimpleLabelItem11.Name = "SimpleLabelItem11"
        Me.SimpleLabelItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem11.Size = New System.Drawing.Size(112, 26)
        Me.SimpleLabelItem11.Text = "Device"
        Me.SimpleLabelItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem11.TextSize = New System.Drawing.Size(40, 16)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.leDevice
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(569, 26)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(280, 26)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.dtxtFARContractBrok
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(622, 130)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(227, 26)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'SimpleLabelItem12
        '
        Me.SimpleLabelItem12.AllowHotTrack = False
        Me.SimpleLabelItem12.CustomizationFormText = "Min. Contract Rate"
        Me.SimpleLabelItem12.Location = New System.Drawing.Point(457, 130)
        Me.SimpleLabelItem12.Name = "SimpleLabelItem12"
        Me.SimpleLabelItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem12.Size = New System.Drawing.Size(165, 26)
        Me.SimpleLabelItem12.Text = "Min. Contract Rate (Rs.)"
        Me.SimpleLabelItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem12.TextSize = New System.Drawing.Size(103, 16)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.ctxtFOMaxBrok
        Me.LayoutControlItem17.Location = New System.Drawing.Point(273, 156)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(192, 26)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'SimpleLabelItem13
        '
        Me.SimpleLabelItem13.AllowHotTrack = False
        Me.SimpleLabelItem13.CustomizationFormText = "Report Name"
        Me.SimpleLabelItem13.Location = New System.Drawing.Point(457, 104)
        Me.SimpleLabelItem13.Name = "SimpleLabelItem13"
        Me.SimpleLabelItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem13.Size = New System.Drawing.Size(112, 26)
        Me.SimpleLabelItem13.Text = "Min. Per Order %"
        Me.SimpleLabelItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem13.TextSize = New System.Drawing.Size(81, 16)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.ctxtMinOrderPer
        Me.LayoutControlItem18.Location = New System.Drawing.Point(569, 104)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(280, 26)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.chkSetAsDefault
        Me.LayoutControlItem16.Location = New System.Drawing.Point(457, 52)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(156, 26)
        Me.LayoutControlItem16.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(613, 52)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(236, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem14
        '
        Me.SimpleLabelItem14.AllowHotTrack = False
        Me.SimpleLabelItem14.Location = New System.Drawing.Point(0, 156)
        Me.SimpleLabelItem14.Name = "SimpleLabelItem14"
        Me.SimpleLabelItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem14.Size = New System.Drawing.Size(273, 26)
        Me.SimpleLabelItem14.Text = "F&&O Max Contract"
        Me.SimpleLabelItem14.TextSize = New System.Drawing.Size(173, 16)
        '
        'SimpleLabelItem15
        '
        Me.SimpleLabelItem15.AllowHotTrack = False
        Me.SimpleLabelItem15.CustomizationFormText = "Total Min Brok Leg2"
        Me.SimpleLabelItem15.Location = New System.Drawing.Point(465, 156)
        Me.SimpleLabelItem15.Name = "SimpleLabelItem15"
        Me.SimpleLabelItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 3, 3)
        Me.SimpleLabelItem15.Size = New System.Drawing.Size(185, 26)
        Me.SimpleLabelItem15.Text = "Max Total Brokerage Per Lot"
        Me.SimpleLabelItem15.TextSize = New System.Drawing.Size(173, 16)
        '
        'lblMaxOrdBrokLeg2
        '
        Me.lblMaxOrdBrokLeg2.AllowHotTrack = False
        Me.lblMaxOrdBrokLeg2.Location = New System.Drawing.Point(0, 182)
        Me.lblMaxOrdBrokLeg2.Name = "lblMaxOrdBrokLeg2"
        Me.lblMaxOrdBrokLeg2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblMaxOrdBrokLeg2.Size = New System.Drawing.Size(273, 26)
        Me.lblMaxOrdBrokLeg2.Text = "Max Order Brok. Leg2"
        Me.lblMaxOrdBrokLeg2.TextSize = New System.Drawing.Size(173, 16)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.dtxtMaxOrdBrokLeg2
        Me.LayoutControlItem15.Location = New System.Drawing.Point(273, 182)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(193, 26)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtMintotalcashbrok
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(650, 156)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(199, 26)
        Me.LayoutControlItem8.Text = "LayoutControlItem17"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'lblTotalMinBrokLeg2
        '
        Me.lblTotalMinBrokLeg2.AllowHotTrack = False
        Me.lblTotalMinBrokLeg2.Location = New System.Drawing.Point(466, 182)
        Me.lblTotalMinBrokLeg2.Name = "lblTotalMinBrokLeg2"
        Me.lblTotalMinBrokLeg2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblTotalMinBrokLeg2.Size = New System.Drawing.Size(185, 26)
        Me.lblTotalMinBrokLeg2.Text = "Total Min Brok. Leg2"
        Me.lblTotalMinBrokLeg2.TextSize = New System.Drawing.Size(173, 16)
        '
        'lblOpenPosMaxBrok
        '
        Me.lblOpenPosMaxBrok.AllowHotTrack = False
        Me.lblOpenPosMaxBrok.Location = New System.Drawing.Point(0, 208)
        Me.lblOpenPosMaxBrok.Name = "lblOpenPosMaxBrok"
        Me.lblOpenPosMaxBrok.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblOpenPosMaxBrok.Size = New System.Drawing.Size(273, 26)
        Me.lblOpenPosMaxBrok.Text = "Open Poistion Max Brok"
        Me.lblOpenPosMaxBrok.TextSize = New System.Drawing.Size(173, 16)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.dtxtTotalMinBrokLeg2
        Me.LayoutControlItem19.Location = New System.Drawing.Point(651, 182)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(198, 26)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.dtxtOpenPosMaxBrok
        Me.LayoutControlItem20.Location = New System.Drawing.Point(273, 208)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(193, 26)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextVisible = False
        '
        'lblOpenPosLotWiseBrok
        '
        Me.lblOpenPosLotWiseBrok.AllowHotTrack = False
        Me.lblOpenPosLotWiseBrok.Location = New System.Drawing.Point(466, 208)
        Me.lblOpenPosLotWiseBrok.Name = "lblOpenPosLotWiseBrok"
        Me.lblOpenPosLotWiseBrok.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblOpenPosLotWiseBrok.Size = New System.Drawing.Size(185, 26)
        Me.lblOpenPosLotWiseBrok.Text = "Open Pos. Lot Wise Brok."
        Me.lblOpenPosLotWiseBrok.TextSize = New System.Drawing.Size(173, 16)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.dtxtOpenPosLotWiseBrok
        Me.LayoutControlItem21.Location = New System.Drawing.Point(651, 208)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(198, 26)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = False
        '
        'grConJobbbrokslab
        '
        Me.grConJobbbrokslab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConJobbbrokslab.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConJobbbrokslab.Location = New System.Drawing.Point(2, 335)
        Me.grConJobbbrokslab.MainView = Me.grVwJobbbrokslab
        Me.grConJobbbrokslab.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConJobbbrokslab.Name = "grConJobbbrokslab"
        Me.grConJobbbrokslab.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reptxteditstartend, Me.reptxteditbrok, Me.repcmbedit})
        Me.grConJobbbrokslab.Size = New System.Drawing.Size(1213, 161)
        Me.grConJobbbrokslab.TabIndex = 20
        Me.grConJobbbrokslab.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwJobbbrokslab})
        '
        'grVwJobbbrokslab
        '
        Me.grVwJobbbrokslab.ColumnPanelRowHeight = 31
        Me.grVwJobbbrokslab.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColStart, Me.colEnd, Me.ColBrokerage, Me.colBrokRs, Me.ColDsquare, Me.ColDSquareRs, Me.ColVSquare, Me.ColVSquareRs, Me.ColOpenPosition, Me.colOpenPosRs, Me.colRowId, Me.ColCcmRowId})
        Me.grVwJobbbrokslab.FixedLineWidth = 3
        Me.grVwJobbbrokslab.GridControl = Me.grConJobbbrokslab
        Me.grVwJobbbrokslab.Name = "grVwJobbbrokslab"
        Me.grVwJobbbrokslab.OptionsView.ShowGroupPanel = False
        Me.grVwJobbbrokslab.ViewCaptionHeight = 39
        '
        'ColStart
        '
        Me.ColStart.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColStart.AppearanceHeader.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Options.UseTextOptions = True
        Me.ColStart.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColStart.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ColStart.Caption = "Min. Lot"
        Me.ColStart.ColumnEdit = Me.reptxteditstartend
        Me.ColStart.FieldName = "CSTART"
        Me.ColStart.Name = "ColStart"
        Me.ColStart.OptionsColumn.AllowEdit = False
        Me.ColStart.Visible = True
        Me.ColStart.VisibleIndex = 0
        Me.ColStart.Width = 90
        '
        'reptxteditstartend
        '
        Me.reptxteditstartend.AutoHeight = False
        Me.reptxteditstartend.Mask.EditMask = "n0"
        Me.reptxteditstartend.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.reptxteditstartend.Mask.UseMaskAsDisplayFormat = True
        Me.reptxteditstartend.Name = "reptxteditstartend"
        '
        'colEnd
        '
        Me.colEnd.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEnd.AppearanceHeader.Options.UseFont = True
        Me.colEnd.AppearanceHeader.Options.UseTextOptions = True
        Me.colEnd.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colEnd.Caption = "Max. Lot"
        Me.colEnd.ColumnEdit = Me.reptxteditstartend
        Me.colEnd.FieldName = "CEND"
        Me.colEnd.Name = "colEnd"
        Me.colEnd.Visible = True
        Me.colEnd.VisibleIndex = 1
        Me.colEnd.Width = 90
        '
        'ColBrokerage
        '
        Me.ColBrokerage.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColBrokerage.AppearanceHeader.Options.UseFont = True
        Me.ColBrokerage.AppearanceHeader.Options.UseTextOptions = True
        Me.ColBrokerage.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColBrokerage.Caption = "Brokerage Per Lot Leg1"
        Me.ColBrokerage.ColumnEdit = Me.reptxteditbrok
        Me.ColBrokerage.FieldName = "CBROKERAGE"
        Me.ColBrokerage.Name = "ColBrokerage"
        Me.ColBrokerage.Visible = True
        Me.ColBrokerage.VisibleIndex = 2
        Me.ColBrokerage.Width = 90
        '
        'reptxteditbrok
        '
        Me.reptxteditbrok.AutoHeight = False
        Me.reptxteditbrok.Mask.EditMask = "n2"
        Me.reptxteditbrok.Mask.IgnoreMaskBlank = False
        Me.reptxteditbrok.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.reptxteditbrok.Mask.UseMaskAsDisplayFormat = True
        Me.reptxteditbrok.Name = "reptxteditbrok"
        '
        'colBrokRs
        '
        Me.colBrokRs.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colBrokRs.AppearanceHeader.Options.UseFont = True
        Me.colBrokRs.AppearanceHeader.Options.UseTextOptions = True
        Me.colBrokRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBrokRs.Caption = "Rs./%"
        Me.colBrokRs.ColumnEdit = Me.repcmbedit
        Me.colBrokRs.FieldName = "CBROKRS"
        Me.colBrokRs.Name = "colBrokRs"
        Me.colBrokRs.Visible = True
        Me.colBrokRs.VisibleIndex = 3
        Me.colBrokRs.Width = 70
        '
        'repcmbedit
        '
        Me.repcmbedit.AutoHeight = False
        Me.repcmbedit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repcmbedit.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repcmbedit.Items.AddRange(New Object() {"Rs.", "%"})
        Me.repcmbedit.Name = "repcmbedit"
        Me.repcmbedit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'ColDsquare
        '
        Me.ColDsquare.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDsquare.AppearanceHeader.Options.UseFont = True
        Me.ColDsquare.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDsquare.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDsquare.Caption = "D-Square"
        Me.ColDsquare.ColumnEdit = Me.reptxteditbrok
        Me.ColDsquare.FieldName = "DSquare"
        Me.ColDsquare.Name = "ColDsquare"
        Me.ColDsquare.ToolTip = "Round Of Only (in Rs)"
        Me.ColDsquare.Visible = True
        Me.ColDsquare.VisibleIndex = 4
        Me.ColDsquare.Width = 93
        '
        'ColDSquareRs
        '
        Me.ColDSquareRs.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDSquareRs.AppearanceHeader.Options.UseFont = True
        Me.ColDSquareRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDSquareRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDSquareRs.Caption = "Rs./%"
        Me.ColDSquareRs.ColumnEdit = Me.repcmbedit
        Me.ColDSquareRs.FieldName = "Dsquarers"
        Me.ColDSquareRs.Name = "ColDSquareRs"
        Me.ColDSquareRs.ToolTip = "Round Of Only (in Rs)"
        Me.ColDSquareRs.Visible = True
        Me.ColDSquareRs.VisibleIndex = 5
        Me.ColDSquareRs.Width = 70
        '
        'ColVSquare
        '
        Me.ColVSquare.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColVSquare.AppearanceHeader.Options.UseFont = True
        Me.ColVSquare.AppearanceHeader.Options.UseTextOptions = True
        Me.ColVSquare.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColVSquare.Caption = "V-Square"
        Me.ColVSquare.ColumnEdit = Me.reptxteditbrok
        Me.ColVSquare.FieldName = "VSquare"
        Me.ColVSquare.Name = "ColVSquare"
        Me.ColVSquare.ToolTip = "Round Of Only (in Rs)"
        Me.ColVSquare.Visible = True
        Me.ColVSquare.VisibleIndex = 6
        Me.ColVSquare.Width = 98
        '
        'ColVSquareRs
        '
        Me.ColVSquareRs.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColVSquareRs.AppearanceHeader.Options.UseFont = True
        Me.ColVSquareRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColVSquareRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColVSquareRs.Caption = "Rs./%"
        Me.ColVSquareRs.ColumnEdit = Me.repcmbedit
        Me.ColVSquareRs.FieldName = "VSquarers"
        Me.ColVSquareRs.Name = "ColVSquareRs"
        Me.ColVSquareRs.ToolTip = "Round Of Only (in Rs)"
        Me.ColVSquareRs.Visible = True
        Me.ColVSquareRs.VisibleIndex = 7
        Me.ColVSquareRs.Width = 70
        '
        'ColOpenPosition
        '
        Me.ColOpenPosition.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColOpenPosition.AppearanceHeader.Options.UseFont = True
        Me.ColOpenPosition.AppearanceHeader.Options.UseTextOptions = True
        Me.ColOpenPosition.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColOpenPosition.Caption = "Open Position"
        Me.ColOpenPosition.ColumnEdit = Me.reptxteditbrok
        Me.ColOpenPosition.FieldName = "OpenPosition"
        Me.ColOpenPosition.Name = "ColOpenPosition"
        Me.ColOpenPosition.ToolTip = "Round Of Only (in Rs)"
        Me.ColOpenPosition.Visible = True
        Me.ColOpenPosition.VisibleIndex = 8
        Me.ColOpenPosition.Width = 111
        '
        'colOpenPosRs
        '
        Me.colOpenPosRs.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colOpenPosRs.AppearanceHeader.Options.UseFont = True
        Me.colOpenPosRs.AppearanceHeader.Options.UseTextOptions = True
        Me.colOpenPosRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colOpenPosRs.Caption = "Rs./%"
        Me.colOpenPosRs.ColumnEdit = Me.repcmbedit
        Me.colOpenPosRs.FieldName = "OpenPositionRs"
        Me.colOpenPosRs.Name = "colOpenPosRs"
        Me.colOpenPosRs.ToolTip = "Round Of Only (in Rs)"
        Me.colOpenPosRs.Visible = True
        Me.colOpenPosRs.VisibleIndex = 9
        Me.colOpenPosRs.Width = 70
        '
        'colRowId
        '
        Me.colRowId.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRowId.AppearanceHeader.Options.UseFont = True
        Me.colRowId.AppearanceHeader.Options.UseTextOptions = True
        Me.colRowId.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colRowId.Caption = "ROWID"
        Me.colRowId.FieldName = "ROWID"
        Me.colRowId.Name = "colRowId"
        '
        'ColCcmRowId
        '
        Me.ColCcmRowId.AppearanceHeader.Font = New System.Drawing.Font(A.StringResources.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColCcmRowId.AppearanceHeader.Options.UseFont = True
        Me.ColCcmRowId.AppearanceHeader.Options.UseTextOptions = True
        Me.ColCcmRowId.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColCcmRowId.Caption = "CCMROWID"
        Me.ColCcmRowId.FieldName = "CCMROWID"
        Me.ColCcmRowId.Name = "ColCcmRowId"
        '
        'frmNormalDeviceBrok
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1217, 568)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "frmNormalDeviceBrok"
        Me.Text = "Device Brokerage"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlNarration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlNarration.ResumeLayout(False)
        CType(Me.ctxtMinOrderPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFOMaxBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSetAsDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtFARContractBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDevice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtMaxOrderBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBrokCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtminbrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtMinTotalbrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtChecker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBrokName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMaker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMinApplicability.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMintotalcashbrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtMaxOrdBrokLeg2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtTotalMinBrokLeg2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtOpenPosMaxBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtOpenPosLotWiseBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMaxOrdBrokLeg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTotalMinBrokLeg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOpenPosMaxBrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOpenPosLotWiseBrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConJobbbrokslab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwJobbbrokslab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxteditstartend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxteditbrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repcmbedit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
