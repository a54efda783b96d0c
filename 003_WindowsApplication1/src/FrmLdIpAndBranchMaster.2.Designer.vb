<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLdIpAndBranchMaster
    Inherits DevExpress.XtraEditors.XtraForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLdIpAndBranchMaster))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.grconipbranch = New DevExpress.XtraGrid.GridControl()
        Me.grvwipbranch = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CtxtBranchCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtipAddress = New DevExpress.XtraEditors.TextEdit()
        Me.grConFirm = New DevExpress.XtraGrid.GridControl()
        Me.grvwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblBranchCode = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblIpAddress = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgcollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grconipbranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwipbranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CtxtBranchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtipAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBranchCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblIpAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.Control.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.Control.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.ControlDisabled.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.ControlDisabled.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.grconipbranch)
        Me.LayoutControl1.Controls.Add(Me.CtxtBranchCode)
        Me.LayoutControl1.Controls.Add(Me.ctxtipAddress)
        Me.LayoutControl1.Controls.Add(Me.grConFirm)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Padding = New System.Windows.Forms.Padding(10)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(563, 279)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'grconipbranch
        '
        Me.grconipbranch.Location = New System.Drawing.Point(216, 96)
        Me.grconipbranch.MainView = Me.grvwipbranch
        Me.grconipbranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconipbranch.Name = "grconipbranch"
        Me.grconipbranch.Size = New System.Drawing.Size(338, 174)
        Me.grconipbranch.TabIndex = 4
        Me.grconipbranch.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwipbranch})
        '
        'grvwipbranch
        '
        Me.grvwipbranch.GridControl = Me.grconipbranch
        Me.grvwipbranch.Name = "grvwipbranch"
        Me.grvwipbranch.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwipbranch.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwipbranch.OptionsBehavior.Editable = False
        Me.grvwipbranch.OptionsBehavior.ReadOnly = True
        Me.grvwipbranch.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvwipbranch.OptionsView.ShowGroupPanel = False
        '
        'CtxtBranchCode
        '
        Me.CtxtBranchCode.Location = New System.Drawing.Point(108, 9)
        Me.CtxtBranchCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CtxtBranchCode.Name = "CtxtBranchCode"
        Me.CtxtBranchCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtxtBranchCode.Properties.Appearance.Options.UseFont = True
        Me.CtxtBranchCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CtxtBranchCode.Properties.Tag = "!@#$%^&*()+\/.~<>?':;,{}[]" & Global.Microsoft.VisualBasic.ChrW(34)
        Me.CtxtBranchCode.Size = New System.Drawing.Size(271, 24)
        Me.CtxtBranchCode.StyleController = Me.stccTextController
        Me.CtxtBranchCode.TabIndex = 0
        '
        'ctxtipAddress
        '
        Me.ctxtipAddress.Location = New System.Drawing.Point(107, 37)
        Me.ctxtipAddress.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtipAddress.Name = "ctxtipAddress"
        Me.ctxtipAddress.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtipAddress.Properties.Appearance.Options.UseFont = True
        Me.ctxtipAddress.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtipAddress.Properties.Tag = "!@#$%^&*()+\/~<>?':;,{}[]""abcdefghijklmnopqrstuvwxyz"
        Me.ctxtipAddress.Size = New System.Drawing.Size(272, 24)
        Me.ctxtipAddress.StyleController = Me.stccTextController
        Me.ctxtipAddress.TabIndex = 0
        '
        'grConFirm
        '
        Me.grConFirm.Location = New System.Drawing.Point(9, 96)
        Me.grConFirm.MainView = Me.grvwFirmDetails
        Me.grConFirm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grConFirm.Name = "grConFirm"
        Me.grConFirm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit2})
        Me.grConFirm.Size = New System.Drawing.Size(203, 174)
        Me.grConFirm.TabIndex = 1
        Me.grConFirm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFirmDetails})
        '
        'grvwFirmDetails
        '
        Me.grvwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.grvwFirmDetails.GridControl = Me.grConFirm
        Me.grvwFirmDetails.Name = "grvwFirmDetails"
        Me.grvwFirmDetails.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwFirmDetails.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwFirmDetails.OptionsBehavior.Editable = False
        Me.grvwFirmDetails.OptionsDetail.AutoZoomDetail = True
        Me.grvwFirmDetails.OptionsView.ColumnAutoWidth = False
        Me.grvwFirmDetails.OptionsView.ShowAutoFilterRow = True
        Me.grvwFirmDetails.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Sel"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.FieldName = "SEL"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 50
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Firm Number"
        Me.GridColumn2.FieldName = "CFIRMNUMBER"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 100
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "CSEL"
        Me.GridColumn3.FieldName = "CSEL"
        Me.GridColumn3.Name = "GridColumn3"
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Caption = "Check"
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(563, 279)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(384, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(175, 66)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblBranchCode, Me.lblIpAddress})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(384, 66)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'lblBranchCode
        '
        Me.lblBranchCode.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBranchCode.AppearanceItemCaption.Options.UseFont = True
        Me.lblBranchCode.Control = Me.CtxtBranchCode
        Me.lblBranchCode.CustomizationFormText = "Branch Code"
        Me.lblBranchCode.Location = New System.Drawing.Point(0, 0)
        Me.lblBranchCode.Name = "lblBranchCode"
        Me.lblBranchCode.Size = New System.Drawing.Size(374, 28)
        Me.lblBranchCode.Text = "Branch Code"
        Me.lblBranchCode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblBranchCode.TextSize = New System.Drawing.Size(84, 18)
        Me.lblBranchCode.TextToControlDistance = 15
        '
        'lblIpAddress
        '
        Me.lblIpAddress.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIpAddress.AppearanceItemCaption.Options.UseFont = True
        Me.lblIpAddress.Control = Me.ctxtipAddress
        Me.lblIpAddress.CustomizationFormText = "IP Address"
        Me.lblIpAddress.Location = New System.Drawing.Point(0, 28)
        Me.lblIpAddress.Name = "lblIpAddress"
        Me.lblIpAddress.Size = New System.Drawing.Size(374, 28)
        Me.lblIpAddress.Text = "IP Address"
        Me.lblIpAddress.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblIpAddress.TextSize = New System.Drawing.Size(68, 18)
        Me.lblIpAddress.TextToControlDistance = 30
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 66)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(559, 209)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup3"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.grConFirm
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(149, 46)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(207, 199)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = Global.Microsoft.VisualBasic.ChrW(8207) & "Firm Details"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(145, 18)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.grconipbranch
        Me.LayoutControlItem2.CustomizationFormText = "IP And Branch Details"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(207, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(342, 199)
        Me.LayoutControlItem2.Text = "IP And Branch Details"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(145, 18)
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 0
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Custom 3"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.Text = "Custom 3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(563, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 308)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(563, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 279)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(563, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 279)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "viewonweb_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "cancel_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("print_16x16.png", "images/print/print_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/print/print_16x16.png"), 7)
        Me.ImageCollectionNew.Images.SetKeyName(7, "print_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(8, "sendxls_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 9)
        Me.ImageCollectionNew.Images.SetKeyName(9, "refresh_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("publish_16x16.png", "images/miscellaneous/publish_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/miscellaneous/publish_16x16.png"), 10)
        Me.ImageCollectionNew.Images.SetKeyName(10, "publish_16x16.png")
        '
        'imgcollection
        '
        Me.imgcollection.ImageStream = CType(resources.GetObject("imgcollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgcollection.Images.SetKeyName(0, "ADD.png")
        Me.imgcollection.Images.SetKeyName(1, "EDIT.png")
        Me.imgcollection.Images.SetKeyName(2, "DELETE.png")
        Me.imgcollection.Images.SetKeyName(3, "SAVE.png")
        Me.imgcollection.Images.SetKeyName(4, "SEARCH.png")
        Me.imgcollection.Images.SetKeyName(5, "LD_Browse.png")
        Me.imgcollection.Images.SetKeyName(6, "NEW EXIT 24-1.png")
        Me.imgcollection.Images.SetKeyName(7, "PRINTER.png")
        Me.imgcollection.Images.SetKeyName(8, "LD_EXCEL.png")
        Me.imgcollection.Images.SetKeyName(9, "REFRESH.png")
        Me.imgcollection.Images.SetKeyName(10, "Browse_Small.png")
        '
        'FrmLdIpAndBranchMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(563, 308)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmLdIpAndBranchMaster"
        Me.Text = "Ctcl Ip And Branch Master"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grconipbranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwipbranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CtxtBranchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtipAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBranchCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblIpAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents CtxtBranchCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtipAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblIpAddress As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents grconipbranch As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwipbranch As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grConFirm As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents imgcollection As DevExpress.Utils.ImageCollection
    Friend WithEvents lblBranchCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
End Class
