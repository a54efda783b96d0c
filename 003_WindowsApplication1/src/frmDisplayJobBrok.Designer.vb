Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Partial Class frmDisplayJobBrok
    Inherits FrmLdBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisplayJobBrok))
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayCtrlNarration = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtopenbrok = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtmaxordbroleg2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtlotwisebrok = New DevExpress.XtraEditors.TextEdit()
        Me.ctxttotbrokleg2 = New DevExpress.XtraEditors.TextEdit()
        Me.chkSetAsDefault = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtFOMaxBrok = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMinOrderPer = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBrokCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFARMonthMini = New DevExpress.XtraEditors.TextEdit()
        Me.dtxtMaxOrderBrok = New DevExpress.XtraEditors.TextEdit()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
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
        Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem10 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem12 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem13 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem14 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem16 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem15 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem17 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem18 = New DevExpress.XtraLayout.SimpleLabelItem()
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
        CType(Me.ctxtopenbrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtmaxordbroleg2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtlotwisebrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxttotbrokleg2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSetAsDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFOMaxBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMinOrderPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBrokCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFARMonthMini.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtMaxOrderBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConJobbbrokslab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwJobbbrokslab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxteditstartend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxteditbrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repcmbedit, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.MainPanel.Controls.Add(Me.grConJobbbrokslab)
        Me.MainPanel.Controls.Add(Me.LayCtrlNarration)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MainPanel.Size = New System.Drawing.Size(871, 582)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlNarration, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConJobbbrokslab, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 565)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConAllData.Size = New System.Drawing.Size(867, 15)
        Me.grConAllData.Visible = False
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "if_redo_118716.gif")
        '
        'LayCtrlNarration
        '
        Me.LayCtrlNarration.Controls.Add(Me.ctxtopenbrok)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtmaxordbroleg2)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtlotwisebrok)
        Me.LayCtrlNarration.Controls.Add(Me.ctxttotbrokleg2)
        Me.LayCtrlNarration.Controls.Add(Me.chkSetAsDefault)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtFOMaxBrok)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtMinOrderPer)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtBrokCode)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtFARMonthMini)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtMaxOrderBrok)
        Me.LayCtrlNarration.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtminbrok)
        Me.LayCtrlNarration.Controls.Add(Me.dtxtMinTotalbrok)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtStatus)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtChecker)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtBrokName)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtMaker)
        Me.LayCtrlNarration.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlNarration.Controls.Add(Me.cboMinApplicability)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtMintotalcashbrok)
        Me.LayCtrlNarration.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayCtrlNarration.Images = Me.imageCollection1
        Me.LayCtrlNarration.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlNarration.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LayCtrlNarration.Name = "LayCtrlNarration"
        Me.LayCtrlNarration.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(1062, 200, 250, 350))
        Me.LayCtrlNarration.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlNarration.Root = Me.laygrpRoot
        Me.LayCtrlNarration.Size = New System.Drawing.Size(867, 424)
        Me.LayCtrlNarration.StyleController = Me.StyleController
        Me.LayCtrlNarration.TabIndex = 5
        Me.LayCtrlNarration.Text = "Layout Control"
        '
        'ctxtopenbrok
        '
        Me.ctxtopenbrok.Location = New System.Drawing.Point(584, 234)
        Me.ctxtopenbrok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtopenbrok.Name = "ctxtopenbrok"
        Me.ctxtopenbrok.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtopenbrok.Properties.Appearance.Options.UseFont = True
        Me.ctxtopenbrok.Properties.Mask.EditMask = "c2"
        Me.ctxtopenbrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtopenbrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtopenbrok.Size = New System.Drawing.Size(161, 20)
        Me.ctxtopenbrok.StyleController = Me.LayCtrlNarration
        Me.ctxtopenbrok.TabIndex = 16
        '
        'ctxtmaxordbroleg2
        '
        Me.ctxtmaxordbroleg2.Location = New System.Drawing.Point(584, 206)
        Me.ctxtmaxordbroleg2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtmaxordbroleg2.Name = "ctxtmaxordbroleg2"
        Me.ctxtmaxordbroleg2.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtmaxordbroleg2.Properties.Appearance.Options.UseFont = True
        Me.ctxtmaxordbroleg2.Properties.Mask.EditMask = "c2"
        Me.ctxtmaxordbroleg2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtmaxordbroleg2.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtmaxordbroleg2.Size = New System.Drawing.Size(161, 20)
        Me.ctxtmaxordbroleg2.StyleController = Me.LayCtrlNarration
        Me.ctxtmaxordbroleg2.TabIndex = 14
        '
        'ctxtlotwisebrok
        '
        Me.ctxtlotwisebrok.Location = New System.Drawing.Point(216, 258)
        Me.ctxtlotwisebrok.Name = "ctxtlotwisebrok"
        Me.ctxtlotwisebrok.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtlotwisebrok.Properties.Appearance.Options.UseFont = True
        Me.ctxtlotwisebrok.Properties.Mask.EditMask = "c2"
        Me.ctxtlotwisebrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtlotwisebrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtlotwisebrok.Size = New System.Drawing.Size(175, 20)
        Me.ctxtlotwisebrok.StyleController = Me.LayCtrlNarration
        Me.ctxtlotwisebrok.TabIndex = 17
        '
        'ctxttotbrokleg2
        '
        Me.ctxttotbrokleg2.Location = New System.Drawing.Point(216, 234)
        Me.ctxttotbrokleg2.Name = "ctxttotbrokleg2"
        Me.ctxttotbrokleg2.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.ctxttotbrokleg2.Properties.Appearance.Options.UseFont = True
        Me.ctxttotbrokleg2.Properties.Mask.EditMask = "c2"
        Me.ctxttotbrokleg2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxttotbrokleg2.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxttotbrokleg2.Size = New System.Drawing.Size(175, 20)
        Me.ctxttotbrokleg2.StyleController = Me.LayCtrlNarration
        Me.ctxttotbrokleg2.TabIndex = 15
        '
        'chkSetAsDefault
        '
        Me.chkSetAsDefault.Location = New System.Drawing.Point(395, 181)
        Me.chkSetAsDefault.Margin = New System.Windows.Forms.Padding(15, 3, 2, 3)
        Me.chkSetAsDefault.Name = "chkSetAsDefault"
        Me.chkSetAsDefault.Properties.Caption = "Set As Default"
        Me.chkSetAsDefault.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSetAsDefault.Size = New System.Drawing.Size(185, 20)
        Me.chkSetAsDefault.StyleController = Me.LayCtrlNarration
        Me.chkSetAsDefault.TabIndex = 12
        '
        'ctxtFOMaxBrok
        '
        Me.ctxtFOMaxBrok.Location = New System.Drawing.Point(216, 181)
        Me.ctxtFOMaxBrok.Name = "ctxtFOMaxBrok"
        Me.ctxtFOMaxBrok.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.ctxtFOMaxBrok.Properties.Appearance.Options.UseFont = True
        Me.ctxtFOMaxBrok.Properties.Mask.EditMask = "c2"
        Me.ctxtFOMaxBrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtFOMaxBrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtFOMaxBrok.Size = New System.Drawing.Size(175, 20)
        Me.ctxtFOMaxBrok.StyleController = Me.LayCtrlNarration
        Me.ctxtFOMaxBrok.TabIndex = 11
        '
        'ctxtMinOrderPer
        '
        Me.ctxtMinOrderPer.Location = New System.Drawing.Point(584, 129)
        Me.ctxtMinOrderPer.Name = "ctxtMinOrderPer"
        Me.ctxtMinOrderPer.Properties.Mask.EditMask = "c2"
        Me.ctxtMinOrderPer.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtMinOrderPer.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtMinOrderPer.Size = New System.Drawing.Size(161, 22)
        Me.ctxtMinOrderPer.StyleController = Me.LayCtrlNarration
        Me.ctxtMinOrderPer.TabIndex = 8
        '
        'ctxtBrokCode
        '
        Me.ctxtBrokCode.Location = New System.Drawing.Point(216, 55)
        Me.ctxtBrokCode.Name = "ctxtBrokCode"
        Me.ctxtBrokCode.Size = New System.Drawing.Size(529, 22)
        Me.ctxtBrokCode.StyleController = Me.LayCtrlNarration
        Me.ctxtBrokCode.TabIndex = 3
        '
        'ctxtFARMonthMini
        '
        Me.ctxtFARMonthMini.Location = New System.Drawing.Point(584, 155)
        Me.ctxtFARMonthMini.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtFARMonthMini.Name = "ctxtFARMonthMini"
        Me.ctxtFARMonthMini.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFARMonthMini.Properties.EditFormat.FormatString = "c2"
        Me.ctxtFARMonthMini.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtFARMonthMini.Properties.Mask.EditMask = "c2"
        Me.ctxtFARMonthMini.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtFARMonthMini.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtFARMonthMini.Size = New System.Drawing.Size(161, 22)
        Me.ctxtFARMonthMini.StyleController = Me.LayCtrlNarration
        Me.ctxtFARMonthMini.TabIndex = 10
        '
        'dtxtMaxOrderBrok
        '
        Me.dtxtMaxOrderBrok.Location = New System.Drawing.Point(216, 155)
        Me.dtxtMaxOrderBrok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtMaxOrderBrok.Name = "dtxtMaxOrderBrok"
        Me.dtxtMaxOrderBrok.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtMaxOrderBrok.Properties.Appearance.Options.UseFont = True
        Me.dtxtMaxOrderBrok.Properties.Mask.EditMask = "c2"
        Me.dtxtMaxOrderBrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtMaxOrderBrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtMaxOrderBrok.Size = New System.Drawing.Size(175, 20)
        Me.dtxtMaxOrderBrok.StyleController = Me.LayCtrlNarration
        Me.dtxtMaxOrderBrok.TabIndex = 9
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(216, 31)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(529, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlNarration
        Me.chkCboEditFirmNo.TabIndex = 0
        '
        'dtxtminbrok
        '
        Me.dtxtminbrok.Location = New System.Drawing.Point(584, 105)
        Me.dtxtminbrok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtminbrok.Name = "dtxtminbrok"
        Me.dtxtminbrok.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtminbrok.Properties.Appearance.Options.UseFont = True
        Me.dtxtminbrok.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtxtminbrok.Properties.EditFormat.FormatString = "c2"
        Me.dtxtminbrok.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.dtxtminbrok.Properties.Mask.EditMask = "c2"
        Me.dtxtminbrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtminbrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtminbrok.Size = New System.Drawing.Size(161, 20)
        Me.dtxtminbrok.StyleController = Me.LayCtrlNarration
        Me.dtxtminbrok.TabIndex = 6
        '
        'dtxtMinTotalbrok
        '
        Me.dtxtMinTotalbrok.Location = New System.Drawing.Point(216, 105)
        Me.dtxtMinTotalbrok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtxtMinTotalbrok.Name = "dtxtMinTotalbrok"
        Me.dtxtMinTotalbrok.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtMinTotalbrok.Properties.Appearance.Options.UseFont = True
        Me.dtxtMinTotalbrok.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtxtMinTotalbrok.Properties.Mask.EditMask = "c2"
        Me.dtxtMinTotalbrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.dtxtMinTotalbrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtxtMinTotalbrok.Size = New System.Drawing.Size(175, 20)
        Me.dtxtMinTotalbrok.StyleController = Me.LayCtrlNarration
        Me.dtxtMinTotalbrok.TabIndex = 5
        '
        'ctxtStatus
        '
        Me.ctxtStatus.Location = New System.Drawing.Point(521, 314)
        Me.ctxtStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtStatus.Name = "ctxtStatus"
        Me.ctxtStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtStatus.Size = New System.Drawing.Size(219, 22)
        Me.ctxtStatus.StyleController = Me.LayCtrlNarration
        Me.ctxtStatus.TabIndex = 20
        '
        'ctxtChecker
        '
        Me.ctxtChecker.Location = New System.Drawing.Point(338, 314)
        Me.ctxtChecker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtChecker.Name = "ctxtChecker"
        Me.ctxtChecker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtChecker.Size = New System.Drawing.Size(119, 22)
        Me.ctxtChecker.StyleController = Me.LayCtrlNarration
        Me.ctxtChecker.TabIndex = 19
        '
        'ctxtBrokName
        '
        Me.ctxtBrokName.Location = New System.Drawing.Point(216, 81)
        Me.ctxtBrokName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtBrokName.Name = "ctxtBrokName"
        Me.ctxtBrokName.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtBrokName.Properties.Appearance.Options.UseFont = True
        Me.ctxtBrokName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBrokName.Properties.MaxLength = 25
        Me.ctxtBrokName.Size = New System.Drawing.Size(529, 20)
        Me.ctxtBrokName.StyleController = Me.LayCtrlNarration
        Me.ctxtBrokName.TabIndex = 4
        '
        'ctxtMaker
        '
        Me.ctxtMaker.Location = New System.Drawing.Point(122, 314)
        Me.ctxtMaker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtMaker.Name = "ctxtMaker"
        Me.ctxtMaker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMaker.Size = New System.Drawing.Size(145, 22)
        Me.ctxtMaker.StyleController = Me.LayCtrlNarration
        Me.ctxtMaker.TabIndex = 18
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Location = New System.Drawing.Point(754, 58)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(100, 350)
        Me.grconFirmDetails.TabIndex = 2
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
        Me.colSelect.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelect.AppearanceCell.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.colSelect.AppearanceHeader.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelect.Caption = "Select"
        Me.colSelect.ColumnEdit = Me.RepChkSelect
        Me.colSelect.FieldName = "ISSELECT"
        Me.colSelect.Name = "colSelect"
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 363
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style3D
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.ValueChecked = "Y"
        Me.RepChkSelect.ValueGrayed = "N"
        Me.RepChkSelect.ValueUnchecked = "N"
        '
        'colFirmCode
        '
        Me.colFirmCode.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.colFirmCode.AppearanceHeader.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirmCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirmCode.Caption = "Code"
        Me.colFirmCode.FieldName = "CFIRMNO"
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
        Me.colCFIRMNAME.Width = 817
        '
        'colGrpCode
        '
        Me.colGrpCode.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.colGrpCode.AppearanceHeader.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colGrpCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGrpCode.Caption = "Group Code"
        Me.colGrpCode.FieldName = "CGRPCODE"
        Me.colGrpCode.Name = "colGrpCode"
        '
        'cboMinApplicability
        '
        Me.cboMinApplicability.Location = New System.Drawing.Point(216, 129)
        Me.cboMinApplicability.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboMinApplicability.Name = "cboMinApplicability"
        Me.cboMinApplicability.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMinApplicability.Properties.Appearance.Options.UseFont = True
        Me.cboMinApplicability.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboMinApplicability.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboMinApplicability.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Broskeawise", "B", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Order-wise", "O", -1)})
        Me.cboMinApplicability.Size = New System.Drawing.Size(175, 20)
        Me.cboMinApplicability.StyleController = Me.LayCtrlNarration
        Me.cboMinApplicability.TabIndex = 7
        '
        'ctxtMintotalcashbrok
        '
        Me.ctxtMintotalcashbrok.Location = New System.Drawing.Point(216, 206)
        Me.ctxtMintotalcashbrok.Name = "ctxtMintotalcashbrok"
        Me.ctxtMintotalcashbrok.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.ctxtMintotalcashbrok.Properties.Appearance.Options.UseFont = True
        Me.ctxtMintotalcashbrok.Properties.Mask.EditMask = "c2"
        Me.ctxtMintotalcashbrok.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtMintotalcashbrok.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtMintotalcashbrok.Size = New System.Drawing.Size(175, 20)
        Me.ctxtMintotalcashbrok.StyleController = Me.LayCtrlNarration
        Me.ctxtMintotalcashbrok.TabIndex = 13
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = "layoutControlGroup1"
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.laygrpRoot.Name = "laygrpRoot"
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.laygrpRoot.Size = New System.Drawing.Size(867, 424)
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup3.CustomizationFormText = "layoutControlGroup1"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.SimpleLabelItem2, Me.SimpleLabelItem4, Me.TabbedControlGroup1, Me.SimpleSeparator1, Me.LayoutControlItem9, Me.LayoutControlItem5, Me.SimpleLabelItem7, Me.LayoutControlItem11, Me.SimpleLabelItem8, Me.SimpleLabelItem9, Me.LayoutControlItem3, Me.SimpleLabelItem1, Me.LayoutControlItem10, Me.SimpleLabelItem10, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.SimpleLabelItem11, Me.LayoutControlItem15, Me.SimpleLabelItem12, Me.LayoutControlItem8, Me.LayoutControlItem14, Me.LayoutControlItem2, Me.SimpleLabelItem13, Me.SimpleLabelItem14, Me.LayoutControlItem16, Me.EmptySpaceItem2, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem24, Me.LayoutControlItem25, Me.EmptySpaceItem1, Me.SimpleLabelItem16, Me.SimpleLabelItem15, Me.SimpleLabelItem17, Me.SimpleLabelItem18})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "layoutControlGroup1"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(863, 418)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup3.Text = "Firm Details"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Select features"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(741, 0)
        Me.LayoutControlGroup2.Name = "layoutControlGroup1"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(114, 387)
        Me.LayoutControlGroup2.Text = "Select features"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grconFirmDetails
        Me.LayoutControlItem1.CustomizationFormText = "layoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "layoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(104, 354)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "Check List No"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem2.Name = "layoutControlItem7"
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(208, 26)
        Me.SimpleLabelItem2.Text = "Brokerage Slab No"
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(93, 16)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "Brokerage Slab No"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 50)
        Me.SimpleLabelItem4.Name = "layoutControlItem11"
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(208, 24)
        Me.SimpleLabelItem4.Text = "Brokerage Slab Name"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(93, 16)
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceGroup.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.TabbedControlGroup1.CustomizationFormText = "tabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 251)
        Me.TabbedControlGroup1.Name = "tabbedControlGroup1"
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup1
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(741, 136)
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
        Me.LayoutControlGroup1.CustomizationFormText = "Allocation Details"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.SimpleLabelItem5, Me.LayoutControlItem6, Me.SimpleLabelItem6, Me.LayoutControlItem7, Me.SimpleLabelItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "layoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 3, 3)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(731, 98)
        Me.LayoutControlGroup1.Text = "Allocation Details"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtMaker
        Me.LayoutControlItem4.CustomizationFormText = "layoutControlItem21"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(109, 0)
        Me.LayoutControlItem4.Name = "layoutControlItem21"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(149, 98)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "Checker "
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(258, 0)
        Me.SimpleLabelItem5.Name = "layoutControlItem9"
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(67, 98)
        Me.SimpleLabelItem5.Text = "Checker"
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(53, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtChecker
        Me.LayoutControlItem6.CustomizationFormText = "layoutControlItem26"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(325, 0)
        Me.LayoutControlItem6.Name = "layoutControlItem26"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(123, 98)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = "Status"
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(448, 0)
        Me.SimpleLabelItem6.Name = "layoutControlItem20"
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(60, 98)
        Me.SimpleLabelItem6.Text = "Status"
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(44, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtStatus
        Me.LayoutControlItem7.CustomizationFormText = "layoutControlItem27"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(508, 0)
        Me.LayoutControlItem7.Name = "layoutControlItem27"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(223, 98)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "Maker"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem3.Name = "layoutControlItem19"
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(109, 98)
        Me.SimpleLabelItem3.Text = "Maker"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(41, 16)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "Separator"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 174)
        Me.SimpleSeparator1.Name = "Separator"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(741, 1)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.dtxtMinTotalbrok
        Me.LayoutControlItem9.CustomizationFormText = "layoutControlItem35"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(208, 74)
        Me.LayoutControlItem9.Name = "layoutControlItem35"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(179, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtBrokName
        Me.LayoutControlItem5.CustomizationFormText = "layoutControlItem10"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(208, 50)
        Me.LayoutControlItem5.Name = "layoutControlItem10"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(533, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = "Brokerage Slab No"
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(0, 74)
        Me.SimpleLabelItem7.Name = "layoutControlItem12"
        Me.SimpleLabelItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(208, 24)
        Me.SimpleLabelItem7.Text = "Minimum Brokerage(Folio-Wise)"
        Me.SimpleLabelItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(124, 16)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.dtxtminbrok
        Me.LayoutControlItem11.CustomizationFormText = "layoutControlItem12"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(576, 74)
        Me.LayoutControlItem11.Name = "layoutControlItem12"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(165, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.CustomizationFormText = "Minimum Total Brokerage"
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(387, 74)
        Me.SimpleLabelItem8.Name = "layoutControlItem14"
        Me.SimpleLabelItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(189, 24)
        Me.SimpleLabelItem8.Text = "Max Order Cash Brokerage"
        Me.SimpleLabelItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(58, 16)
        '
        'SimpleLabelItem9
        '
        Me.SimpleLabelItem9.AllowHotTrack = False
        Me.SimpleLabelItem9.CustomizationFormText = "Maximum Order Brokerage"
        Me.SimpleLabelItem9.Location = New System.Drawing.Point(0, 98)
        Me.SimpleLabelItem9.Name = "layoutControlItem39"
        Me.SimpleLabelItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem9.Size = New System.Drawing.Size(208, 26)
        Me.SimpleLabelItem9.Text = "Minimum Cash Applicability"
        Me.SimpleLabelItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem9.TextSize = New System.Drawing.Size(104, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem3.CustomizationFormText = "layoutControlItem13"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(208, 0)
        Me.LayoutControlItem3.Name = "layoutControlItem13"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(533, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "Select Firms"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "layoutControlItem13"
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(208, 24)
        Me.SimpleLabelItem1.Text = "Firm Name"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(66, 16)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cboMinApplicability
        Me.LayoutControlItem10.CustomizationFormText = "layoutControlItem36"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(208, 98)
        Me.LayoutControlItem10.Name = "layoutControlItem36"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(179, 26)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'SimpleLabelItem10
        '
        Me.SimpleLabelItem10.AllowHotTrack = False
        Me.SimpleLabelItem10.CustomizationFormText = "Minimum Money Applicability"
        Me.SimpleLabelItem10.Location = New System.Drawing.Point(0, 124)
        Me.SimpleLabelItem10.Name = "layoutControlItem41"
        Me.SimpleLabelItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem10.Size = New System.Drawing.Size(208, 26)
        Me.SimpleLabelItem10.Text = "Maximum Order Brokerage Per"
        Me.SimpleLabelItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem10.TextSize = New System.Drawing.Size(98, 16)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.dtxtMaxOrderBrok
        Me.LayoutControlItem12.CustomizationFormText = "layoutControlItem45"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(208, 124)
        Me.LayoutControlItem12.Name = "layoutControlItem45"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(179, 26)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.ctxtFARMonthMini
        Me.LayoutControlItem13.CustomizationFormText = "layoutControlItem46"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(576, 124)
        Me.LayoutControlItem13.Name = "layoutControlItem46"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(165, 26)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'SimpleLabelItem11
        '
        Me.SimpleLabelItem11.AllowHotTrack = False
        Me.SimpleLabelItem11.CustomizationFormText = "Maximum Order Brokerage Per"
        Me.SimpleLabelItem11.Location = New System.Drawing.Point(387, 124)
        Me.SimpleLabelItem11.Name = "layoutControlItem44"
        Me.SimpleLabelItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem11.Size = New System.Drawing.Size(189, 26)
        Me.SimpleLabelItem11.Text = "Max Order cash brokerage Per"
        Me.SimpleLabelItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem11.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.ctxtBrokCode
        Me.LayoutControlItem15.CustomizationFormText = "layoutControlItem16"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(208, 24)
        Me.LayoutControlItem15.Name = "layoutControlItem16"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(533, 26)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'SimpleLabelItem12
        '
        Me.SimpleLabelItem12.AllowHotTrack = False
        Me.SimpleLabelItem12.CustomizationFormText = "Firm Brokerage Slab Code"
        Me.SimpleLabelItem12.Location = New System.Drawing.Point(387, 98)
        Me.SimpleLabelItem12.Name = "layoutControlItem18"
        Me.SimpleLabelItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem12.Size = New System.Drawing.Size(189, 26)
        Me.SimpleLabelItem12.Text = "Minimum Order Percentage"
        Me.SimpleLabelItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem12.TextSize = New System.Drawing.Size(84, 16)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtMinOrderPer
        Me.LayoutControlItem8.Location = New System.Drawing.Point(576, 98)
        Me.LayoutControlItem8.Name = "layoutControlItem28"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(165, 26)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ctxtFOMaxBrok
        Me.LayoutControlItem14.Location = New System.Drawing.Point(208, 150)
        Me.LayoutControlItem14.Name = "layoutControlItem42"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(179, 24)
        Me.LayoutControlItem14.Text = "FO. Max Brokerage"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkSetAsDefault
        Me.LayoutControlItem2.Location = New System.Drawing.Point(387, 150)
        Me.LayoutControlItem2.Name = "layoutControlItem5"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(189, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'SimpleLabelItem13
        '
        Me.SimpleLabelItem13.AllowHotTrack = False
        Me.SimpleLabelItem13.Location = New System.Drawing.Point(0, 150)
        Me.SimpleLabelItem13.Name = "layoutControlItem40"
        Me.SimpleLabelItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem13.Size = New System.Drawing.Size(208, 24)
        Me.SimpleLabelItem13.Text = "Flat rate maximum brokerage payable"
        Me.SimpleLabelItem13.TextSize = New System.Drawing.Size(173, 16)
        '
        'SimpleLabelItem14
        '
        Me.SimpleLabelItem14.AllowHotTrack = False
        Me.SimpleLabelItem14.CustomizationFormText = "Minimum Total Cash Brokerage"
        Me.SimpleLabelItem14.Location = New System.Drawing.Point(0, 175)
        Me.SimpleLabelItem14.Name = "layoutControlItem37"
        Me.SimpleLabelItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem14.Size = New System.Drawing.Size(208, 28)
        Me.SimpleLabelItem14.Text = "Minimum total cash brokerage"
        Me.SimpleLabelItem14.TextSize = New System.Drawing.Size(173, 16)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.ctxtMintotalcashbrok
        Me.LayoutControlItem16.CustomizationFormText = "FO. Max Brokerage"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(208, 175)
        Me.LayoutControlItem16.Name = "layoutControlItem38"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(179, 28)
        Me.LayoutControlItem16.Text = "FO. Max Brokerage"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(576, 150)
        Me.EmptySpaceItem2.Name = "emptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(165, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.ctxttotbrokleg2
        Me.LayoutControlItem19.Location = New System.Drawing.Point(208, 203)
        Me.LayoutControlItem19.Name = "layoutControlItem30"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(179, 24)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ctxtlotwisebrok
        Me.LayoutControlItem20.Location = New System.Drawing.Point(208, 227)
        Me.LayoutControlItem20.Name = "layoutControlItem17"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(179, 24)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextVisible = False
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.ctxtmaxordbroleg2
        Me.LayoutControlItem24.Location = New System.Drawing.Point(576, 175)
        Me.LayoutControlItem24.MaxSize = New System.Drawing.Size(0, 28)
        Me.LayoutControlItem24.MinSize = New System.Drawing.Size(54, 28)
        Me.LayoutControlItem24.Name = "layoutControlItem21"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(165, 28)
        Me.LayoutControlItem24.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.ctxtopenbrok
        Me.LayoutControlItem25.Location = New System.Drawing.Point(576, 203)
        Me.LayoutControlItem25.Name = "layoutControlItem15"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(165, 24)
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(387, 227)
        Me.EmptySpaceItem1.Name = "emptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(354, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem16
        '
        Me.SimpleLabelItem16.AllowHotTrack = False
        Me.SimpleLabelItem16.Location = New System.Drawing.Point(0, 227)
        Me.SimpleLabelItem16.Name = "layoutControlItem4"
        Me.SimpleLabelItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem16.Size = New System.Drawing.Size(208, 24)
        Me.SimpleLabelItem16.Text = "Lot wise Minimum Brokerage"
        Me.SimpleLabelItem16.TextSize = New System.Drawing.Size(173, 16)
        '
        'SimpleLabelItem15
        '
        Me.SimpleLabelItem15.AllowHotTrack = False
        Me.SimpleLabelItem15.Location = New System.Drawing.Point(0, 203)
        Me.SimpleLabelItem15.Name = "layoutControlItem3"
        Me.SimpleLabelItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem15.Size = New System.Drawing.Size(208, 24)
        Me.SimpleLabelItem15.Text = "Total Brokerage for leg-2"
        Me.SimpleLabelItem15.TextSize = New System.Drawing.Size(173, 16)
        '
        'SimpleLabelItem17
        '
        Me.SimpleLabelItem17.AllowHotTrack = False
        Me.SimpleLabelItem17.Location = New System.Drawing.Point(387, 175)
        Me.SimpleLabelItem17.Name = "layoutControlItem25"
        Me.SimpleLabelItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem17.Size = New System.Drawing.Size(189, 28)
        Me.SimpleLabelItem17.Text = "Max Order Brokerage Leg -2"
        Me.SimpleLabelItem17.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem17.TextSize = New System.Drawing.Size(117, 16)
        '
        'SimpleLabelItem18
        '
        Me.SimpleLabelItem18.AllowHotTrack = False
        Me.SimpleLabelItem18.Location = New System.Drawing.Point(387, 203)
        Me.SimpleLabelItem18.Name = "layoutControlItem43"
        Me.SimpleLabelItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 2, 3, 3)
        Me.SimpleLabelItem18.Size = New System.Drawing.Size(189, 24)
        Me.SimpleLabelItem18.Text = "Min Order Brokerage Leg -2"
        Me.SimpleLabelItem18.TextSize = New System.Drawing.Size(173, 16)
        '
        'grConJobbbrokslab
        '
        Me.grConJobbbrokslab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConJobbbrokslab.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConJobbbrokslab.Location = New System.Drawing.Point(2, 426)
        Me.grConJobbbrokslab.MainView = Me.grVwJobbbrokslab
        Me.grConJobbbrokslab.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConJobbbrokslab.Name = "grConJobbbrokslab"
        Me.grConJobbbrokslab.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reptxteditstartend, Me.reptxteditbrok, Me.repcmbedit})
        Me.grConJobbbrokslab.Size = New System.Drawing.Size(867, 139)
        Me.grConJobbbrokslab.TabIndex = 22
        Me.grConJobbbrokslab.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwJobbbrokslab})
        '
        'grVwJobbbrokslab
        '
        Me.grVwJobbbrokslab.ColumnPanelRowHeight = 31
        Me.grVwJobbbrokslab.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColStart, Me.colEnd, Me.ColBrokerage, Me.colBrokRs, Me.ColDsquare, Me.ColDSquareRs, Me.ColVSquare, Me.ColVSquareRs, Me.ColOpenPosition, Me.colOpenPosRs, Me.colRowId, Me.ColCcmRowId})
        Me.grVwJobbbrokslab.GridControl = Me.grConJobbbrokslab
        Me.grVwJobbbrokslab.Name = "grVwJobbbrokslab"
        Me.grVwJobbbrokslab.OptionsView.ShowGroupPanel = False
        Me.grVwJobbbrokslab.ViewCaptionHeight = 39
        '
        'ColStart
        '
        Me.ColStart.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColStart.AppearanceCell.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColStart.AppearanceHeader.Options.UseFont = True
        Me.ColStart.AppearanceHeader.Options.UseTextOptions = True
        Me.ColStart.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColStart.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ColStart.Caption = "Lotwise Brok Range"
        Me.ColStart.ColumnEdit = Me.reptxteditstartend
        Me.ColStart.FieldName = "SLOTWISEBROK"
        Me.ColStart.Name = "ColStart"
        Me.ColStart.OptionsColumn.AllowEdit = False
        Me.ColStart.Visible = True
        Me.ColStart.VisibleIndex = 0
        Me.ColStart.Width = 90
        '
        'reptxteditstartend
        '
        Me.reptxteditstartend.AutoHeight = False
        Me.reptxteditstartend.Mask.EditMask = "c2"
        Me.reptxteditstartend.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.reptxteditstartend.Mask.UseMaskAsDisplayFormat = True
        Me.reptxteditstartend.Name = "reptxteditstartend"
        '
        'colEnd
        '
        Me.colEnd.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEnd.AppearanceCell.Options.UseFont = True
        Me.colEnd.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEnd.AppearanceHeader.Options.UseFont = True
        Me.colEnd.AppearanceHeader.Options.UseTextOptions = True
        Me.colEnd.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colEnd.Caption = "Slab Brok Range"
        Me.colEnd.ColumnEdit = Me.reptxteditstartend
        Me.colEnd.FieldName = "SSLABWISE"
        Me.colEnd.Name = "colEnd"
        Me.colEnd.Visible = True
        Me.colEnd.VisibleIndex = 1
        Me.colEnd.Width = 90
        '
        'ColBrokerage
        '
        Me.ColBrokerage.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColBrokerage.AppearanceCell.Options.UseFont = True
        Me.ColBrokerage.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColBrokerage.AppearanceHeader.Options.UseFont = True
        Me.ColBrokerage.AppearanceHeader.Options.UseTextOptions = True
        Me.ColBrokerage.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColBrokerage.Caption = "Brokerage"
        Me.ColBrokerage.ColumnEdit = Me.reptxteditbrok
        Me.ColBrokerage.FieldName = "SBROKERAGE"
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
        Me.colBrokRs.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colBrokRs.AppearanceCell.Options.UseFont = True
        Me.colBrokRs.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colBrokRs.AppearanceHeader.Options.UseFont = True
        Me.colBrokRs.AppearanceHeader.Options.UseTextOptions = True
        Me.colBrokRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBrokRs.Caption = "Select"
        Me.colBrokRs.ColumnEdit = Me.repcmbedit
        Me.colBrokRs.FieldName = "SBROKERAGERS"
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
        Me.repcmbedit.Items.AddRange(New Object() {"Rs", "%"})
        Me.repcmbedit.Name = "repcmbedit"
        Me.repcmbedit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'ColDsquare
        '
        Me.ColDsquare.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDsquare.AppearanceCell.Options.UseFont = True
        Me.ColDsquare.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDsquare.AppearanceHeader.Options.UseFont = True
        Me.ColDsquare.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDsquare.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDsquare.Caption = "Close Square"
        Me.ColDsquare.ColumnEdit = Me.reptxteditbrok
        Me.ColDsquare.FieldName = "SDSQUARE"
        Me.ColDsquare.Name = "ColDsquare"
        Me.ColDsquare.ToolTip = "Close Square In %"
        Me.ColDsquare.Visible = True
        Me.ColDsquare.VisibleIndex = 4
        Me.ColDsquare.Width = 93
        '
        'ColDSquareRs
        '
        Me.ColDSquareRs.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDSquareRs.AppearanceCell.Options.UseFont = True
        Me.ColDSquareRs.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDSquareRs.AppearanceHeader.Options.UseFont = True
        Me.ColDSquareRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDSquareRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDSquareRs.Caption = "Select"
        Me.ColDSquareRs.ColumnEdit = Me.repcmbedit
        Me.ColDSquareRs.FieldName = "SDSQUARERS"
        Me.ColDSquareRs.Name = "ColDSquareRs"
        Me.ColDSquareRs.ToolTip = "Close Square In %"
        Me.ColDSquareRs.Visible = True
        Me.ColDSquareRs.VisibleIndex = 5
        Me.ColDSquareRs.Width = 70
        '
        'ColVSquare
        '
        Me.ColVSquare.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColVSquare.AppearanceCell.Options.UseFont = True
        Me.ColVSquare.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColVSquare.AppearanceHeader.Options.UseFont = True
        Me.ColVSquare.AppearanceHeader.Options.UseTextOptions = True
        Me.ColVSquare.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColVSquare.Caption = "Expiry Square"
        Me.ColVSquare.ColumnEdit = Me.reptxteditbrok
        Me.ColVSquare.FieldName = "SVSQUARE"
        Me.ColVSquare.Name = "ColVSquare"
        Me.ColVSquare.ToolTip = "Close Square In %"
        Me.ColVSquare.Visible = True
        Me.ColVSquare.VisibleIndex = 6
        Me.ColVSquare.Width = 98
        '
        'ColVSquareRs
        '
        Me.ColVSquareRs.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColVSquareRs.AppearanceCell.Options.UseFont = True
        Me.ColVSquareRs.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColVSquareRs.AppearanceHeader.Options.UseFont = True
        Me.ColVSquareRs.AppearanceHeader.Options.UseTextOptions = True
        Me.ColVSquareRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColVSquareRs.Caption = "Select"
        Me.ColVSquareRs.ColumnEdit = Me.repcmbedit
        Me.ColVSquareRs.FieldName = "SVSQUARERS"
        Me.ColVSquareRs.Name = "ColVSquareRs"
        Me.ColVSquareRs.ToolTip = "Close Square In %"
        Me.ColVSquareRs.Visible = True
        Me.ColVSquareRs.VisibleIndex = 7
        Me.ColVSquareRs.Width = 70
        '
        'ColOpenPosition
        '
        Me.ColOpenPosition.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColOpenPosition.AppearanceCell.Options.UseFont = True
        Me.ColOpenPosition.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColOpenPosition.AppearanceHeader.Options.UseFont = True
        Me.ColOpenPosition.AppearanceHeader.Options.UseTextOptions = True
        Me.ColOpenPosition.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColOpenPosition.Caption = "Open Position"
        Me.ColOpenPosition.ColumnEdit = Me.reptxteditbrok
        Me.ColOpenPosition.FieldName = "NOPENPOSI"
        Me.ColOpenPosition.Name = "ColOpenPosition"
        Me.ColOpenPosition.ToolTip = "Close Square In %"
        Me.ColOpenPosition.Visible = True
        Me.ColOpenPosition.VisibleIndex = 8
        Me.ColOpenPosition.Width = 111
        '
        'colOpenPosRs
        '
        Me.colOpenPosRs.AppearanceCell.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colOpenPosRs.AppearanceCell.Options.UseFont = True
        Me.colOpenPosRs.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colOpenPosRs.AppearanceHeader.Options.UseFont = True
        Me.colOpenPosRs.AppearanceHeader.Options.UseTextOptions = True
        Me.colOpenPosRs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colOpenPosRs.Caption = "Select"
        Me.colOpenPosRs.ColumnEdit = Me.repcmbedit
        Me.colOpenPosRs.FieldName = "NOPENPOSIRS"
        Me.colOpenPosRs.Name = "colOpenPosRs"
        Me.colOpenPosRs.ToolTip = "Close Square In %"
        Me.colOpenPosRs.Visible = True
        Me.colOpenPosRs.VisibleIndex = 9
        Me.colOpenPosRs.Width = 70
        '
        'colRowId
        '
        Me.colRowId.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRowId.AppearanceHeader.Options.UseFont = True
        Me.colRowId.AppearanceHeader.Options.UseTextOptions = True
        Me.colRowId.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colRowId.Caption = "Row No"
        Me.colRowId.FieldName = "ROWNO"
        Me.colRowId.Name = "colRowId"
        '
        'ColCcmRowId
        '
        Me.ColCcmRowId.AppearanceHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColCcmRowId.AppearanceHeader.Options.UseFont = True
        Me.ColCcmRowId.AppearanceHeader.Options.UseTextOptions = True
        Me.ColCcmRowId.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColCcmRowId.Caption = "Row Id"
        Me.ColCcmRowId.FieldName = "CCMROWID"
        Me.ColCcmRowId.Name = "ColCcmRowId"
        '
        'frmDisplayJobBrok
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(871, 636)
        Me.IconOptions.Icon = CType(resources.GetObject("frmDisplayJobBrok.IconOptions.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "frmDisplayJobBrok"
        Me.Text = "Job Brokerageslab"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlNarration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlNarration.ResumeLayout(False)
        CType(Me.ctxtopenbrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtmaxordbroleg2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtlotwisebrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxttotbrokleg2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSetAsDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFOMaxBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMinOrderPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBrokCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFARMonthMini.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtMaxOrderBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConJobbbrokslab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwJobbbrokslab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxteditstartend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxteditbrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repcmbedit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
