Partial Class FrmLDISINMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLDISINMaster))
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.cTxtISINType = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtISINTag = New DevExpress.XtraEditors.TextEdit()
        Me.grConISINMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwISINMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grConFirm = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirm = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cTxtISINCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtSecurityName = New DevExpress.XtraEditors.TextEdit()
        Me.ChkDefaultISIN = New DevExpress.XtraEditors.CheckEdit()
        Me.cTxtSecurityCode = New DevExpress.XtraEditors.TextEdit()
        Me.CmbFirmNumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.comInstrumentType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cTxtISINType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtISINTag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConISINMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwISINMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtISINCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtSecurityName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkDefaultISIN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtSecurityCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbFirmNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.comInstrumentType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LDBarManager
        '
        Me.LDBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.LDBarManager.DockControls.Add(Me.barDockControlTop)
        Me.LDBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.LDBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.LDBarManager.DockControls.Add(Me.barDockControlRight)
        Me.LDBarManager.Form = Me
        Me.LDBarManager.HideBarsWhenMerging = False
        Me.LDBarManager.Images = Me.ImageCollectionNew
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.LDBarManager
        Me.barDockControlTop.Size = New System.Drawing.Size(669, 20)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 418)
        Me.barDockControlBottom.Manager = Me.LDBarManager
        Me.barDockControlBottom.Size = New System.Drawing.Size(669, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.LDBarManager
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 398)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(669, 20)
        Me.barDockControlRight.Manager = Me.LDBarManager
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 398)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "bullet_green.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "bullet_green.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "bullet_green.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "bullet_green.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "2013-02-27_1534.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "bullet_green.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "bullet_green.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "2013-02-27_1615.png")
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "checkbox-unchecked-icon24.png")
        Me.ImageCollection.Images.SetKeyName(1, "checkbox-checked-icon24.png")
        Me.ImageCollection.Images.SetKeyName(2, "checkbox-unchecked-icon24.png")
        Me.ImageCollection.Images.SetKeyName(3, "checkbox-checked-icon24.png")
        Me.ImageCollection.Images.SetKeyName(4, "2013-02-27_1615.png")
        Me.ImageCollection.Images.SetKeyName(5, "checkbox-unchecked-icon24.png")
        Me.ImageCollection.Images.SetKeyName(6, "checkbox-checked-icon24.png")
        Me.ImageCollection.Images.SetKeyName(7, "2013-02-27_1615.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cTxtISINType)
        Me.LayoutControl1.Controls.Add(Me.cTxtISINTag)
        Me.LayoutControl1.Controls.Add(Me.grConISINMaster)
        Me.LayoutControl1.Controls.Add(Me.grConFirm)
        Me.LayoutControl1.Controls.Add(Me.cTxtISINCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtSecurityName)
        Me.LayoutControl1.Controls.Add(Me.ChkDefaultISIN)
        Me.LayoutControl1.Controls.Add(Me.cTxtSecurityCode)
        Me.LayoutControl1.Controls.Add(Me.CmbFirmNumber)
        Me.LayoutControl1.Controls.Add(Me.comInstrumentType)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 20)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(946, 232, 250, 350))
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(669, 398)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'cTxtISINType
        '
        Me.cTxtISINType.Location = New System.Drawing.Point(361, 107)
        Me.cTxtISINType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtISINType.MenuManager = Me.LDBarManager
        Me.cTxtISINType.Name = "cTxtISINType"
        Me.cTxtISINType.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtISINType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINType.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtISINType.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtISINType.Properties.Appearance.Options.UseFont = True
        Me.cTxtISINType.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtISINType.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtISINType.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINType.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtISINType.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtISINType.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtISINType.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtISINType.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtISINType.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINType.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtISINType.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtISINType.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtISINType.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtISINType.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtISINType.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINType.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtISINType.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtISINType.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtISINType.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtISINType.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtISINType.Size = New System.Drawing.Size(72, 20)
        Me.cTxtISINType.StyleController = Me.LayoutControl1
        Me.cTxtISINType.TabIndex = 25
        '
        'cTxtISINTag
        '
        Me.cTxtISINTag.EditValue = ""
        Me.cTxtISINTag.Location = New System.Drawing.Point(127, 131)
        Me.cTxtISINTag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtISINTag.MenuManager = Me.LDBarManager
        Me.cTxtISINTag.Name = "cTxtISINTag"
        Me.cTxtISINTag.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtISINTag.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINTag.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtISINTag.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtISINTag.Properties.Appearance.Options.UseFont = True
        Me.cTxtISINTag.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtISINTag.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtISINTag.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINTag.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtISINTag.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtISINTag.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtISINTag.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtISINTag.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtISINTag.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINTag.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtISINTag.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtISINTag.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtISINTag.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtISINTag.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtISINTag.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINTag.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtISINTag.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtISINTag.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtISINTag.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtISINTag.Properties.Mask.EditMask = "[a-z]{2}"
        Me.cTxtISINTag.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtISINTag.Size = New System.Drawing.Size(117, 20)
        Me.cTxtISINTag.StyleController = Me.LayoutControl1
        Me.cTxtISINTag.TabIndex = 9
        '
        'grConISINMaster
        '
        Me.grConISINMaster.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConISINMaster.Location = New System.Drawing.Point(2, 195)
        Me.grConISINMaster.MainView = Me.grVwISINMaster
        Me.grConISINMaster.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConISINMaster.MenuManager = Me.LDBarManager
        Me.grConISINMaster.Name = "grConISINMaster"
        Me.grConISINMaster.Size = New System.Drawing.Size(665, 201)
        Me.grConISINMaster.TabIndex = 13
        Me.grConISINMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwISINMaster})
        '
        'grVwISINMaster
        '
        Me.grVwISINMaster.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwISINMaster.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwISINMaster.ColumnPanelRowHeight = 24
        Me.grVwISINMaster.DetailHeight = 284
        Me.grVwISINMaster.GridControl = Me.grConISINMaster
        Me.grVwISINMaster.GroupRowHeight = 24
        Me.grVwISINMaster.Name = "grVwISINMaster"
        Me.grVwISINMaster.OptionsBehavior.Editable = False
        Me.grVwISINMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwISINMaster.OptionsView.ShowFooter = True
        Me.grVwISINMaster.OptionsView.ShowGroupPanel = False
        '
        'grConFirm
        '
        Me.grConFirm.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirm.Location = New System.Drawing.Point(452, 26)
        Me.grConFirm.MainView = Me.grVwFirm
        Me.grConFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirm.MenuManager = Me.LDBarManager
        Me.grConFirm.Name = "grConFirm"
        Me.grConFirm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConFirm.Size = New System.Drawing.Size(212, 162)
        Me.grConFirm.TabIndex = 12
        Me.grConFirm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirm})
        '
        'grVwFirm
        '
        Me.grVwFirm.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.grVwFirm.DetailHeight = 284
        Me.grVwFirm.GridControl = Me.grConFirm
        Me.grVwFirm.Name = "grVwFirm"
        Me.grVwFirm.OptionsBehavior.Editable = False
        Me.grVwFirm.OptionsView.ShowAutoFilterRow = True
        Me.grVwFirm.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "Select"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.FieldName = "Select"
        Me.GridColumn1.MinWidth = 17
        Me.GridColumn1.Name = "gcSelect"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 64
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "Firm"
        Me.GridColumn2.FieldName = "Firm"
        Me.GridColumn2.MinWidth = 17
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 64
        '
        'cTxtISINCode
        '
        Me.cTxtISINCode.EditValue = ""
        Me.cTxtISINCode.Location = New System.Drawing.Point(127, 107)
        Me.cTxtISINCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtISINCode.MenuManager = Me.LDBarManager
        Me.cTxtISINCode.Name = "cTxtISINCode"
        Me.cTxtISINCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtISINCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtISINCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtISINCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtISINCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtISINCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtISINCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtISINCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtISINCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtISINCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtISINCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtISINCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtISINCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtISINCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtISINCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtISINCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtISINCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtISINCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtISINCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtISINCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtISINCode.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Optimistic
        Me.cTxtISINCode.Properties.Mask.EditMask = "[A-Za-z]{2}[A-Za-z0-9]{9}[0-9]"
        Me.cTxtISINCode.Properties.Mask.IgnoreMaskBlank = False
        Me.cTxtISINCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtISINCode.Size = New System.Drawing.Size(117, 20)
        Me.cTxtISINCode.StyleController = Me.LayoutControl1
        Me.cTxtISINCode.TabIndex = 8
        '
        'cTxtSecurityName
        '
        Me.cTxtSecurityName.Location = New System.Drawing.Point(127, 83)
        Me.cTxtSecurityName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtSecurityName.MenuManager = Me.LDBarManager
        Me.cTxtSecurityName.Name = "cTxtSecurityName"
        Me.cTxtSecurityName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtSecurityName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtSecurityName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtSecurityName.Properties.Appearance.Options.UseFont = True
        Me.cTxtSecurityName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtSecurityName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtSecurityName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSecurityName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtSecurityName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtSecurityName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtSecurityName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtSecurityName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtSecurityName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtSecurityName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtSecurityName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtSecurityName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtSecurityName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSecurityName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtSecurityName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtSecurityName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtSecurityName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtSecurityName.Size = New System.Drawing.Size(306, 20)
        Me.cTxtSecurityName.StyleController = Me.LayoutControl1
        Me.cTxtSecurityName.TabIndex = 7
        '
        'ChkDefaultISIN
        '
        Me.ChkDefaultISIN.Location = New System.Drawing.Point(14, 159)
        Me.ChkDefaultISIN.Margin = New System.Windows.Forms.Padding(10, 2, 3, 2)
        Me.ChkDefaultISIN.MenuManager = Me.LDBarManager
        Me.ChkDefaultISIN.Name = "ChkDefaultISIN"
        Me.ChkDefaultISIN.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ChkDefaultISIN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDefaultISIN.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ChkDefaultISIN.Properties.Appearance.Options.UseBackColor = True
        Me.ChkDefaultISIN.Properties.Appearance.Options.UseFont = True
        Me.ChkDefaultISIN.Properties.Appearance.Options.UseForeColor = True
        Me.ChkDefaultISIN.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ChkDefaultISIN.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDefaultISIN.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ChkDefaultISIN.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ChkDefaultISIN.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ChkDefaultISIN.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ChkDefaultISIN.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ChkDefaultISIN.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDefaultISIN.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ChkDefaultISIN.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ChkDefaultISIN.Properties.AppearanceFocused.Options.UseFont = True
        Me.ChkDefaultISIN.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ChkDefaultISIN.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ChkDefaultISIN.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDefaultISIN.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ChkDefaultISIN.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ChkDefaultISIN.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ChkDefaultISIN.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ChkDefaultISIN.Properties.Caption = "Default ISIN"
        Me.ChkDefaultISIN.Size = New System.Drawing.Size(419, 20)
        Me.ChkDefaultISIN.StyleController = Me.LayoutControl1
        Me.ChkDefaultISIN.TabIndex = 11
        '
        'cTxtSecurityCode
        '
        Me.cTxtSecurityCode.Location = New System.Drawing.Point(127, 59)
        Me.cTxtSecurityCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtSecurityCode.MenuManager = Me.LDBarManager
        Me.cTxtSecurityCode.Name = "cTxtSecurityCode"
        Me.cTxtSecurityCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtSecurityCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtSecurityCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtSecurityCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtSecurityCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtSecurityCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtSecurityCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSecurityCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtSecurityCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtSecurityCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtSecurityCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtSecurityCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtSecurityCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtSecurityCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtSecurityCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtSecurityCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtSecurityCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSecurityCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtSecurityCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtSecurityCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtSecurityCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtSecurityCode.Size = New System.Drawing.Size(306, 20)
        Me.cTxtSecurityCode.StyleController = Me.LayoutControl1
        Me.cTxtSecurityCode.TabIndex = 5
        Me.cTxtSecurityCode.ToolTip = "Please Select Firm Code"
        '
        'CmbFirmNumber
        '
        Me.CmbFirmNumber.Location = New System.Drawing.Point(127, 35)
        Me.CmbFirmNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbFirmNumber.MenuManager = Me.LDBarManager
        Me.CmbFirmNumber.Name = "CmbFirmNumber"
        Me.CmbFirmNumber.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbFirmNumber.Properties.Appearance.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.Appearance.Options.UseFont = True
        Me.CmbFirmNumber.Properties.Appearance.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbFirmNumber.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbFirmNumber.Size = New System.Drawing.Size(306, 20)
        Me.CmbFirmNumber.StyleController = Me.LayoutControl1
        Me.CmbFirmNumber.TabIndex = 6
        '
        'comInstrumentType
        '
        Me.comInstrumentType.Location = New System.Drawing.Point(361, 131)
        Me.comInstrumentType.MenuManager = Me.LDBarManager
        Me.comInstrumentType.Name = "comInstrumentType"
        Me.comInstrumentType.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.comInstrumentType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comInstrumentType.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.comInstrumentType.Properties.Appearance.Options.UseBackColor = True
        Me.comInstrumentType.Properties.Appearance.Options.UseFont = True
        Me.comInstrumentType.Properties.Appearance.Options.UseForeColor = True
        Me.comInstrumentType.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.comInstrumentType.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comInstrumentType.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.comInstrumentType.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.comInstrumentType.Properties.AppearanceDisabled.Options.UseFont = True
        Me.comInstrumentType.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.comInstrumentType.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.comInstrumentType.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comInstrumentType.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.comInstrumentType.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.comInstrumentType.Properties.AppearanceDropDown.Options.UseFont = True
        Me.comInstrumentType.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.comInstrumentType.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.comInstrumentType.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comInstrumentType.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.comInstrumentType.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.comInstrumentType.Properties.AppearanceFocused.Options.UseFont = True
        Me.comInstrumentType.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.comInstrumentType.Properties.AppearanceItemDisabled.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comInstrumentType.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.comInstrumentType.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comInstrumentType.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.comInstrumentType.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.comInstrumentType.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.comInstrumentType.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.comInstrumentType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.comInstrumentType.Properties.Items.AddRange(New Object() {"ACT", "INF", "FUT", "STK", "UTS", "IXC", "IXF", "CAP", "BND", "CPL"})
        Me.comInstrumentType.Size = New System.Drawing.Size(72, 20)
        Me.comInstrumentType.StyleController = Me.LayoutControl1
        Me.comInstrumentType.TabIndex = 26
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(669, 398)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.grConISINMaster
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 193)
        Me.LayoutControlItem9.Name = "LayoutControlItem12"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(669, 205)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup2.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem2, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem8, Me.LayoutControlItem6, Me.LayoutControlItem18, Me.LayoutControlItem7})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(447, 193)
        Me.LayoutControlGroup2.Text = "Instrument Details"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.CmbFirmNumber
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem6"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(423, 24)
        Me.LayoutControlItem3.Text = "Firm Number "
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(100, 0)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cTxtSecurityCode
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem7"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(423, 24)
        Me.LayoutControlItem2.Text = "Security Code"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(100, 0)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cTxtSecurityName
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem4.Name = "LayoutControlItem3"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(423, 24)
        Me.LayoutControlItem4.Text = "Security Name"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(100, 0)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtISINCode
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem5.Name = "LayoutControlItem4"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(234, 24)
        Me.LayoutControlItem5.Text = "Security Name"
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(100, 0)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ChkDefaultISIN
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 124)
        Me.LayoutControlItem8.Name = "LayoutControlItem17"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(423, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtISINTag
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem6.Name = "LayoutControlItem18"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(234, 28)
        Me.LayoutControlItem6.Text = "ISIN Tag"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(100, 0)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.cTxtISINType
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(234, 72)
        Me.LayoutControlItem18.Name = "LayoutControlItem9"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(189, 24)
        Me.LayoutControlItem18.Text = "ISIN Type"
        Me.LayoutControlItem18.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(100, 0)
        Me.LayoutControlItem18.TextToControlDistance = 5
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.comInstrumentType
        Me.LayoutControlItem7.Location = New System.Drawing.Point(234, 96)
        Me.LayoutControlItem7.Name = "LayoutControlItem10"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(189, 28)
        Me.LayoutControlItem7.Text = "Instrument Type"
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(100, 24)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "Firm"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(447, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(222, 193)
        Me.LayoutControlGroup3.Text = "Firm"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grConFirm
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem16"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(216, 166)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(504, 1)
        Me.dnFillDisplay.Name = "dnVoucher"
        Me.dnFillDisplay.Size = New System.Drawing.Size(160, 23)
        Me.dnFillDisplay.TabIndex = 13
        Me.dnFillDisplay.Text = "DataNavigator2"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        '
        'FrmLDISINMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(669, 418)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmLDISINMaster"
        Me.Text = "ISIN Master"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cTxtISINType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtISINTag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConISINMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwISINMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtISINCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtSecurityName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkDefaultISIN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtSecurityCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbFirmNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.comInstrumentType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
