Partial Class FrmLDAMLMasterProfile
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLDAMLMasterProfile))
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.grConAMLMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwAMLMAster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grConFirm = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirm = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cTxtTotalPaymets = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTotalReceipt = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTillDateTotal = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTotalDelivery = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTotalJobbing = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAMCProfileCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtDailyTotal = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtDailyDelivery = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtDailyJobbing = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtDailyPayment = New DevExpress.XtraEditors.TextEdit()
        Me.CmbFirmNumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.cTxtDailyReceipt = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grConAMLMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAMLMAster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTotalPaymets.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTotalReceipt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTillDateTotal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTotalDelivery.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTotalJobbing.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAMCProfileCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDailyTotal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDailyDelivery.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDailyJobbing.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDailyPayment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbFirmNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDailyReceipt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout
        '
        'LDBarManager
        '
        Me.LDBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.LDBarManager.DockControls.Add(Me.barDockControlTop)
        Me.LDBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.LDBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.LDBarManager.DockControls.Add(Me.barDockControlRight)
        Me.LDBarManager.Form = Me
        Me.LDBarManager.HideBarsWhenMerging = false
        Me.LDBarManager.Images = Me.ImageCollectionNew
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = true
        Me.Bar1.BarName = ChrW(18)
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = false
        Me.Bar1.OptionsBar.DisableClose = true
        Me.Bar1.OptionsBar.DisableCustomization = true
        Me.Bar1.OptionsBar.DrawDragBorder = false
        Me.Bar1.OptionsBar.MultiLine = true
        Me.Bar1.OptionsBar.RotateWhenVertical = false
        Me.Bar1.OptionsBar.UseWholeRow = true
        Me.Bar1.Text = ChrW(18)
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = false
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.LDBarManager
        Me.barDockControlTop.Size = New System.Drawing.Size(910, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = false
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 526)
        Me.barDockControlBottom.Manager = Me.LDBarManager
        Me.barDockControlBottom.Size = New System.Drawing.Size(910, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = false
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.LDBarManager
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 497)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = false
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(910, 29)
        Me.barDockControlRight.Manager = Me.LDBarManager
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 497)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"),DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "Save.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Exit.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Refresh.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "Add_New.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "Edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "Delete.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "NewCancelBackEnd.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "Print.png")
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"),DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "Print_16_16")
        Me.ImageCollection.Images.SetKeyName(1, "Print2-16.png")
        Me.ImageCollection.Images.SetKeyName(2, "Save_16_16.png")
        Me.ImageCollection.Images.SetKeyName(3, "Cancel_16_16.png")
        Me.ImageCollection.Images.SetKeyName(4, "Clockwise.png")
        Me.ImageCollection.Images.SetKeyName(5, "Exit_16_16.png")
        Me.ImageCollection.Images.SetKeyName(6, "Email_16_16.png")
        Me.ImageCollection.Images.SetKeyName(7, "Delete_16_16.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.grConAMLMaster)
        Me.LayoutControl1.Controls.Add(Me.grConFirm)
        Me.LayoutControl1.Controls.Add(Me.cTxtTotalPaymets)
        Me.LayoutControl1.Controls.Add(Me.cTxtTotalReceipt)
        Me.LayoutControl1.Controls.Add(Me.cTxtTillDateTotal)
        Me.LayoutControl1.Controls.Add(Me.cTxtTotalDelivery)
        Me.LayoutControl1.Controls.Add(Me.cTxtTotalJobbing)
        Me.LayoutControl1.Controls.Add(Me.cTxtAMCProfileCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtDailyTotal)
        Me.LayoutControl1.Controls.Add(Me.cTxtDailyDelivery)
        Me.LayoutControl1.Controls.Add(Me.cTxtDailyJobbing)
        Me.LayoutControl1.Controls.Add(Me.cTxtDailyPayment)
        Me.LayoutControl1.Controls.Add(Me.CmbFirmNumber)
        Me.LayoutControl1.Controls.Add(Me.cTxtDailyReceipt)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(693, 183, 250, 350))
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(910, 497)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'grConAMLMaster
        '
        '
        'grConAMLMaster.EmbeddedNavigator
        '
        Me.grConAMLMaster.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAMLMaster.Location = New System.Drawing.Point(2, 324)
        Me.grConAMLMaster.MainView = Me.grVwAMLMAster
        Me.grConAMLMaster.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAMLMaster.MenuManager = Me.LDBarManager
        Me.grConAMLMaster.Name = "grConAMLMaster"
        Me.grConAMLMaster.Size = New System.Drawing.Size(906, 171)
        Me.grConAMLMaster.TabIndex = 34
        Me.grConAMLMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAMLMAster})
        '
        'grVwAMLMAster
        '
        Me.grVwAMLMAster.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.grVwAMLMAster.Appearance.HeaderPanel.Options.UseFont = true
        Me.grVwAMLMAster.ColumnPanelRowHeight = 24
        Me.grVwAMLMAster.DetailHeight = 284
        Me.grVwAMLMAster.GridControl = Me.grConAMLMaster
        Me.grVwAMLMAster.Name = "grVwAMLMAster"
        Me.grVwAMLMAster.OptionsBehavior.Editable = false
        Me.grVwAMLMAster.OptionsView.ShowAutoFilterRow = true
        Me.grVwAMLMAster.OptionsView.ShowFooter = true
        Me.grVwAMLMAster.OptionsView.ShowGroupPanel = false
        '
        'grConFirm
        '
        '
        'grConFirm.EmbeddedNavigator
        '
        Me.grConFirm.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirm.Location = New System.Drawing.Point(636, 79)
        Me.grConFirm.MainView = Me.grVwFirm
        Me.grConFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirm.MenuManager = Me.LDBarManager
        Me.grConFirm.Name = "grConFirm"
        Me.grConFirm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConFirm.Size = New System.Drawing.Size(257, 86)
        Me.grConFirm.TabIndex = 33
        Me.grConFirm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirm})
        '
        'grVwFirm
        '
        Me.grVwFirm.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.grVwFirm.DetailHeight = 284
        Me.grVwFirm.GridControl = Me.grConFirm
        Me.grVwFirm.Name = "grVwFirm"
        Me.grVwFirm.OptionsBehavior.Editable = false
        Me.grVwFirm.OptionsView.ShowAutoFilterRow = true
        Me.grVwFirm.OptionsView.ShowGroupPanel = false
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn1.AppearanceCell.Options.UseFont = true
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn1.AppearanceHeader.Options.UseFont = true
        Me.GridColumn1.Caption = "Checked"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.FieldName = "Checked"
        Me.GridColumn1.MinWidth = 17
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = true
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 64
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = false
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn2.AppearanceCell.Options.UseFont = true
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn2.AppearanceHeader.Options.UseFont = true
        Me.GridColumn2.Caption = "Name"
        Me.GridColumn2.FieldName = "Name"
        Me.GridColumn2.MinWidth = 17
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = true
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 64
        '
        'cTxtTotalPaymets
        '
        Me.cTxtTotalPaymets.Location = New System.Drawing.Point(463, 276)
        Me.cTxtTotalPaymets.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtTotalPaymets.MenuManager = Me.LDBarManager
        Me.cTxtTotalPaymets.Name = "cTxtTotalPaymets"
        Me.cTxtTotalPaymets.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTotalPaymets.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalPaymets.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalPaymets.Properties.Appearance.Options.UseBackColor = true
        Me.cTxtTotalPaymets.Properties.Appearance.Options.UseFont = true
        Me.cTxtTotalPaymets.Properties.Appearance.Options.UseForeColor = true
        Me.cTxtTotalPaymets.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTotalPaymets.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalPaymets.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalPaymets.Properties.AppearanceDisabled.Options.UseBackColor = true
        Me.cTxtTotalPaymets.Properties.AppearanceDisabled.Options.UseFont = true
        Me.cTxtTotalPaymets.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.cTxtTotalPaymets.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTotalPaymets.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalPaymets.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalPaymets.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.cTxtTotalPaymets.Properties.AppearanceFocused.Options.UseFont = true
        Me.cTxtTotalPaymets.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.cTxtTotalPaymets.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTotalPaymets.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalPaymets.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalPaymets.Properties.AppearanceReadOnly.Options.UseBackColor = true
        Me.cTxtTotalPaymets.Properties.AppearanceReadOnly.Options.UseFont = true
        Me.cTxtTotalPaymets.Properties.AppearanceReadOnly.Options.UseForeColor = true
        Me.cTxtTotalPaymets.Properties.Mask.EditMask = "n0"
        Me.cTxtTotalPaymets.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.cTxtTotalPaymets.Properties.Mask.UseMaskAsDisplayFormat = true
        Me.cTxtTotalPaymets.Properties.Tag = "MS"
        Me.cTxtTotalPaymets.Size = New System.Drawing.Size(150, 20)
        Me.cTxtTotalPaymets.StyleController = Me.LayoutControl1
        Me.cTxtTotalPaymets.TabIndex = 22
        '
        'cTxtTotalReceipt
        '
        Me.cTxtTotalReceipt.Location = New System.Drawing.Point(467, 209)
        Me.cTxtTotalReceipt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtTotalReceipt.MenuManager = Me.LDBarManager
        Me.cTxtTotalReceipt.Name = "cTxtTotalReceipt"
        Me.cTxtTotalReceipt.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTotalReceipt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalReceipt.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalReceipt.Properties.Appearance.Options.UseBackColor = true
        Me.cTxtTotalReceipt.Properties.Appearance.Options.UseFont = true
        Me.cTxtTotalReceipt.Properties.Appearance.Options.UseForeColor = true
        Me.cTxtTotalReceipt.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTotalReceipt.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalReceipt.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalReceipt.Properties.AppearanceDisabled.Options.UseBackColor = true
        Me.cTxtTotalReceipt.Properties.AppearanceDisabled.Options.UseFont = true
        Me.cTxtTotalReceipt.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.cTxtTotalReceipt.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTotalReceipt.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalReceipt.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalReceipt.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.cTxtTotalReceipt.Properties.AppearanceFocused.Options.UseFont = true
        Me.cTxtTotalReceipt.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.cTxtTotalReceipt.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTotalReceipt.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalReceipt.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalReceipt.Properties.AppearanceReadOnly.Options.UseBackColor = true
        Me.cTxtTotalReceipt.Properties.AppearanceReadOnly.Options.UseFont = true
        Me.cTxtTotalReceipt.Properties.AppearanceReadOnly.Options.UseForeColor = true
        Me.cTxtTotalReceipt.Properties.Mask.EditMask = "n0"
        Me.cTxtTotalReceipt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.cTxtTotalReceipt.Properties.Mask.UseMaskAsDisplayFormat = true
        Me.cTxtTotalReceipt.Properties.Tag = "MS"
        Me.cTxtTotalReceipt.Size = New System.Drawing.Size(148, 20)
        Me.cTxtTotalReceipt.StyleController = Me.LayoutControl1
        Me.cTxtTotalReceipt.TabIndex = 21
        '
        'cTxtTillDateTotal
        '
        Me.cTxtTillDateTotal.Location = New System.Drawing.Point(468, 136)
        Me.cTxtTillDateTotal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtTillDateTotal.MenuManager = Me.LDBarManager
        Me.cTxtTillDateTotal.Name = "cTxtTillDateTotal"
        Me.cTxtTillDateTotal.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTillDateTotal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTillDateTotal.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTillDateTotal.Properties.Appearance.Options.UseBackColor = true
        Me.cTxtTillDateTotal.Properties.Appearance.Options.UseFont = true
        Me.cTxtTillDateTotal.Properties.Appearance.Options.UseForeColor = true
        Me.cTxtTillDateTotal.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTillDateTotal.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTillDateTotal.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTillDateTotal.Properties.AppearanceDisabled.Options.UseBackColor = true
        Me.cTxtTillDateTotal.Properties.AppearanceDisabled.Options.UseFont = true
        Me.cTxtTillDateTotal.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.cTxtTillDateTotal.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTillDateTotal.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTillDateTotal.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTillDateTotal.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.cTxtTillDateTotal.Properties.AppearanceFocused.Options.UseFont = true
        Me.cTxtTillDateTotal.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.cTxtTillDateTotal.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTillDateTotal.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTillDateTotal.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTillDateTotal.Properties.AppearanceReadOnly.Options.UseBackColor = true
        Me.cTxtTillDateTotal.Properties.AppearanceReadOnly.Options.UseFont = true
        Me.cTxtTillDateTotal.Properties.AppearanceReadOnly.Options.UseForeColor = true
        Me.cTxtTillDateTotal.Properties.MaxLength = 3
        Me.cTxtTillDateTotal.Properties.Tag = "MS"
        Me.cTxtTillDateTotal.Size = New System.Drawing.Size(149, 20)
        Me.cTxtTillDateTotal.StyleController = Me.LayoutControl1
        Me.cTxtTillDateTotal.TabIndex = 20
        '
        'cTxtTotalDelivery
        '
        Me.cTxtTotalDelivery.Location = New System.Drawing.Point(468, 112)
        Me.cTxtTotalDelivery.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtTotalDelivery.MenuManager = Me.LDBarManager
        Me.cTxtTotalDelivery.Name = "cTxtTotalDelivery"
        Me.cTxtTotalDelivery.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTotalDelivery.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalDelivery.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalDelivery.Properties.Appearance.Options.UseBackColor = true
        Me.cTxtTotalDelivery.Properties.Appearance.Options.UseFont = true
        Me.cTxtTotalDelivery.Properties.Appearance.Options.UseForeColor = true
        Me.cTxtTotalDelivery.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTotalDelivery.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalDelivery.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalDelivery.Properties.AppearanceDisabled.Options.UseBackColor = true
        Me.cTxtTotalDelivery.Properties.AppearanceDisabled.Options.UseFont = true
        Me.cTxtTotalDelivery.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.cTxtTotalDelivery.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTotalDelivery.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalDelivery.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalDelivery.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.cTxtTotalDelivery.Properties.AppearanceFocused.Options.UseFont = true
        Me.cTxtTotalDelivery.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.cTxtTotalDelivery.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTotalDelivery.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalDelivery.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalDelivery.Properties.AppearanceReadOnly.Options.UseBackColor = true
        Me.cTxtTotalDelivery.Properties.AppearanceReadOnly.Options.UseFont = true
        Me.cTxtTotalDelivery.Properties.AppearanceReadOnly.Options.UseForeColor = true
        Me.cTxtTotalDelivery.Properties.MaxLength = 3
        Me.cTxtTotalDelivery.Properties.Tag = "MS"
        Me.cTxtTotalDelivery.Size = New System.Drawing.Size(149, 20)
        Me.cTxtTotalDelivery.StyleController = Me.LayoutControl1
        Me.cTxtTotalDelivery.TabIndex = 19
        '
        'cTxtTotalJobbing
        '
        Me.cTxtTotalJobbing.Location = New System.Drawing.Point(468, 88)
        Me.cTxtTotalJobbing.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtTotalJobbing.MenuManager = Me.LDBarManager
        Me.cTxtTotalJobbing.Name = "cTxtTotalJobbing"
        Me.cTxtTotalJobbing.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTotalJobbing.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalJobbing.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalJobbing.Properties.Appearance.Options.UseBackColor = true
        Me.cTxtTotalJobbing.Properties.Appearance.Options.UseFont = true
        Me.cTxtTotalJobbing.Properties.Appearance.Options.UseForeColor = true
        Me.cTxtTotalJobbing.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTotalJobbing.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalJobbing.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalJobbing.Properties.AppearanceDisabled.Options.UseBackColor = true
        Me.cTxtTotalJobbing.Properties.AppearanceDisabled.Options.UseFont = true
        Me.cTxtTotalJobbing.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.cTxtTotalJobbing.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTotalJobbing.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalJobbing.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalJobbing.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.cTxtTotalJobbing.Properties.AppearanceFocused.Options.UseFont = true
        Me.cTxtTotalJobbing.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.cTxtTotalJobbing.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTotalJobbing.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtTotalJobbing.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalJobbing.Properties.AppearanceReadOnly.Options.UseBackColor = true
        Me.cTxtTotalJobbing.Properties.AppearanceReadOnly.Options.UseFont = true
        Me.cTxtTotalJobbing.Properties.AppearanceReadOnly.Options.UseForeColor = true
        Me.cTxtTotalJobbing.Properties.MaxLength = 3
        Me.cTxtTotalJobbing.Properties.Tag = "MS"
        Me.cTxtTotalJobbing.Size = New System.Drawing.Size(149, 20)
        Me.cTxtTotalJobbing.StyleController = Me.LayoutControl1
        Me.cTxtTotalJobbing.TabIndex = 18
        '
        'cTxtAMCProfileCode
        '
        Me.cTxtAMCProfileCode.Location = New System.Drawing.Point(468, 33)
        Me.cTxtAMCProfileCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtAMCProfileCode.MenuManager = Me.LDBarManager
        Me.cTxtAMCProfileCode.Name = "cTxtAMCProfileCode"
        Me.cTxtAMCProfileCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAMCProfileCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtAMCProfileCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAMCProfileCode.Properties.Appearance.Options.UseBackColor = true
        Me.cTxtAMCProfileCode.Properties.Appearance.Options.UseFont = true
        Me.cTxtAMCProfileCode.Properties.Appearance.Options.UseForeColor = true
        Me.cTxtAMCProfileCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAMCProfileCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtAMCProfileCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAMCProfileCode.Properties.AppearanceDisabled.Options.UseBackColor = true
        Me.cTxtAMCProfileCode.Properties.AppearanceDisabled.Options.UseFont = true
        Me.cTxtAMCProfileCode.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.cTxtAMCProfileCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAMCProfileCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtAMCProfileCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAMCProfileCode.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.cTxtAMCProfileCode.Properties.AppearanceFocused.Options.UseFont = true
        Me.cTxtAMCProfileCode.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.cTxtAMCProfileCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAMCProfileCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtAMCProfileCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAMCProfileCode.Properties.AppearanceReadOnly.Options.UseBackColor = true
        Me.cTxtAMCProfileCode.Properties.AppearanceReadOnly.Options.UseFont = true
        Me.cTxtAMCProfileCode.Properties.AppearanceReadOnly.Options.UseForeColor = true
        Me.cTxtAMCProfileCode.Properties.MaxLength = 3
        Me.cTxtAMCProfileCode.Properties.Tag = "MS"
        Me.cTxtAMCProfileCode.Size = New System.Drawing.Size(155, 20)
        Me.cTxtAMCProfileCode.StyleController = Me.LayoutControl1
        Me.cTxtAMCProfileCode.TabIndex = 16
        '
        'cTxtDailyTotal
        '
        Me.cTxtDailyTotal.Location = New System.Drawing.Point(180, 136)
        Me.cTxtDailyTotal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtDailyTotal.MenuManager = Me.LDBarManager
        Me.cTxtDailyTotal.Name = "cTxtDailyTotal"
        Me.cTxtDailyTotal.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDailyTotal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyTotal.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyTotal.Properties.Appearance.Options.UseBackColor = true
        Me.cTxtDailyTotal.Properties.Appearance.Options.UseFont = true
        Me.cTxtDailyTotal.Properties.Appearance.Options.UseForeColor = true
        Me.cTxtDailyTotal.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDailyTotal.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyTotal.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyTotal.Properties.AppearanceDisabled.Options.UseBackColor = true
        Me.cTxtDailyTotal.Properties.AppearanceDisabled.Options.UseFont = true
        Me.cTxtDailyTotal.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.cTxtDailyTotal.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDailyTotal.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyTotal.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyTotal.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.cTxtDailyTotal.Properties.AppearanceFocused.Options.UseFont = true
        Me.cTxtDailyTotal.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.cTxtDailyTotal.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDailyTotal.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyTotal.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyTotal.Properties.AppearanceReadOnly.Options.UseBackColor = true
        Me.cTxtDailyTotal.Properties.AppearanceReadOnly.Options.UseFont = true
        Me.cTxtDailyTotal.Properties.AppearanceReadOnly.Options.UseForeColor = true
        Me.cTxtDailyTotal.Properties.MaxLength = 3
        Me.cTxtDailyTotal.Properties.Tag = "MS"
        Me.cTxtDailyTotal.Size = New System.Drawing.Size(130, 20)
        Me.cTxtDailyTotal.StyleController = Me.LayoutControl1
        Me.cTxtDailyTotal.TabIndex = 9
        '
        'cTxtDailyDelivery
        '
        Me.cTxtDailyDelivery.Location = New System.Drawing.Point(180, 112)
        Me.cTxtDailyDelivery.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtDailyDelivery.MenuManager = Me.LDBarManager
        Me.cTxtDailyDelivery.Name = "cTxtDailyDelivery"
        Me.cTxtDailyDelivery.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDailyDelivery.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyDelivery.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyDelivery.Properties.Appearance.Options.UseBackColor = true
        Me.cTxtDailyDelivery.Properties.Appearance.Options.UseFont = true
        Me.cTxtDailyDelivery.Properties.Appearance.Options.UseForeColor = true
        Me.cTxtDailyDelivery.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDailyDelivery.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyDelivery.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyDelivery.Properties.AppearanceDisabled.Options.UseBackColor = true
        Me.cTxtDailyDelivery.Properties.AppearanceDisabled.Options.UseFont = true
        Me.cTxtDailyDelivery.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.cTxtDailyDelivery.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDailyDelivery.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyDelivery.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyDelivery.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.cTxtDailyDelivery.Properties.AppearanceFocused.Options.UseFont = true
        Me.cTxtDailyDelivery.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.cTxtDailyDelivery.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDailyDelivery.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyDelivery.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyDelivery.Properties.AppearanceReadOnly.Options.UseBackColor = true
        Me.cTxtDailyDelivery.Properties.AppearanceReadOnly.Options.UseFont = true
        Me.cTxtDailyDelivery.Properties.AppearanceReadOnly.Options.UseForeColor = true
        Me.cTxtDailyDelivery.Properties.MaxLength = 3
        Me.cTxtDailyDelivery.Properties.Tag = "MS"
        Me.cTxtDailyDelivery.Size = New System.Drawing.Size(130, 20)
        Me.cTxtDailyDelivery.StyleController = Me.LayoutControl1
        Me.cTxtDailyDelivery.TabIndex = 8
        '
        'cTxtDailyJobbing
        '
        Me.cTxtDailyJobbing.Location = New System.Drawing.Point(180, 88)
        Me.cTxtDailyJobbing.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtDailyJobbing.MenuManager = Me.LDBarManager
        Me.cTxtDailyJobbing.Name = "cTxtDailyJobbing"
        Me.cTxtDailyJobbing.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDailyJobbing.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyJobbing.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyJobbing.Properties.Appearance.Options.UseBackColor = true
        Me.cTxtDailyJobbing.Properties.Appearance.Options.UseFont = true
        Me.cTxtDailyJobbing.Properties.Appearance.Options.UseForeColor = true
        Me.cTxtDailyJobbing.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDailyJobbing.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyJobbing.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyJobbing.Properties.AppearanceDisabled.Options.UseBackColor = true
        Me.cTxtDailyJobbing.Properties.AppearanceDisabled.Options.UseFont = true
        Me.cTxtDailyJobbing.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.cTxtDailyJobbing.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDailyJobbing.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyJobbing.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyJobbing.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.cTxtDailyJobbing.Properties.AppearanceFocused.Options.UseFont = true
        Me.cTxtDailyJobbing.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.cTxtDailyJobbing.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDailyJobbing.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyJobbing.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyJobbing.Properties.AppearanceReadOnly.Options.UseBackColor = true
        Me.cTxtDailyJobbing.Properties.AppearanceReadOnly.Options.UseFont = true
        Me.cTxtDailyJobbing.Properties.AppearanceReadOnly.Options.UseForeColor = true
        Me.cTxtDailyJobbing.Properties.MaxLength = 3
        Me.cTxtDailyJobbing.Properties.Tag = "MS"
        Me.cTxtDailyJobbing.Size = New System.Drawing.Size(130, 20)
        Me.cTxtDailyJobbing.StyleController = Me.LayoutControl1
        Me.cTxtDailyJobbing.TabIndex = 6
        '
        'cTxtDailyPayment
        '
        Me.cTxtDailyPayment.Location = New System.Drawing.Point(180, 276)
        Me.cTxtDailyPayment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtDailyPayment.MenuManager = Me.LDBarManager
        Me.cTxtDailyPayment.Name = "cTxtDailyPayment"
        Me.cTxtDailyPayment.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDailyPayment.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyPayment.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyPayment.Properties.Appearance.Options.UseBackColor = true
        Me.cTxtDailyPayment.Properties.Appearance.Options.UseFont = true
        Me.cTxtDailyPayment.Properties.Appearance.Options.UseForeColor = true
        Me.cTxtDailyPayment.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDailyPayment.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyPayment.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyPayment.Properties.AppearanceDisabled.Options.UseBackColor = true
        Me.cTxtDailyPayment.Properties.AppearanceDisabled.Options.UseFont = true
        Me.cTxtDailyPayment.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.cTxtDailyPayment.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDailyPayment.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyPayment.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyPayment.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.cTxtDailyPayment.Properties.AppearanceFocused.Options.UseFont = true
        Me.cTxtDailyPayment.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.cTxtDailyPayment.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDailyPayment.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyPayment.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyPayment.Properties.AppearanceReadOnly.Options.UseBackColor = true
        Me.cTxtDailyPayment.Properties.AppearanceReadOnly.Options.UseFont = true
        Me.cTxtDailyPayment.Properties.AppearanceReadOnly.Options.UseForeColor = true
        Me.cTxtDailyPayment.Properties.Mask.EditMask = "n0"
        Me.cTxtDailyPayment.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.cTxtDailyPayment.Properties.Mask.UseMaskAsDisplayFormat = true
        Me.cTxtDailyPayment.Properties.Tag = "MS"
        Me.cTxtDailyPayment.Size = New System.Drawing.Size(125, 20)
        Me.cTxtDailyPayment.StyleController = Me.LayoutControl1
        Me.cTxtDailyPayment.TabIndex = 4
        '
        'CmbFirmNumber
        '
        Me.CmbFirmNumber.Location = New System.Drawing.Point(179, 33)
        Me.CmbFirmNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbFirmNumber.MenuManager = Me.LDBarManager
        Me.CmbFirmNumber.Name = "CmbFirmNumber"
        Me.CmbFirmNumber.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CmbFirmNumber.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbFirmNumber.Properties.Appearance.Options.UseBackColor = true
        Me.CmbFirmNumber.Properties.Appearance.Options.UseFont = true
        Me.CmbFirmNumber.Properties.Appearance.Options.UseForeColor = true
        Me.CmbFirmNumber.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CmbFirmNumber.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseBackColor = true
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseFont = true
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.CmbFirmNumber.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CmbFirmNumber.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseBackColor = true
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseFont = true
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseForeColor = true
        Me.CmbFirmNumber.Properties.AppearanceFocused.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CmbFirmNumber.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseFont = true
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseBackColor = true
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseFont = true
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseForeColor = true
        Me.CmbFirmNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbFirmNumber.Size = New System.Drawing.Size(132, 20)
        Me.CmbFirmNumber.StyleController = Me.LayoutControl1
        Me.CmbFirmNumber.TabIndex = 32
        '
        'cTxtDailyReceipt
        '
        Me.cTxtDailyReceipt.Location = New System.Drawing.Point(180, 209)
        Me.cTxtDailyReceipt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtDailyReceipt.MenuManager = Me.LDBarManager
        Me.cTxtDailyReceipt.Name = "cTxtDailyReceipt"
        Me.cTxtDailyReceipt.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDailyReceipt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyReceipt.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyReceipt.Properties.Appearance.Options.UseBackColor = true
        Me.cTxtDailyReceipt.Properties.Appearance.Options.UseFont = true
        Me.cTxtDailyReceipt.Properties.Appearance.Options.UseForeColor = true
        Me.cTxtDailyReceipt.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDailyReceipt.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyReceipt.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyReceipt.Properties.AppearanceDisabled.Options.UseBackColor = true
        Me.cTxtDailyReceipt.Properties.AppearanceDisabled.Options.UseFont = true
        Me.cTxtDailyReceipt.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.cTxtDailyReceipt.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDailyReceipt.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyReceipt.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyReceipt.Properties.AppearanceFocused.Options.UseBackColor = true
        Me.cTxtDailyReceipt.Properties.AppearanceFocused.Options.UseFont = true
        Me.cTxtDailyReceipt.Properties.AppearanceFocused.Options.UseForeColor = true
        Me.cTxtDailyReceipt.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDailyReceipt.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cTxtDailyReceipt.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyReceipt.Properties.AppearanceReadOnly.Options.UseBackColor = true
        Me.cTxtDailyReceipt.Properties.AppearanceReadOnly.Options.UseFont = true
        Me.cTxtDailyReceipt.Properties.AppearanceReadOnly.Options.UseForeColor = true
        Me.cTxtDailyReceipt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.cTxtDailyReceipt.Properties.EditFormat.FormatString = "0"
        Me.cTxtDailyReceipt.Properties.Mask.EditMask = "n0"
        Me.cTxtDailyReceipt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.cTxtDailyReceipt.Properties.Mask.UseMaskAsDisplayFormat = true
        Me.cTxtDailyReceipt.Properties.Tag = "MS"
        Me.cTxtDailyReceipt.Size = New System.Drawing.Size(129, 20)
        Me.cTxtDailyReceipt.StyleController = Me.LayoutControl1
        Me.cTxtDailyReceipt.TabIndex = 7
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = false
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5, Me.LayoutControlItem26})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(910, 497)
        Me.LayoutControlGroup1.TextVisible = false
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = true
        Me.LayoutControlGroup5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LayoutControlGroup5.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlGroup5.CustomizationFormText = "tabbedGroupAML"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13, Me.LayoutControlGroup2, Me.LayoutControlGroup4, Me.LayoutControlItem25, Me.TabbedControlGroup1, Me.LayoutControlGroup6, Me.EmptySpaceItem3})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "tabbedGroupAML"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(910, 322)
        Me.LayoutControlGroup5.Text = "AML"
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.cTxtAMCProfileCode
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(301, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem1"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(312, 24)
        Me.LayoutControlItem13.Text = "AMC Profile Code"
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(153, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem14, Me.LayoutControlItem15})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(619, 115)
        Me.LayoutControlGroup2.Text = "Daily Job Register"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cTxtDailyJobbing
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem1"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(288, 24)
        Me.LayoutControlItem3.Text = "Jobbing"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(143, 16)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtDailyDelivery
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem2"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(288, 24)
        Me.LayoutControlItem5.Text = "Delivery"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(143, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtDailyTotal
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem6.Name = "LayoutControlItem3"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(288, 24)
        Me.LayoutControlItem6.Text = "Total"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(143, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cTxtTotalJobbing
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(288, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem4"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(307, 24)
        Me.LayoutControlItem7.Text = "Total Jobbing"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(143, 16)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.cTxtTotalDelivery
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(288, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem5"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(307, 24)
        Me.LayoutControlItem14.Text = "Total Delivery"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(143, 16)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.cTxtTillDateTotal
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(288, 48)
        Me.LayoutControlItem15.Name = "LayoutControlItem6"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(307, 24)
        Me.LayoutControlItem15.Text = "Till Date Total"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(143, 16)
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Options.UseFont = true
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderActive.Options.UseFont = true
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem17, Me.EmptySpaceItem1})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 212)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(886, 67)
        Me.LayoutControlGroup4.Text = "Total Payments"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cTxtDailyPayment
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(283, 24)
        Me.LayoutControlItem1.Text = "Daily Payment"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(143, 16)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.cTxtTotalPaymets
        Me.LayoutControlItem17.CustomizationFormText = "TotalPayments"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(283, 0)
        Me.LayoutControlItem17.Name = "TotalPayments"
        Me.LayoutControlItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(308, 24)
        Me.LayoutControlItem17.Text = "Total Payments"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(143, 16)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.CmbFirmNumber
        Me.LayoutControlItem25.CustomizationFormText = "LayoutControlItem25"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Padding = New DevExpress.XtraLayout.Utils.Padding(15, 2, 2, 2)
        Me.LayoutControlItem25.Size = New System.Drawing.Size(301, 24)
        Me.LayoutControlItem25.Text = "No."
        Me.LayoutControlItem25.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(147, 0)
        Me.LayoutControlItem25.TextToControlDistance = 5
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TabbedControlGroup1.AppearanceGroup.Options.UseFont = true
        Me.TabbedControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TabbedControlGroup1.AppearanceItemCaption.Options.UseFont = true
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Options.UseFont = true
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderActive.Options.UseFont = true
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 139)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup3
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(886, 73)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = true
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Options.UseFont = true
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem16, Me.EmptySpaceItem2})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(862, 24)
        Me.LayoutControlGroup3.Text = "Total Receipt"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cTxtDailyReceipt
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(287, 24)
        Me.LayoutControlItem4.Text = "Daily Receipt"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(143, 16)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cTxtTotalReceipt
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(287, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(306, 24)
        Me.LayoutControlItem16.Text = "Total Receipt"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(143, 16)
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CustomizationFormText = "Name"
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(619, 24)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(267, 115)
        Me.LayoutControlGroup6.Text = "Firm No.:"
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.grConFirm
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(261, 90)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = false
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.grConAMLMaster
        Me.LayoutControlItem26.CustomizationFormText = "LayoutControlItem26"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 322)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(910, 175)
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextVisible = false
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.dnFillDisplay.Appearance.Options.UseFont = true
        Me.dnFillDisplay.Buttons.Append.Visible = false
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = false
        Me.dnFillDisplay.Buttons.EndEdit.Visible = false
        Me.dnFillDisplay.Buttons.NextPage.Visible = false
        Me.dnFillDisplay.Buttons.PrevPage.Visible = false
        Me.dnFillDisplay.Buttons.Remove.Visible = false
        Me.dnFillDisplay.Location = New System.Drawing.Point(537, 1)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(148, 21)
        Me.dnFillDisplay.TabIndex = 12
        Me.dnFillDisplay.Text = "DataNavigator1"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.None
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = false
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(591, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(271, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = false
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(593, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(269, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = false
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(613, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(273, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'FrmLDAMLMasterProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 526)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmLDAMLMasterProfile"
        Me.Text = "AML Profile"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit
        Me.LayoutControl1.ResumeLayout(false)
        CType(Me.grConAMLMaster, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.grVwAMLMAster, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cTxtTotalPaymets.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cTxtTotalReceipt.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cTxtTillDateTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cTxtTotalDelivery.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cTxtTotalJobbing.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cTxtAMCProfileCode.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cTxtDailyTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cTxtDailyDelivery.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cTxtDailyJobbing.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cTxtDailyPayment.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.CmbFirmNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cTxtDailyReceipt.Properties, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents LDBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents cTxtDailyPayment As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAMCProfileCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDailyTotal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDailyDelivery As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDailyReceipt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDailyJobbing As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cTxtTotalPaymets As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtTotalReceipt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtTillDateTotal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtTotalDelivery As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtTotalJobbing As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents CmbFirmNumber As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConFirm As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwFirm As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grConAMLMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwAMLMAster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
End Class
