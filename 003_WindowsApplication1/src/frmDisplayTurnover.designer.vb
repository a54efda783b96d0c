Partial Class frmDisplayTurnover
    Inherits FrmLdBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisplayTurnover))
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayCtrlNarration = New DevExpress.XtraLayout.LayoutControl()
        Me.ntxtCrossBrokApply = New DevExpress.XtraEditors.TextEdit()
        Me.ChkBrokDefault = New DevExpress.XtraEditors.CheckEdit()
        Me.dtxtMinBrok = New DevExpress.XtraEditors.TextEdit()
        Me.cboTurnInterval = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboTurnSchType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.dtxtFreeIntraDay = New DevExpress.XtraEditors.TextEdit()
        Me.dtxtFreeDelivery = New DevExpress.XtraEditors.TextEdit()
        Me.cboSubscInterval = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ctxtBrokCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBrokName = New DevExpress.XtraEditors.TextEdit()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.dtxtSubscCharge = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtStatus = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMaker = New DevExpress.XtraEditors.TextEdit()
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colFirmCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCFIRMNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGrpCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtChecker = New DevExpress.XtraEditors.TextEdit()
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
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlCharge = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem10 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem12 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem13 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem14 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grConTurnbrokslab = New DevExpress.XtraGrid.GridControl()
        Me.grVwTurnbrokslab = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColStart = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reptxteditstartend = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ColEnd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColJobBrok = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reptxteditbrok = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ColJobBrokRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repcmbeditRs = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.ColDelBrok = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColDelBrokRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColJobShare = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reptxteditbrokShare = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ColJobShareRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColDelShare = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColDelShareRs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlNarration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlNarration.SuspendLayout()
        CType(Me.ntxtCrossBrokApply.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkBrokDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtMinBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTurnInterval.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTurnSchType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtFreeIntraDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtFreeDelivery.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSubscInterval.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBrokCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBrokName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtSubscCharge.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMaker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtChecker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConTurnbrokslab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwTurnbrokslab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxteditstartend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxteditbrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repcmbeditRs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxteditbrokShare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 9.0!)
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 9.0!)
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 9.0!)
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 9.0!)
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 9.0!)
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.grConTurnbrokslab)
        Me.MainPanel.Controls.Add(Me.LayCtrlNarration)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MainPanel.Size = New System.Drawing.Size(845, 540)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlNarration, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConTurnbrokslab, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 528)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConAllData.Size = New System.Drawing.Size(841, 10)
        Me.grConAllData.Visible = False
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "Help-icon.png")
        '
        'LayCtrlNarration
        '
        Me.LayCtrlNarration.Appearance.Control.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayCtrlNarration.Appearance.Control.Options.UseFont = True
        Me.LayCtrlNarration.Controls.Add(Me.ntxtCrossBrokApply)
        Me.LayCtrlNarration.Controls.Add(Me.ChkBrokDefault)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtMinBrok)
        Me.LayCtrlNarration.Controls.Add(Me.cboTurnInterval)
        Me.LayCtrlNarration.Controls.Add(Me.cboTurnSchType)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtFreeIntraDay)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtFreeDelivery)
        Me.LayCtrlNarration.Controls.Add(Me.cboSubscInterval)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtBrokCode)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtBrokName)
        Me.LayCtrlNarration.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtSubscCharge)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtStatus)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtMaker)
        Me.LayCtrlNarration.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtChecker)
        Me.LayCtrlNarration.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayCtrlNarration.Images = Me.imageCollection1
        Me.LayCtrlNarration.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlNarration.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LayCtrlNarration.Name = "LayCtrlNarration"
        Me.LayCtrlNarration.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(195, 99, 250, 350))
        Me.LayCtrlNarration.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlNarration.Root = Me.laygrpRoot
        Me.LayCtrlNarration.Size = New System.Drawing.Size(841, 341)
        Me.LayCtrlNarration.StyleController = Me.StyleController
        Me.LayCtrlNarration.TabIndex = 5
        Me.LayCtrlNarration.Text = "LayoutControl1"
        '
        'ntxtCrossBrokApply
        '
        Me.ntxtCrossBrokApply.Location = New System.Drawing.Point(459, 190)
        Me.ntxtCrossBrokApply.Name = "ntxtCrossBrokApply"
        Me.ntxtCrossBrokApply.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtCrossBrokApply.Properties.Mask.EditMask = "3015c4"
        Me.ntxtCrossBrokApply.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ntxtCrossBrokApply.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ntxtCrossBrokApply.Size = New System.Drawing.Size(136, 22)
        Me.ntxtCrossBrokApply.StyleController = Me.LayCtrlNarration
        Me.ntxtCrossBrokApply.TabIndex = 40
        '
        'ChkBrokDefault
        '
        Me.ChkBrokDefault.Location = New System.Drawing.Point(306, 60)
        Me.ChkBrokDefault.Name = "ChkBrokDefault"
        Me.ChkBrokDefault.Properties.Caption = "Deafault"
        Me.ChkBrokDefault.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ChkBrokDefault.Size = New System.Drawing.Size(168, 20)
        Me.ChkBrokDefault.StyleController = Me.LayCtrlNarration
        Me.ChkBrokDefault.TabIndex = 39
        '
        'dtxtMinBrok
        '
        Me.dtxtMinBrok.Location = New System.Drawing.Point(149, 190)
        Me.dtxtMinBrok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtMinBrok.Name = "dtxtMinBrok"
        Me.dtxtMinBrok.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtxtMinBrok.Properties.Mask.EditMask = "01c4"
        Me.dtxtMinBrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtMinBrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtMinBrok.Size = New System.Drawing.Size(153, 22)
        Me.dtxtMinBrok.StyleController = Me.LayCtrlNarration
        Me.dtxtMinBrok.TabIndex = 38
        '
        'cboTurnInterval
        '
        Me.cboTurnInterval.Location = New System.Drawing.Point(459, 164)
        Me.cboTurnInterval.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboTurnInterval.Name = "cboTurnInterval"
        Me.cboTurnInterval.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTurnInterval.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboTurnInterval.Properties.Items.AddRange(New Object() {"NONE", "DAILY", "WEEKLY", "MONTHLY", "YEARLY"})
        Me.cboTurnInterval.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboTurnInterval.Size = New System.Drawing.Size(136, 22)
        Me.cboTurnInterval.StyleController = Me.LayCtrlNarration
        Me.cboTurnInterval.TabIndex = 37
        '
        'cboTurnSchType
        '
        Me.cboTurnSchType.Location = New System.Drawing.Point(149, 164)
        Me.cboTurnSchType.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboTurnSchType.Name = "cboTurnSchType"
        Me.cboTurnSchType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTurnSchType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboTurnSchType.Properties.Items.AddRange(New Object() {"SUBSCRIPTION", "JOB", "SHARE"})
        Me.cboTurnSchType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboTurnSchType.Size = New System.Drawing.Size(153, 22)
        Me.cboTurnSchType.StyleController = Me.LayCtrlNarration
        Me.cboTurnSchType.TabIndex = 36
        '
        'dtxtFreeIntraDay
        '
        Me.dtxtFreeIntraDay.Location = New System.Drawing.Point(459, 138)
        Me.dtxtFreeIntraDay.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtFreeIntraDay.Name = "dtxtFreeIntraDay"
        Me.dtxtFreeIntraDay.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtxtFreeIntraDay.Properties.Mask.EditMask = "01c4"
        Me.dtxtFreeIntraDay.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtFreeIntraDay.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtFreeIntraDay.Size = New System.Drawing.Size(136, 22)
        Me.dtxtFreeIntraDay.StyleController = Me.LayCtrlNarration
        Me.dtxtFreeIntraDay.TabIndex = 35
        '
        'dtxtFreeDelivery
        '
        Me.dtxtFreeDelivery.Location = New System.Drawing.Point(149, 138)
        Me.dtxtFreeDelivery.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtFreeDelivery.Name = "dtxtFreeDelivery"
        Me.dtxtFreeDelivery.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtxtFreeDelivery.Properties.Mask.EditMask = "01c4"
        Me.dtxtFreeDelivery.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtFreeDelivery.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtFreeDelivery.Size = New System.Drawing.Size(153, 22)
        Me.dtxtFreeDelivery.StyleController = Me.LayCtrlNarration
        Me.dtxtFreeDelivery.TabIndex = 34
        '
        'cboSubscInterval
        '
        Me.cboSubscInterval.Location = New System.Drawing.Point(459, 112)
        Me.cboSubscInterval.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboSubscInterval.Name = "cboSubscInterval"
        Me.cboSubscInterval.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSubscInterval.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboSubscInterval.Properties.Items.AddRange(New Object() {"DAILY", "WEEKLY", "MONTHLY", "YEARLY"})
        Me.cboSubscInterval.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboSubscInterval.Size = New System.Drawing.Size(136, 22)
        Me.cboSubscInterval.StyleController = Me.LayCtrlNarration
        Me.cboSubscInterval.TabIndex = 33
        '
        'ctxtBrokCode
        '
        Me.ctxtBrokCode.Location = New System.Drawing.Point(149, 60)
        Me.ctxtBrokCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtBrokCode.Name = "ctxtBrokCode"
        Me.ctxtBrokCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBrokCode.Properties.MaxLength = 10
        Me.ctxtBrokCode.Size = New System.Drawing.Size(153, 22)
        Me.ctxtBrokCode.StyleController = Me.LayCtrlNarration
        Me.ctxtBrokCode.TabIndex = 32
        '
        'ctxtBrokName
        '
        Me.ctxtBrokName.Location = New System.Drawing.Point(149, 86)
        Me.ctxtBrokName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtBrokName.Name = "ctxtBrokName"
        Me.ctxtBrokName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBrokName.Properties.MaxLength = 25
        Me.ctxtBrokName.Size = New System.Drawing.Size(446, 22)
        Me.ctxtBrokName.StyleController = Me.LayCtrlNarration
        Me.ctxtBrokName.TabIndex = 31
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(149, 34)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(446, 22)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlNarration
        Me.chkCboEditFirmNo.TabIndex = 24
        '
        'dtxtSubscCharge
        '
        Me.dtxtSubscCharge.Location = New System.Drawing.Point(149, 112)
        Me.dtxtSubscCharge.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtSubscCharge.Name = "dtxtSubscCharge"
        Me.dtxtSubscCharge.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtxtSubscCharge.Properties.Mask.EditMask = "01c4"
        Me.dtxtSubscCharge.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtSubscCharge.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtSubscCharge.Properties.MaxLength = 25
        Me.dtxtSubscCharge.Size = New System.Drawing.Size(153, 22)
        Me.dtxtSubscCharge.StyleController = Me.LayCtrlNarration
        Me.dtxtSubscCharge.TabIndex = 25
        '
        'ctxtStatus
        '
        Me.ctxtStatus.Location = New System.Drawing.Point(147, 299)
        Me.ctxtStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtStatus.Name = "ctxtStatus"
        Me.ctxtStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtStatus.Size = New System.Drawing.Size(153, 22)
        Me.ctxtStatus.StyleController = Me.LayCtrlNarration
        Me.ctxtStatus.TabIndex = 23
        '
        'ctxtMaker
        '
        Me.ctxtMaker.Location = New System.Drawing.Point(147, 247)
        Me.ctxtMaker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtMaker.Name = "ctxtMaker"
        Me.ctxtMaker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMaker.Size = New System.Drawing.Size(153, 22)
        Me.ctxtMaker.StyleController = Me.LayCtrlNarration
        Me.ctxtMaker.TabIndex = 20
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Location = New System.Drawing.Point(604, 58)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(224, 267)
        Me.grconFirmDetails.TabIndex = 15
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
        Me.colSelect.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelect.AppearanceCell.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!)
        Me.colSelect.AppearanceHeader.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelect.Caption = "Check"
        Me.colSelect.ColumnEdit = Me.RepChkSelect
        Me.colSelect.FieldName = "IsOriginalChecked"
        Me.colSelect.Name = "colSelect"
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 50
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.ValueChecked = "+"
        Me.RepChkSelect.ValueGrayed = "-"
        Me.RepChkSelect.ValueUnchecked = "-"
        '
        'colFirmCode
        '
        Me.colFirmCode.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!)
        Me.colFirmCode.AppearanceHeader.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirmCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirmCode.Caption = "Firm Code"
        Me.colFirmCode.FieldName = "Firm_No"
        Me.colFirmCode.Name = "colFirmCode"
        Me.colFirmCode.OptionsColumn.AllowEdit = False
        '
        'colCFIRMNAME
        '
        Me.colCFIRMNAME.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCFIRMNAME.AppearanceCell.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!)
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
        Me.colGrpCode.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!)
        Me.colGrpCode.AppearanceHeader.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colGrpCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGrpCode.Caption = "Group Code"
        Me.colGrpCode.FieldName = "GROUP_CODE"
        Me.colGrpCode.Name = "colGrpCode"
        '
        'ctxtChecker
        '
        Me.ctxtChecker.Location = New System.Drawing.Point(147, 273)
        Me.ctxtChecker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtChecker.Name = "ctxtChecker"
        Me.ctxtChecker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtChecker.Size = New System.Drawing.Size(153, 22)
        Me.ctxtChecker.StyleController = Me.LayCtrlNarration
        Me.ctxtChecker.TabIndex = 22
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = "Maker-ChekerDetails"
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.laygrpRoot.Name = "Root"
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.laygrpRoot.Size = New System.Drawing.Size(841, 341)
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup3.CustomizationFormText = "Vehicle Type Details"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.SimpleLabelItem2, Me.SimpleLabelItem4, Me.TabbedControlGroup1, Me.LayoutControlCharge, Me.SimpleLabelItem7, Me.LayoutControlItem3, Me.SimpleLabelItem1, Me.LayoutControlItem10, Me.LayoutControlItem2, Me.LayoutControlItem5, Me.LayoutControlItem8, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.SimpleLabelItem8, Me.SimpleLabelItem9, Me.SimpleLabelItem10, Me.SimpleLabelItem11, Me.SimpleLabelItem12, Me.SimpleLabelItem13, Me.LayoutControlItem9, Me.LayoutControlItem15, Me.SimpleLabelItem14, Me.EmptySpaceItem1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(837, 335)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup3.Text = "Turnover Details"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Firm Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(591, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(238, 301)
        Me.LayoutControlGroup2.Text = "Firm Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grconFirmDetails
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(228, 271)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "Code"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 26)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(141, 26)
        Me.SimpleLabelItem2.Text = "Code"
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(110, 16)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "Subsc Charge"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 52)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(141, 26)
        Me.SimpleLabelItem4.Text = "Subsc Charge"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(101, 16)
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 182)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup1
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(591, 119)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!)
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 2
        Me.LayoutControlGroup1.CustomizationFormText = "Maker-Checker"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem3, Me.LayoutControlItem4, Me.SimpleLabelItem5, Me.SimpleLabelItem6, Me.LayoutControlItem7, Me.LayoutControlItem6, Me.EmptySpaceItem2, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Maker-ChekerDetails"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(581, 82)
        Me.LayoutControlGroup1.Text = "Maker-Checker"
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "Maker"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(134, 26)
        Me.SimpleLabelItem3.Text = "Entered By"
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(110, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtMaker
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(134, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem7"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(157, 26)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "Checker"
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 26)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem7"
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(134, 26)
        Me.SimpleLabelItem5.Text = "Checker"
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(53, 16)
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = "Status"
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 52)
        Me.SimpleLabelItem6.Name = "SimpleLabelItem8"
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(134, 20)
        Me.SimpleLabelItem6.Text = "Status"
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(44, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtStatus
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(134, 52)
        Me.LayoutControlItem7.Name = "LayoutControlItem10"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(157, 30)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtChecker
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(134, 26)
        Me.LayoutControlItem6.Name = "LayoutControlItem9"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(157, 26)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(134, 10)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(291, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(290, 82)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlCharge
        '
        Me.LayoutControlCharge.Control = Me.dtxtSubscCharge
        Me.LayoutControlCharge.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlCharge.Location = New System.Drawing.Point(141, 78)
        Me.LayoutControlCharge.Name = "LayoutControlItem4"
        Me.LayoutControlCharge.Size = New System.Drawing.Size(157, 26)
        Me.LayoutControlCharge.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlCharge.TextVisible = False
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = "Bank A\C No"
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(0, 78)
        Me.SimpleLabelItem7.Name = "SimpleLabelItem9"
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(141, 26)
        Me.SimpleLabelItem7.Text = "Subscription Interval"
        Me.SimpleLabelItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(141, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem15"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(450, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "Firm No"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(141, 26)
        Me.SimpleLabelItem1.Text = "Firm No"
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(110, 16)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtBrokName
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(141, 52)
        Me.LayoutControlItem10.Name = "LayoutControlItem13"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(450, 26)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtBrokCode
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(141, 26)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(157, 26)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.cboSubscInterval
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(451, 78)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(140, 26)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.dtxtFreeDelivery
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(141, 104)
        Me.LayoutControlItem8.Name = "LayoutControlItem5"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(157, 26)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.dtxtFreeIntraDay
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(451, 104)
        Me.LayoutControlItem11.Name = "LayoutControlItem10"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(140, 26)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.cboTurnSchType
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(141, 130)
        Me.LayoutControlItem12.Name = "LayoutControlItem8"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(157, 26)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.cboTurnInterval
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(451, 130)
        Me.LayoutControlItem13.Name = "LayoutControlItem12"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(140, 26)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.dtxtMinBrok
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(141, 156)
        Me.LayoutControlItem14.Name = "LayoutControlItem15"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(157, 26)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.CustomizationFormText = "Free Deivery"
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(0, 104)
        Me.SimpleLabelItem8.Name = "SimpleLabelItem10"
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(141, 26)
        Me.SimpleLabelItem8.Text = "Free Deivery"
        Me.SimpleLabelItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(120, 16)
        '
        'SimpleLabelItem9
        '
        Me.SimpleLabelItem9.AllowHotTrack = False
        Me.SimpleLabelItem9.CustomizationFormText = "Free Intra Dav"
        Me.SimpleLabelItem9.Location = New System.Drawing.Point(298, 104)
        Me.SimpleLabelItem9.Name = "SimpleLabelItem11"
        Me.SimpleLabelItem9.Size = New System.Drawing.Size(153, 26)
        Me.SimpleLabelItem9.Text = "Free Intra Dav"
        Me.SimpleLabelItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem9.TextSize = New System.Drawing.Size(149, 16)
        '
        'SimpleLabelItem10
        '
        Me.SimpleLabelItem10.AllowHotTrack = False
        Me.SimpleLabelItem10.CustomizationFormText = "Turnover Sch Type"
        Me.SimpleLabelItem10.Location = New System.Drawing.Point(0, 130)
        Me.SimpleLabelItem10.Name = "SimpleLabelItem12"
        Me.SimpleLabelItem10.Size = New System.Drawing.Size(141, 26)
        Me.SimpleLabelItem10.Text = "Turnover Sch Type"
        Me.SimpleLabelItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem10.TextSize = New System.Drawing.Size(134, 16)
        '
        'SimpleLabelItem11
        '
        Me.SimpleLabelItem11.AllowHotTrack = False
        Me.SimpleLabelItem11.CustomizationFormText = "Min Broking"
        Me.SimpleLabelItem11.Location = New System.Drawing.Point(0, 156)
        Me.SimpleLabelItem11.Name = "SimpleLabelItem13"
        Me.SimpleLabelItem11.Size = New System.Drawing.Size(141, 26)
        Me.SimpleLabelItem11.Text = "Min Broking"
        Me.SimpleLabelItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem11.TextSize = New System.Drawing.Size(66, 16)
        '
        'SimpleLabelItem12
        '
        Me.SimpleLabelItem12.AllowHotTrack = False
        Me.SimpleLabelItem12.CustomizationFormText = "Cross Brok Apply"
        Me.SimpleLabelItem12.Location = New System.Drawing.Point(298, 130)
        Me.SimpleLabelItem12.Name = "SimpleLabelItem14"
        Me.SimpleLabelItem12.Size = New System.Drawing.Size(153, 26)
        Me.SimpleLabelItem12.Text = "Cross Brok Apply"
        Me.SimpleLabelItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem12.TextSize = New System.Drawing.Size(108, 16)
        '
        'SimpleLabelItem13
        '
        Me.SimpleLabelItem13.AllowHotTrack = False
        Me.SimpleLabelItem13.CustomizationFormText = "Subscription Interval"
        Me.SimpleLabelItem13.Location = New System.Drawing.Point(298, 78)
        Me.SimpleLabelItem13.Name = "LayoutControlItem1"
        Me.SimpleLabelItem13.Size = New System.Drawing.Size(153, 26)
        Me.SimpleLabelItem13.Text = "Subscription Interval"
        Me.SimpleLabelItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem13.TextSize = New System.Drawing.Size(131, 16)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ChkBrokDefault
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(298, 26)
        Me.LayoutControlItem9.Name = "LayoutControlItem4"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(172, 26)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.ntxtCrossBrokApply
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(451, 156)
        Me.LayoutControlItem15.Name = "LayoutControlItem5"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(140, 26)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'SimpleLabelItem14
        '
        Me.SimpleLabelItem14.AllowHotTrack = False
        Me.SimpleLabelItem14.CustomizationFormText = "Recp Number"
        Me.SimpleLabelItem14.Location = New System.Drawing.Point(298, 156)
        Me.SimpleLabelItem14.Name = "LayoutControlItem11"
        Me.SimpleLabelItem14.Size = New System.Drawing.Size(153, 26)
        Me.SimpleLabelItem14.Text = "Recp Number"
        Me.SimpleLabelItem14.TextSize = New System.Drawing.Size(110, 16)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(470, 26)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(121, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'grConTurnbrokslab
        '
        Me.grConTurnbrokslab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConTurnbrokslab.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConTurnbrokslab.Location = New System.Drawing.Point(2, 343)
        Me.grConTurnbrokslab.MainView = Me.grVwTurnbrokslab
        Me.grConTurnbrokslab.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConTurnbrokslab.Name = "grConTurnbrokslab"
        Me.grConTurnbrokslab.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reptxteditstartend, Me.reptxteditbrok, Me.repcmbeditRs, Me.reptxteditbrokShare})
        Me.grConTurnbrokslab.Size = New System.Drawing.Size(841, 185)
        Me.grConTurnbrokslab.TabIndex = 20
        Me.grConTurnbrokslab.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwTurnbrokslab})
        '
        'grVwTurnbrokslab
        '
        Me.grVwTurnbrokslab.ColumnPanelRowHeight = 39
        Me.grVwTurnbrokslab.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColStart, Me.ColEnd, Me.ColJobBrok, Me.ColJobBrokRs, Me.ColDelBrok, Me.ColDelBrokRs, Me.ColJobShare, Me.ColJobShareRs, Me.ColDelShare, Me.ColDelShareRs, Me.GridColumn11})
        Me.grVwTurnbrokslab.FixedLineWidth = 3
        Me.grVwTurnbrokslab.GridControl = Me.grConTurnbrokslab
        Me.grVwTurnbrokslab.Name = "grVwTurnbrokslab"
        Me.grVwTurnbrokslab.OptionsView.ShowGroupPanel = False
        '
        'ColStart
        '
        Me.ColStart.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColStart.AppearanceCell.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColStart.AppearanceHeader.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Options.UseTextOptions = True
        Me.ColStart.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColStart.Caption = "Start"
        Me.ColStart.ColumnEdit = Me.reptxteditstartend
        Me.ColStart.FieldName = "Start"
        Me.ColStart.Name = "ColStart"
        Me.ColStart.OptionsColumn.AllowEdit = False
        Me.ColStart.Visible = True
        Me.ColStart.VisibleIndex = 0
        Me.ColStart.Width = 85
        '
        'reptxteditstartend
        '
        Me.reptxteditstartend.AutoHeight = False
        Me.reptxteditstartend.Mask.EditMask = "01c4"
        Me.reptxteditstartend.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.reptxteditstartend.Mask.UseMaskAsDisplayFormat = True
        Me.reptxteditstartend.Name = "reptxteditstartend"
        '
        'ColEnd
        '
        Me.ColEnd.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColEnd.AppearanceCell.Options.UseFont = True
        Me.ColEnd.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColEnd.AppearanceHeader.Options.UseFont = True
        Me.ColEnd.AppearanceHeader.Options.UseTextOptions = True
        Me.ColEnd.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColEnd.Caption = "End"
        Me.ColEnd.ColumnEdit = Me.reptxteditstartend
        Me.ColEnd.FieldName = "EndRange"
        Me.ColEnd.Name = "ColEnd"
        Me.ColEnd.Visible = True
        Me.ColEnd.VisibleIndex = 1
        Me.ColEnd.Width = 80
        '
        'ColJobBrok
        '
        Me.ColJobBrok.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColJobBrok.AppearanceCell.Options.UseFont = True
        Me.ColJobBrok.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColJobBrok.AppearanceHeader.Options.UseFont = True
        Me.ColJobBrok.AppearanceHeader.Options.UseTextOptions = True
        Me.ColJobBrok.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColJobBrok.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.ColJobBrok.Caption = "Broking"
        Me.ColJobBrok.ColumnEdit = Me.reptxteditbrok
        Me.ColJobBrok.FieldName = "JobBrok"
        Me.ColJobBrok.Name = "ColJobBrok"
        Me.ColJobBrok.Visible = True
        Me.ColJobBrok.VisibleIndex = 2
        Me.ColJobBrok.Width = 94
        '
        'reptxteditbrok
        '
        Me.reptxteditbrok.AutoHeight = False
        Me.reptxteditbrok.Mask.EditMask = "01c4"
        Me.reptxteditbrok.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.reptxteditbrok.Mask.UseMaskAsDisplayFormat = True
        Me.reptxteditbrok.Name = "reptxteditbrok"
        '
        'ColJobBrokRs
        '
        Me.ColJobBrokRs.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColJobBrokRs.AppearanceCell.Options.UseFont = True
        Me.ColJobBrokRs.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColJobBrokRs.AppearanceHeader.Options.UseFont = True
        Me.ColJobBrokRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColJobBrokRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColJobBrokRs.Caption = "Text"
        Me.ColJobBrokRs.ColumnEdit = Me.repcmbeditRs
        Me.ColJobBrokRs.FieldName = "JobBrokRs"
        Me.ColJobBrokRs.Name = "ColJobBrokRs"
        Me.ColJobBrokRs.Visible = True
        Me.ColJobBrokRs.VisibleIndex = 3
        Me.ColJobBrokRs.Width = 70
        '
        'repcmbeditRs
        '
        Me.repcmbeditRs.AutoHeight = False
        Me.repcmbeditRs.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repcmbeditRs.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repcmbeditRs.Items.AddRange(New Object() {"%", "RS"})
        Me.repcmbeditRs.Name = "repcmbeditRs"
        Me.repcmbeditRs.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'ColDelBrok
        '
        Me.ColDelBrok.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDelBrok.AppearanceCell.Options.UseFont = True
        Me.ColDelBrok.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColDelBrok.AppearanceHeader.Options.UseFont = True
        Me.ColDelBrok.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDelBrok.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDelBrok.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.ColDelBrok.Caption = "Brokerage"
        Me.ColDelBrok.ColumnEdit = Me.reptxteditbrok
        Me.ColDelBrok.FieldName = "DelBrok"
        Me.ColDelBrok.Name = "ColDelBrok"
        Me.ColDelBrok.Visible = True
        Me.ColDelBrok.VisibleIndex = 4
        Me.ColDelBrok.Width = 95
        '
        'ColDelBrokRs
        '
        Me.ColDelBrokRs.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDelBrokRs.AppearanceCell.Options.UseFont = True
        Me.ColDelBrokRs.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColDelBrokRs.AppearanceHeader.Options.UseFont = True
        Me.ColDelBrokRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDelBrokRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDelBrokRs.Caption = "Text"
        Me.ColDelBrokRs.ColumnEdit = Me.repcmbeditRs
        Me.ColDelBrokRs.FieldName = "DelBrokRs"
        Me.ColDelBrokRs.Name = "ColDelBrokRs"
        Me.ColDelBrokRs.Visible = True
        Me.ColDelBrokRs.VisibleIndex = 5
        Me.ColDelBrokRs.Width = 70
        '
        'ColJobShare
        '
        Me.ColJobShare.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColJobShare.AppearanceCell.Options.UseFont = True
        Me.ColJobShare.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColJobShare.AppearanceHeader.Options.UseFont = True
        Me.ColJobShare.AppearanceHeader.Options.UseTextOptions = True
        Me.ColJobShare.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColJobShare.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.ColJobShare.Caption = "In Lieu of Broking"
        Me.ColJobShare.ColumnEdit = Me.reptxteditbrokShare
        Me.ColJobShare.FieldName = "JobShare"
        Me.ColJobShare.Name = "ColJobShare"
        Me.ColJobShare.Visible = True
        Me.ColJobShare.VisibleIndex = 6
        Me.ColJobShare.Width = 121
        '
        'reptxteditbrokShare
        '
        Me.reptxteditbrokShare.AutoHeight = False
        Me.reptxteditbrokShare.Mask.EditMask = "3015c2"
        Me.reptxteditbrokShare.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.reptxteditbrokShare.Mask.UseMaskAsDisplayFormat = True
        Me.reptxteditbrokShare.Name = "reptxteditbrokShare"
        '
        'ColJobShareRs
        '
        Me.ColJobShareRs.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColJobShareRs.AppearanceCell.Options.UseFont = True
        Me.ColJobShareRs.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColJobShareRs.AppearanceHeader.Options.UseFont = True
        Me.ColJobShareRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColJobShareRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColJobShareRs.Caption = "Text"
        Me.ColJobShareRs.ColumnEdit = Me.repcmbeditRs
        Me.ColJobShareRs.FieldName = "JobShareRs"
        Me.ColJobShareRs.Name = "ColJobShareRs"
        Me.ColJobShareRs.Visible = True
        Me.ColJobShareRs.VisibleIndex = 7
        Me.ColJobShareRs.Width = 70
        '
        'ColDelShare
        '
        Me.ColDelShare.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDelShare.AppearanceCell.Options.UseFont = True
        Me.ColDelShare.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColDelShare.AppearanceHeader.Options.UseFont = True
        Me.ColDelShare.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDelShare.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDelShare.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.ColDelShare.Caption = "In Lieu of Brokerage"
        Me.ColDelShare.ColumnEdit = Me.reptxteditbrokShare
        Me.ColDelShare.FieldName = "DelShare"
        Me.ColDelShare.Name = "ColDelShare"
        Me.ColDelShare.Visible = True
        Me.ColDelShare.VisibleIndex = 8
        Me.ColDelShare.Width = 89
        '
        'ColDelShareRs
        '
        Me.ColDelShareRs.AppearanceCell.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDelShareRs.AppearanceCell.Options.UseFont = True
        Me.ColDelShareRs.AppearanceHeader.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(1080) & Global.Microsoft.VisualBasic.ChrW(1058) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1084) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1074) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(32) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072) & Global.Microsoft.VisualBasic.ChrW(1053) & Global.Microsoft.VisualBasic.ChrW(1077) & Global.Microsoft.VisualBasic.ChrW(1081) & Global.Microsoft.VisualBasic.ChrW(1072), 7.8!, System.Drawing.FontStyle.Bold)
        Me.ColDelShareRs.AppearanceHeader.Options.UseFont = True
        Me.ColDelShareRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDelShareRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDelShareRs.Caption = "Text"
        Me.ColDelShareRs.ColumnEdit = Me.repcmbeditRs
        Me.ColDelShareRs.FieldName = "DelShareRs"
        Me.ColDelShareRs.Name = "ColDelShareRs"
        Me.ColDelShareRs.Visible = True
        Me.ColDelShareRs.VisibleIndex = 9
        Me.ColDelShareRs.Width = 70
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "GridColumn11"
        Me.GridColumn11.FieldName = "Delete"
        Me.GridColumn11.Name = "GridColumn11"
        '
        'frmDisplayTurnover
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(845, 595)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "frmDisplayTurnover"
        Me.Text = "Check Charge"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlNarration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlNarration.ResumeLayout(False)
        CType(Me.ntxtCrossBrokApply.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkBrokDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtMinBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTurnInterval.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTurnSchType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtFreeIntraDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtFreeDelivery.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSubscInterval.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBrokCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBrokName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtSubscCharge.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMaker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtChecker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlCharge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConTurnbrokslab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwTurnbrokslab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxteditstartend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxteditbrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repcmbeditRs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxteditbrokShare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
