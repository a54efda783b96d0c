Partial Class FrmLdInstrumentMaster
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLdInstrumentMaster))
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.LDBarManger = New DevExpress.XtraBars.BarManager(Me.components)
        Me.MainBar = New DevExpress.XtraBars.Bar()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgReferenceMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.grConFirm = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirm = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Firm = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CmbInstrumentExpDay = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cTxtInstrumentType = New DevExpress.XtraEditors.TextEdit()
        Me.ChkCmbFirm = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.CmbFirm = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.grConInstrumentDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwInstrumentDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CtxtShortValue = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDBarManger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbInstrumentExpDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtInstrumentType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkCmbFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.grConInstrumentDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwInstrumentDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CtxtShortValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LDBarManager
        '
        Me.LDBarManager.DockControls.Add(Me.barDockControlTop)
        Me.LDBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.LDBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.LDBarManager.DockControls.Add(Me.barDockControlRight)
        Me.LDBarManager.Form = Me
        Me.LDBarManager.HideBarsWhenMerging = False
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlTop.Manager = Me.LDBarManager
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlTop.Size = New System.Drawing.Size(771, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 468)
        Me.barDockControlBottom.Manager = Me.LDBarManager
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlBottom.Size = New System.Drawing.Size(771, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.LDBarManager
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 448)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(771, 20)
        Me.barDockControlRight.Manager = Me.LDBarManager
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 448)
        '
        'LDBarManger
        '
        Me.LDBarManger.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.MainBar})
        Me.LDBarManger.DockControls.Add(Me.BarDockControl1)
        Me.LDBarManger.DockControls.Add(Me.BarDockControl2)
        Me.LDBarManger.DockControls.Add(Me.BarDockControl3)
        Me.LDBarManger.DockControls.Add(Me.BarDockControl4)
        Me.LDBarManger.Form = Me
        Me.LDBarManger.HideBarsWhenMerging = False
        Me.LDBarManger.Images = Me.ImageCollectionNew
        '
        'MainBar
        '
        Me.MainBar.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainBar.BarAppearance.Normal.Options.UseFont = True
        Me.MainBar.BarName = "MainBar"
        Me.MainBar.DockCol = 0
        Me.MainBar.DockRow = 0
        Me.MainBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.MainBar.OptionsBar.AllowQuickCustomization = False
        Me.MainBar.OptionsBar.DisableClose = True
        Me.MainBar.OptionsBar.DisableCustomization = True
        Me.MainBar.OptionsBar.DrawDragBorder = False
        Me.MainBar.OptionsBar.MultiLine = True
        Me.MainBar.OptionsBar.RotateWhenVertical = False
        Me.MainBar.OptionsBar.UseWholeRow = True
        Me.MainBar.Text = "MainBar"
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Manager = Me.LDBarManger
        Me.BarDockControl1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BarDockControl1.Size = New System.Drawing.Size(771, 20)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 468)
        Me.BarDockControl2.Manager = Me.LDBarManger
        Me.BarDockControl2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BarDockControl2.Size = New System.Drawing.Size(771, 0)
        '
        'BarDockControl3
        '
        Me.BarDockControl3.CausesValidation = False
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 20)
        Me.BarDockControl3.Manager = Me.LDBarManger
        Me.BarDockControl3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BarDockControl3.Size = New System.Drawing.Size(0, 448)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.CausesValidation = False
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl4.Location = New System.Drawing.Point(771, 20)
        Me.BarDockControl4.Manager = Me.LDBarManger
        Me.BarDockControl4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BarDockControl4.Size = New System.Drawing.Size(0, 448)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "Add")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Delete")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Edit")
        Me.ImageCollectionNew.Images.SetKeyName(3, "Save")
        Me.ImageCollectionNew.Images.SetKeyName(4, "Help")
        Me.ImageCollectionNew.Images.SetKeyName(5, "Close")
        Me.ImageCollectionNew.Images.SetKeyName(6, "Find")
        Me.ImageCollectionNew.Images.SetKeyName(7, "Refresh")
        '
        'imgReferenceMaster
        '
        Me.imgReferenceMaster.ImageStream = CType(resources.GetObject("imgReferenceMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgReferenceMaster.Images.SetKeyName(0, "4.bmp")
        Me.imgReferenceMaster.Images.SetKeyName(1, "5.bmp")
        Me.imgReferenceMaster.Images.SetKeyName(2, "7.bmp")
        Me.imgReferenceMaster.Images.SetKeyName(3, "8.bmp")
        Me.imgReferenceMaster.Images.SetKeyName(4, "Reload.png")
        Me.imgReferenceMaster.Images.SetKeyName(5, "10.bmp")
        Me.imgReferenceMaster.Images.SetKeyName(6, "6.bmp")
        Me.imgReferenceMaster.Images.SetKeyName(7, "Exit.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.grConFirm)
        Me.LayoutControl1.Controls.Add(Me.CmbInstrumentExpDay)
        Me.LayoutControl1.Controls.Add(Me.cTxtInstrumentType)
        Me.LayoutControl1.Controls.Add(Me.ChkCmbFirm)
        Me.LayoutControl1.Controls.Add(Me.CtxtShortValue)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 20)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(1061, 105, 250, 350))
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(771, 115)
        Me.LayoutControl1.TabIndex = 8
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(14, 67)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl3.Size = New System.Drawing.Size(116, 16)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Instrument Suffix"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(14, 43)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(116, 16)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 11
        Me.LabelControl2.Text = "Instrument Type"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(14, 19)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(116, 16)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Firm"
        '
        'grConFirm
        '
        Me.grConFirm.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 6, 2, 6)
        Me.grConFirm.Location = New System.Drawing.Point(478, 10)
        Me.grConFirm.MainView = Me.grVwFirm
        Me.grConFirm.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirm.MenuManager = Me.LDBarManager
        Me.grConFirm.Name = "grConFirm"
        Me.grConFirm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConFirm.Size = New System.Drawing.Size(271, 110)
        Me.grConFirm.TabIndex = 9
        Me.grConFirm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirm})
        '
        'grVwFirm
        '
        Me.grVwFirm.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.Firm})
        Me.grVwFirm.DetailHeight = 272
        Me.grVwFirm.GridControl = Me.grConFirm
        Me.grVwFirm.Name = "grVwFirm"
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
        Me.GridColumn1.CustomizationCaption = "Select"
        Me.GridColumn1.FieldName = "Select"
        Me.GridColumn1.MinWidth = 15
        Me.GridColumn1.Name = "Select"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 37
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Select"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Right"
        Me.GridColumn2.FieldName = "Right"
        Me.GridColumn2.MinWidth = 15
        Me.GridColumn2.Name = "Right"
        Me.GridColumn2.Width = 56
        '
        'Firm
        '
        Me.Firm.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Firm.AppearanceCell.Options.UseFont = True
        Me.Firm.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Firm.AppearanceHeader.Options.UseFont = True
        Me.Firm.Caption = "Firm"
        Me.Firm.FieldName = "Firm"
        Me.Firm.MinWidth = 15
        Me.Firm.Name = "Firm"
        Me.Firm.Visible = True
        Me.Firm.VisibleIndex = 1
        Me.Firm.Width = 129
        '
        'CmbInstrumentExpDay
        '
        Me.CmbInstrumentExpDay.Location = New System.Drawing.Point(134, 67)
        Me.CmbInstrumentExpDay.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbInstrumentExpDay.MenuManager = Me.LDBarManager
        Me.CmbInstrumentExpDay.Name = "CmbInstrumentExpDay"
        Me.CmbInstrumentExpDay.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbInstrumentExpDay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbInstrumentExpDay.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbInstrumentExpDay.Properties.Appearance.Options.UseBackColor = True
        Me.CmbInstrumentExpDay.Properties.Appearance.Options.UseFont = True
        Me.CmbInstrumentExpDay.Properties.Appearance.Options.UseForeColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbInstrumentExpDay.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbInstrumentExpDay.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbInstrumentExpDay.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbInstrumentExpDay.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbInstrumentExpDay.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbInstrumentExpDay.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbInstrumentExpDay.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbInstrumentExpDay.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbInstrumentExpDay.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbInstrumentExpDay.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbInstrumentExpDay.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbInstrumentExpDay.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbInstrumentExpDay.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbInstrumentExpDay.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbInstrumentExpDay.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbInstrumentExpDay.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbInstrumentExpDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbInstrumentExpDay.Properties.Items.AddRange(New Object() {"1 = Contract Sign date", "2 =Last date of Expiry Year", "3 = Specify Contract Expiry Days", "4 = Beginning of contract duration", "5 = Beginning of 0Year (1st April)", "6 = Beginning of  CFY (1st April)", "7 = End of Contract Duration"})
        Me.CmbInstrumentExpDay.Size = New System.Drawing.Size(325, 20)
        Me.CmbInstrumentExpDay.StyleController = Me.LayoutControl1
        Me.CmbInstrumentExpDay.TabIndex = 8
        '
        'cTxtInstrumentType
        '
        Me.cTxtInstrumentType.Location = New System.Drawing.Point(134, 43)
        Me.cTxtInstrumentType.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtInstrumentType.MenuManager = Me.LDBarManager
        Me.cTxtInstrumentType.Name = "cTxtInstrumentType"
        Me.cTxtInstrumentType.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtInstrumentType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtInstrumentType.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtInstrumentType.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtInstrumentType.Properties.Appearance.Options.UseFont = True
        Me.cTxtInstrumentType.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtInstrumentType.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtInstrumentType.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtInstrumentType.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtInstrumentType.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtInstrumentType.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtInstrumentType.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtInstrumentType.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtInstrumentType.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtInstrumentType.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtInstrumentType.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtInstrumentType.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtInstrumentType.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtInstrumentType.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtInstrumentType.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtInstrumentType.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtInstrumentType.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtInstrumentType.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtInstrumentType.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtInstrumentType.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtInstrumentType.Properties.MaxLength = 6
        Me.cTxtInstrumentType.Size = New System.Drawing.Size(325, 20)
        Me.cTxtInstrumentType.StyleController = Me.LayoutControl1
        Me.cTxtInstrumentType.TabIndex = 6
        '
        'ChkCmbFirm
        '
        Me.ChkCmbFirm.Location = New System.Drawing.Point(134, 19)
        Me.ChkCmbFirm.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkCmbFirm.MenuManager = Me.LDBarManager
        Me.ChkCmbFirm.Name = "ChkCmbFirm"
        Me.ChkCmbFirm.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirm.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ChkCmbFirm.Properties.Appearance.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.Appearance.Options.UseFont = True
        Me.ChkCmbFirm.Properties.Appearance.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirm.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ChkCmbFirm.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ChkCmbFirm.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirm.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.ChkCmbFirm.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.AppearanceDropDown.Options.UseFont = True
        Me.ChkCmbFirm.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ChkCmbFirm.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ChkCmbFirm.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.AppearanceFocused.Options.UseFont = True
        Me.ChkCmbFirm.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ChkCmbFirm.Size = New System.Drawing.Size(325, 20)
        Me.ChkCmbFirm.StyleController = Me.LayoutControl1
        Me.ChkCmbFirm.TabIndex = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(754, 141)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "Main Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.CmbFirm, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem2, Me.LayoutControlItem9})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(473, 141)
        Me.LayoutControlGroup2.Text = "Main Details"
        '
        'CmbFirm
        '
        Me.CmbFirm.Control = Me.ChkCmbFirm
        Me.CmbFirm.CustomizationFormText = "CmbFirm"
        Me.CmbFirm.Location = New System.Drawing.Point(120, 0)
        Me.CmbFirm.Name = "CmbFirm"
        Me.CmbFirm.Size = New System.Drawing.Size(329, 24)
        Me.CmbFirm.TextSize = New System.Drawing.Size(0, 0)
        Me.CmbFirm.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cTxtInstrumentType
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(120, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(329, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.CmbInstrumentExpDay
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(120, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(329, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.LabelControl1
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(120, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.LabelControl2
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(120, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.LabelControl3
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(120, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "Firm"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(473, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(281, 141)
        Me.LayoutControlGroup3.Text = "Firm"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grConFirm
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(275, 114)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.grConInstrumentDetails)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 135)
        Me.LayoutControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup4
        Me.LayoutControl2.Size = New System.Drawing.Size(771, 333)
        Me.LayoutControl2.TabIndex = 9
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'grConInstrumentDetails
        '
        Me.grConInstrumentDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 6, 2, 6)
        Me.grConInstrumentDetails.Location = New System.Drawing.Point(2, 2)
        Me.grConInstrumentDetails.MainView = Me.grVwInstrumentDetails
        Me.grConInstrumentDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grConInstrumentDetails.MenuManager = Me.LDBarManager
        Me.grConInstrumentDetails.Name = "grConInstrumentDetails"
        Me.grConInstrumentDetails.Size = New System.Drawing.Size(767, 329)
        Me.grConInstrumentDetails.TabIndex = 4
        Me.grConInstrumentDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwInstrumentDetails})
        '
        'grVwInstrumentDetails
        '
        Me.grVwInstrumentDetails.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwInstrumentDetails.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwInstrumentDetails.ColumnPanelRowHeight = 31
        Me.grVwInstrumentDetails.DetailHeight = 272
        Me.grVwInstrumentDetails.GridControl = Me.grConInstrumentDetails
        Me.grVwInstrumentDetails.Name = "grVwInstrumentDetails"
        Me.grVwInstrumentDetails.OptionsBehavior.Editable = False
        Me.grVwInstrumentDetails.OptionsView.ShowAutoFilterRow = True
        Me.grVwInstrumentDetails.OptionsView.ShowFooter = True
        Me.grVwInstrumentDetails.OptionsView.ShowGroupPanel = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup4.GroupBordersVisible = False
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4})
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(771, 333)
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.grConInstrumentDetails
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(771, 333)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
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
        Me.dnFillDisplay.Location = New System.Drawing.Point(557, 2)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(173, 21)
        Me.dnFillDisplay.TabIndex = 13
        Me.dnFillDisplay.Text = "Display"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Location = New System.Drawing.Point(14, 91)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl4.Size = New System.Drawing.Size(116, 16)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 13
        Me.LabelControl4.Text = "Short Code"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.LabelControl4
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(120, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'CtxtShortValue
        '
        Me.CtxtShortValue.Location = New System.Drawing.Point(134, 91)
        Me.CtxtShortValue.Margin = New System.Windows.Forms.Padding(2)
        Me.CtxtShortValue.MenuManager = Me.LDBarManager
        Me.CtxtShortValue.Name = "CtxtShortValue"
        Me.CtxtShortValue.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CtxtShortValue.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CtxtShortValue.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CtxtShortValue.Properties.Appearance.Options.UseBackColor = True
        Me.CtxtShortValue.Properties.Appearance.Options.UseFont = True
        Me.CtxtShortValue.Properties.Appearance.Options.UseForeColor = True
        Me.CtxtShortValue.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CtxtShortValue.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CtxtShortValue.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CtxtShortValue.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CtxtShortValue.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CtxtShortValue.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CtxtShortValue.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CtxtShortValue.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CtxtShortValue.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CtxtShortValue.Properties.AppearanceFocused.Options.UseFont = True
        Me.CtxtShortValue.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CtxtShortValue.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CtxtShortValue.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CtxtShortValue.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CtxtShortValue.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CtxtShortValue.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CtxtShortValue.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CtxtShortValue.Size = New System.Drawing.Size(325, 20)
        Me.CtxtShortValue.StyleController = Me.LayoutControl1
        Me.CtxtShortValue.TabIndex = 14
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.CtxtShortValue
        Me.LayoutControlItem9.Location = New System.Drawing.Point(120, 72)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(329, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'FrmLdInstrumentMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 468)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.LayoutControl2)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Controls.Add(Me.BarDockControl3)
        Me.Controls.Add(Me.BarDockControl4)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Controls.Add(Me.BarDockControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FrmLdInstrumentMaster"
        Me.Text = "Instrument Visa LCA"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDBarManger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbInstrumentExpDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtInstrumentType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkCmbFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.grConInstrumentDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwInstrumentDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CtxtShortValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
