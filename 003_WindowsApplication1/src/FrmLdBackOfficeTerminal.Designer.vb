Partial Class FrmLdBackOfficeTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLdBackOfficeTerminal))
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.leexchangeCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ChkInternalTerminal = New DevExpress.XtraEditors.CheckEdit()
        Me.cTxtProClientName = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtProClient = New DevExpress.XtraEditors.TextEdit()
        Me.CmbcharAppearanceIncode = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cTxtJobbingClientName = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit4 = New DevExpress.XtraEditors.TextEdit()
        Me.SPLeftChar = New DevExpress.XtraEditors.SpinEdit()
        Me.LeProductCategory = New DevExpress.XtraEditors.LookUpEdit()
        Me.SpRightChar = New DevExpress.XtraEditors.SpinEdit()
        Me.cTxtIncludeExcludeCode = New DevExpress.XtraEditors.TextEdit()
        Me.GrConFirmNumber = New DevExpress.XtraGrid.GridControl()
        Me.GrVwFirmNumber = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cTxtDeliveryClientName = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtDeliveryCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtdelCharInCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtJobbingClient = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTerminalNo = New DevExpress.XtraEditors.TextEdit()
        Me.CmbFirmNumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem10 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlGroup10 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem12 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup11 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem13 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.grConTerminalParameter = New DevExpress.XtraGrid.GridControl()
        Me.grVwTerminalParam = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DnFillDisplay1 = New DevExpress.XtraEditors.DataNavigator()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.leexchangeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkInternalTerminal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtProClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtProClient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbcharAppearanceIncode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtJobbingClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPLeftChar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeProductCategory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpRightChar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtIncludeExcludeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConFirmNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwFirmNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDeliveryClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDeliveryCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtdelCharInCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtJobbingClient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTerminalNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbFirmNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.grConTerminalParameter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwTerminalParam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlTop.Size = New System.Drawing.Size(851, 31)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 641)
        Me.barDockControlBottom.Manager = Me.LDBarManager
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlBottom.Size = New System.Drawing.Size(851, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlLeft.Manager = Me.LDBarManager
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 610)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(851, 31)
        Me.barDockControlRight.Manager = Me.LDBarManager
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 610)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "Add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Save_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Close_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "First_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "Last_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "AddFile_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "AccessReports_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "DeleteList_16x16.png")
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "Add_16x16.png")
        Me.ImageCollection.Images.SetKeyName(1, "Save_16x16.png")
        Me.ImageCollection.Images.SetKeyName(2, "Close_16x16.png")
        Me.ImageCollection.Images.SetKeyName(3, "First_16x16.png")
        Me.ImageCollection.Images.SetKeyName(4, "Last_16x16.png")
        Me.ImageCollection.Images.SetKeyName(5, "AddFile_16x16.png")
        Me.ImageCollection.Images.SetKeyName(6, "AccessReports_16x16.png")
        Me.ImageCollection.Images.SetKeyName(7, "DeleteList_16x16.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.leexchangeCode)
        Me.LayoutControl1.Controls.Add(Me.ChkInternalTerminal)
        Me.LayoutControl1.Controls.Add(Me.cTxtProClientName)
        Me.LayoutControl1.Controls.Add(Me.cTxtProClient)
        Me.LayoutControl1.Controls.Add(Me.CmbcharAppearanceIncode)
        Me.LayoutControl1.Controls.Add(Me.cTxtJobbingClientName)
        Me.LayoutControl1.Controls.Add(Me.TextEdit4)
        Me.LayoutControl1.Controls.Add(Me.SPLeftChar)
        Me.LayoutControl1.Controls.Add(Me.LeProductCategory)
        Me.LayoutControl1.Controls.Add(Me.SpRightChar)
        Me.LayoutControl1.Controls.Add(Me.cTxtIncludeExcludeCode)
        Me.LayoutControl1.Controls.Add(Me.GrConFirmNumber)
        Me.LayoutControl1.Controls.Add(Me.cTxtDeliveryClientName)
        Me.LayoutControl1.Controls.Add(Me.cTxtDeliveryCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtdelCharInCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtJobbingClient)
        Me.LayoutControl1.Controls.Add(Me.cTxtTerminalNo)
        Me.LayoutControl1.Controls.Add(Me.CmbFirmNumber)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem26})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(955, 12, 250, 350))
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(851, 388)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'leexchangeCode
        '
        Me.leexchangeCode.Location = New System.Drawing.Point(237, 56)
        Me.leexchangeCode.Margin = New System.Windows.Forms.Padding(2)
        Me.leexchangeCode.MenuManager = Me.LDBarManager
        Me.leexchangeCode.Name = "leexchangeCode"
        Me.leexchangeCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.leexchangeCode.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchangeCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.leexchangeCode.Properties.Appearance.Options.UseBackColor = True
        Me.leexchangeCode.Properties.Appearance.Options.UseFont = True
        Me.leexchangeCode.Properties.Appearance.Options.UseForeColor = True
        Me.leexchangeCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.leexchangeCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchangeCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.leexchangeCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.leexchangeCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.leexchangeCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.leexchangeCode.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.leexchangeCode.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchangeCode.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.leexchangeCode.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.leexchangeCode.Properties.AppearanceDropDown.Options.UseFont = True
        Me.leexchangeCode.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.leexchangeCode.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.leexchangeCode.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchangeCode.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.leexchangeCode.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.leexchangeCode.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.leexchangeCode.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.leexchangeCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.leexchangeCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchangeCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.leexchangeCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.leexchangeCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.leexchangeCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.leexchangeCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.leexchangeCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchangeCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.leexchangeCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.leexchangeCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.leexchangeCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.leexchangeCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leexchangeCode.Properties.MaxLength = 4
        Me.leexchangeCode.Properties.NullText = ""
        Me.leexchangeCode.Properties.PopupSizeable = False
        Me.leexchangeCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leexchangeCode.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.leexchangeCode.Properties.ShowPopupShadow = False
        Me.leexchangeCode.Size = New System.Drawing.Size(391, 22)
        Me.leexchangeCode.StyleController = Me.LayoutControl1
        Me.leexchangeCode.TabIndex = 78
        '
        'ChkInternalTerminal
        '
        Me.ChkInternalTerminal.Location = New System.Drawing.Point(609, 82)
        Me.ChkInternalTerminal.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkInternalTerminal.MenuManager = Me.LDBarManager
        Me.ChkInternalTerminal.Name = "ChkInternalTerminal"
        Me.ChkInternalTerminal.Properties.Caption = ""
        Me.ChkInternalTerminal.Size = New System.Drawing.Size(19, 19)
        Me.ChkInternalTerminal.StyleController = Me.LayoutControl1
        Me.ChkInternalTerminal.TabIndex = 3
        '
        'cTxtProClientName
        '
        Me.cTxtProClientName.Enabled = False
        Me.cTxtProClientName.Location = New System.Drawing.Point(375, 322)
        Me.cTxtProClientName.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtProClientName.MenuManager = Me.LDBarManager
        Me.cTxtProClientName.Name = "cTxtProClientName"
        Me.cTxtProClientName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtProClientName.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtProClientName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtProClientName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtProClientName.Properties.Appearance.Options.UseFont = True
        Me.cTxtProClientName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtProClientName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtProClientName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtProClientName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtProClientName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtProClientName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtProClientName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtProClientName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtProClientName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtProClientName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtProClientName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtProClientName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtProClientName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtProClientName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtProClientName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtProClientName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtProClientName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtProClientName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtProClientName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtProClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtProClientName.Properties.ReadOnly = True
        Me.cTxtProClientName.Size = New System.Drawing.Size(443, 22)
        Me.cTxtProClientName.StyleController = Me.LayoutControl1
        Me.cTxtProClientName.TabIndex = 71
        '
        'cTxtProClient
        '
        Me.cTxtProClient.Location = New System.Drawing.Point(240, 322)
        Me.cTxtProClient.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtProClient.MenuManager = Me.LDBarManager
        Me.cTxtProClient.Name = "cTxtProClient"
        Me.cTxtProClient.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtProClient.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtProClient.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtProClient.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtProClient.Properties.Appearance.Options.UseFont = True
        Me.cTxtProClient.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtProClient.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtProClient.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtProClient.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtProClient.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtProClient.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtProClient.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtProClient.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtProClient.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtProClient.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtProClient.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtProClient.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtProClient.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtProClient.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtProClient.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtProClient.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtProClient.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtProClient.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtProClient.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtProClient.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtProClient.Properties.MaxLength = 10
        Me.cTxtProClient.Size = New System.Drawing.Size(131, 22)
        Me.cTxtProClient.StyleController = Me.LayoutControl1
        Me.cTxtProClient.TabIndex = 9
        Me.cTxtProClient.ToolTip = "1.לקוח מבצע :ניתן להקליד את שם לקוח או <br>""ברמת מסוף איזור סניף ו-BO רגיל שני לקוחות המבצעים והמשדרים.</br><br /> 2.לקוח משדר - חובה!!! לקוח שאינו מבצעי<br"" />יש להקליד פה אותו לקוח משדר הקיים במערכת בכדי שתקבלו באפשרות לתפוס אותו כמו כן ניתן גם להקליד תו אחד של שם לקוח גם בלי להקליד לקוח משדר במידה ואתם רוצים לע""ל על כל הלקוחות בסניף- ניתן לפתע חלון חיפוש המכיל רשימה של לקוחות מתאימים לבחירתכם"
        Me.cTxtProClient.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.cTxtProClient.ToolTipTitle = "הגדרות."
        '
        'CmbcharAppearanceIncode
        '
        Me.CmbcharAppearanceIncode.EditValue = "אין"
        Me.CmbcharAppearanceIncode.Location = New System.Drawing.Point(586, 231)
        Me.CmbcharAppearanceIncode.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbcharAppearanceIncode.MenuManager = Me.LDBarManager
        Me.CmbcharAppearanceIncode.Name = "CmbcharAppearanceIncode"
        Me.CmbcharAppearanceIncode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbcharAppearanceIncode.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbcharAppearanceIncode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbcharAppearanceIncode.Properties.Appearance.Options.UseBackColor = True
        Me.CmbcharAppearanceIncode.Properties.Appearance.Options.UseFont = True
        Me.CmbcharAppearanceIncode.Properties.Appearance.Options.UseForeColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbcharAppearanceIncode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbcharAppearanceIncode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbcharAppearanceIncode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbcharAppearanceIncode.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 7.8!)
        Me.CmbcharAppearanceIncode.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbcharAppearanceIncode.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbcharAppearanceIncode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!)
        Me.CmbcharAppearanceIncode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbcharAppearanceIncode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbcharAppearanceIncode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!)
        Me.CmbcharAppearanceIncode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbcharAppearanceIncode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbcharAppearanceIncode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbcharAppearanceIncode.Properties.Items.AddRange(New Object() {"אין", "3 ספרות עליונות", "3 ספרות תחתונות", "3 ספרות באמצע", "לא להציג"})
        Me.CmbcharAppearanceIncode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CmbcharAppearanceIncode.Size = New System.Drawing.Size(232, 22)
        Me.CmbcharAppearanceIncode.StyleController = Me.LayoutControl1
        Me.CmbcharAppearanceIncode.TabIndex = 7
        '
        'cTxtJobbingClientName
        '
        Me.cTxtJobbingClientName.Enabled = False
        Me.cTxtJobbingClientName.Location = New System.Drawing.Point(370, 166)
        Me.cTxtJobbingClientName.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtJobbingClientName.MenuManager = Me.LDBarManager
        Me.cTxtJobbingClientName.Name = "cTxtJobbingClientName"
        Me.cTxtJobbingClientName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtJobbingClientName.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClientName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtJobbingClientName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtJobbingClientName.Properties.Appearance.Options.UseFont = True
        Me.cTxtJobbingClientName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtJobbingClientName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtJobbingClientName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClientName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtJobbingClientName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtJobbingClientName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtJobbingClientName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtJobbingClientName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtJobbingClientName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClientName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtJobbingClientName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtJobbingClientName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtJobbingClientName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtJobbingClientName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtJobbingClientName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClientName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtJobbingClientName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtJobbingClientName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtJobbingClientName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtJobbingClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtJobbingClientName.Properties.ReadOnly = True
        Me.cTxtJobbingClientName.Size = New System.Drawing.Size(448, 22)
        Me.cTxtJobbingClientName.StyleController = Me.LayoutControl1
        Me.cTxtJobbingClientName.TabIndex = 65
        '
        'TextEdit4
        '
        Me.TextEdit4.Location = New System.Drawing.Point(352, 155)
        Me.TextEdit4.Margin = New System.Windows.Forms.Padding(2)
        Me.TextEdit4.MenuManager = Me.LDBarManager
        Me.TextEdit4.Name = "TextEdit4"
        Me.TextEdit4.Size = New System.Drawing.Size(306, 22)
        Me.TextEdit4.StyleController = Me.LayoutControl1
        Me.TextEdit4.TabIndex = 59
        '
        'SPLeftChar
        '
        Me.SPLeftChar.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SPLeftChar.Location = New System.Drawing.Point(240, 387)
        Me.SPLeftChar.Margin = New System.Windows.Forms.Padding(2)
        Me.SPLeftChar.MenuManager = Me.LDBarManager
        Me.SPLeftChar.Name = "SPLeftChar"
        Me.SPLeftChar.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.SPLeftChar.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPLeftChar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SPLeftChar.Properties.Appearance.Options.UseBackColor = True
        Me.SPLeftChar.Properties.Appearance.Options.UseFont = True
        Me.SPLeftChar.Properties.Appearance.Options.UseForeColor = True
        Me.SPLeftChar.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.SPLeftChar.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPLeftChar.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.SPLeftChar.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.SPLeftChar.Properties.AppearanceDisabled.Options.UseFont = True
        Me.SPLeftChar.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.SPLeftChar.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.SPLeftChar.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPLeftChar.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.SPLeftChar.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.SPLeftChar.Properties.AppearanceFocused.Options.UseFont = True
        Me.SPLeftChar.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.SPLeftChar.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.SPLeftChar.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPLeftChar.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.SPLeftChar.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.SPLeftChar.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.SPLeftChar.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.SPLeftChar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SPLeftChar.Properties.MaxLength = 9
        Me.SPLeftChar.Properties.MaxValue = New Decimal(New Integer() {9, 0, 0, 0})
        Me.SPLeftChar.Properties.Tag = "SpinEdit"
        Me.SPLeftChar.Size = New System.Drawing.Size(95, 22)
        Me.SPLeftChar.StyleController = Me.LayoutControl1
        Me.SPLeftChar.TabIndex = 9
        '
        'LeProductCategory
        '
        Me.LeProductCategory.Location = New System.Drawing.Point(727, 385)
        Me.LeProductCategory.Margin = New System.Windows.Forms.Padding(2)
        Me.LeProductCategory.MenuManager = Me.LDBarManager
        Me.LeProductCategory.Name = "LeProductCategory"
        Me.LeProductCategory.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LeProductCategory.Properties.Appearance.Options.UseBackColor = True
        Me.LeProductCategory.Properties.Appearance.Options.UseFont = True
        Me.LeProductCategory.Properties.Appearance.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.LeProductCategory.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceDisabled.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.LeProductCategory.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceDropDown.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.LeProductCategory.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.LeProductCategory.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceFocused.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.LeProductCategory.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.LeProductCategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LeProductCategory.Properties.NullText = ""
        Me.LeProductCategory.Properties.PopupSizeable = False
        Me.LeProductCategory.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.LeProductCategory.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.LeProductCategory.Properties.ShowPopupShadow = False
        Me.LeProductCategory.Size = New System.Drawing.Size(91, 22)
        Me.LeProductCategory.StyleController = Me.LayoutControl1
        Me.LeProductCategory.TabIndex = 11
        '
        'SpRightChar
        '
        Me.SpRightChar.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpRightChar.Location = New System.Drawing.Point(480, 387)
        Me.SpRightChar.Margin = New System.Windows.Forms.Padding(2)
        Me.SpRightChar.MenuManager = Me.LDBarManager
        Me.SpRightChar.Name = "SpRightChar"
        Me.SpRightChar.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.SpRightChar.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpRightChar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SpRightChar.Properties.Appearance.Options.UseBackColor = True
        Me.SpRightChar.Properties.Appearance.Options.UseFont = True
        Me.SpRightChar.Properties.Appearance.Options.UseForeColor = True
        Me.SpRightChar.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.SpRightChar.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpRightChar.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.SpRightChar.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.SpRightChar.Properties.AppearanceDisabled.Options.UseFont = True
        Me.SpRightChar.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.SpRightChar.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.SpRightChar.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.SpRightChar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SpRightChar.Properties.MaxLength = 9
        Me.SpRightChar.Properties.MaxValue = New Decimal(New Integer() {9, 0, 0, 0})
        Me.SpRightChar.Properties.Tag = "SpinEdit"
        Me.SpRightChar.Size = New System.Drawing.Size(62, 22)
        Me.SpRightChar.StyleController = Me.LayoutControl1
        Me.SpRightChar.TabIndex = 10
        '
        'cTxtIncludeExcludeCode
        '
        Me.cTxtIncludeExcludeCode.Location = New System.Drawing.Point(237, 108)
        Me.cTxtIncludeExcludeCode.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtIncludeExcludeCode.MenuManager = Me.LDBarManager
        Me.cTxtIncludeExcludeCode.Name = "cTxtIncludeExcludeCode"
        Me.cTxtIncludeExcludeCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtIncludeExcludeCode.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtIncludeExcludeCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtIncludeExcludeCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtIncludeExcludeCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtIncludeExcludeCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtIncludeExcludeCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtIncludeExcludeCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtIncludeExcludeCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtIncludeExcludeCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtIncludeExcludeCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtIncludeExcludeCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtIncludeExcludeCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtIncludeExcludeCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtIncludeExcludeCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtIncludeExcludeCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtIncludeExcludeCode.Properties.Tag = "MaskTextBox"
        Me.cTxtIncludeExcludeCode.Size = New System.Drawing.Size(391, 22)
        Me.cTxtIncludeExcludeCode.StyleController = Me.LayoutControl1
        Me.cTxtIncludeExcludeCode.TabIndex = 4
        '
        'GrConFirmNumber
        '
        Me.GrConFirmNumber.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.GrConFirmNumber.Location = New System.Drawing.Point(635, 56)
        Me.GrConFirmNumber.MainView = Me.GrVwFirmNumber
        Me.GrConFirmNumber.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConFirmNumber.MenuManager = Me.LDBarManager
        Me.GrConFirmNumber.Name = "GrConFirmNumber"
        Me.GrConFirmNumber.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.GrConFirmNumber.Size = New System.Drawing.Size(187, 71)
        Me.GrConFirmNumber.TabIndex = 40
        Me.GrConFirmNumber.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwFirmNumber})
        '
        'GrVwFirmNumber
        '
        Me.GrVwFirmNumber.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.GrVwFirmNumber.DetailHeight = 253
        Me.GrVwFirmNumber.FixedLineWidth = 1
        Me.GrVwFirmNumber.GridControl = Me.GrConFirmNumber
        Me.GrVwFirmNumber.Name = "GrVwFirmNumber"
        Me.GrVwFirmNumber.OptionsBehavior.Editable = False
        Me.GrVwFirmNumber.OptionsView.ShowAutoFilterRow = True
        Me.GrVwFirmNumber.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "בחר"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.FieldName = "בחר"
        Me.GridColumn1.MinWidth = 15
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 34
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "שדה1"
        Me.GridColumn2.FieldName = "שדה1"
        Me.GridColumn2.MinWidth = 15
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 182
        '
        'cTxtDeliveryClientName
        '
        Me.cTxtDeliveryClientName.Enabled = False
        Me.cTxtDeliveryClientName.Location = New System.Drawing.Point(375, 257)
        Me.cTxtDeliveryClientName.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtDeliveryClientName.MenuManager = Me.LDBarManager
        Me.cTxtDeliveryClientName.Name = "cTxtDeliveryClientName"
        Me.cTxtDeliveryClientName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDeliveryClientName.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryClientName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDeliveryClientName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDeliveryClientName.Properties.Appearance.Options.UseFont = True
        Me.cTxtDeliveryClientName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDeliveryClientName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDeliveryClientName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryClientName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDeliveryClientName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDeliveryClientName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDeliveryClientName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDeliveryClientName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDeliveryClientName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryClientName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDeliveryClientName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDeliveryClientName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDeliveryClientName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDeliveryClientName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDeliveryClientName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryClientName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDeliveryClientName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDeliveryClientName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDeliveryClientName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDeliveryClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtDeliveryClientName.Properties.ReadOnly = True
        Me.cTxtDeliveryClientName.Size = New System.Drawing.Size(443, 22)
        Me.cTxtDeliveryClientName.StyleController = Me.LayoutControl1
        Me.cTxtDeliveryClientName.TabIndex = 35
        '
        'cTxtDeliveryCode
        '
        Me.cTxtDeliveryCode.Location = New System.Drawing.Point(238, 257)
        Me.cTxtDeliveryCode.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtDeliveryCode.MenuManager = Me.LDBarManager
        Me.cTxtDeliveryCode.Name = "cTxtDeliveryCode"
        Me.cTxtDeliveryCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDeliveryCode.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDeliveryCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDeliveryCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtDeliveryCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDeliveryCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDeliveryCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDeliveryCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDeliveryCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDeliveryCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDeliveryCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDeliveryCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDeliveryCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDeliveryCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDeliveryCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDeliveryCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDeliveryCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDeliveryCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDeliveryCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDeliveryCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDeliveryCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtDeliveryCode.Properties.MaxLength = 10
        Me.cTxtDeliveryCode.Size = New System.Drawing.Size(133, 22)
        Me.cTxtDeliveryCode.StyleController = Me.LayoutControl1
        Me.cTxtDeliveryCode.TabIndex = 8
        Me.cTxtDeliveryCode.ToolTip = "שדה זה מאפשר מחיקה/הקלדה של קוד לקוח משדר בצורה ידנית בעזרת מקלדת<br><br />עדיף  במידה ואת/ה יודע/ת קוד ספציפי של לקוח מהו בהקלדה <par />ללא צורך ביותר מדי לחצים על עכבר<br />,  בנוסף במידה ואת/ה מעוניין/נת למחוק קוד לקוח משדר קיים אז תוכל/י למחוק אותו בצורה יבשה<br><par />ולא בלחיצה עכבר על הכדור האדום(אשר מבטל עבורך קוד לקוח משדר שנבחר)."
        Me.cTxtDeliveryCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.cTxtDeliveryCode.ToolTipTitle = "הגדרות."
        '
        'cTxtdelCharInCode
        '
        Me.cTxtdelCharInCode.Location = New System.Drawing.Point(238, 231)
        Me.cTxtdelCharInCode.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtdelCharInCode.MenuManager = Me.LDBarManager
        Me.cTxtdelCharInCode.Name = "cTxtdelCharInCode"
        Me.cTxtdelCharInCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtdelCharInCode.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtdelCharInCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtdelCharInCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtdelCharInCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtdelCharInCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtdelCharInCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtdelCharInCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtdelCharInCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtdelCharInCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtdelCharInCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtdelCharInCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtdelCharInCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtdelCharInCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtdelCharInCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtdelCharInCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtdelCharInCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtdelCharInCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtdelCharInCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtdelCharInCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtdelCharInCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtdelCharInCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtdelCharInCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtdelCharInCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtdelCharInCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtdelCharInCode.Properties.MaxLength = 1
        Me.cTxtdelCharInCode.Size = New System.Drawing.Size(133, 22)
        Me.cTxtdelCharInCode.StyleController = Me.LayoutControl1
        Me.cTxtdelCharInCode.TabIndex = 6
        '
        'cTxtJobbingClient
        '
        Me.cTxtJobbingClient.Location = New System.Drawing.Point(236, 166)
        Me.cTxtJobbingClient.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtJobbingClient.MenuManager = Me.LDBarManager
        Me.cTxtJobbingClient.Name = "cTxtJobbingClient"
        Me.cTxtJobbingClient.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtJobbingClient.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClient.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtJobbingClient.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtJobbingClient.Properties.Appearance.Options.UseFont = True
        Me.cTxtJobbingClient.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtJobbingClient.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtJobbingClient.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClient.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtJobbingClient.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtJobbingClient.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtJobbingClient.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtJobbingClient.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtJobbingClient.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClient.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtJobbingClient.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtJobbingClient.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtJobbingClient.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtJobbingClient.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtJobbingClient.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClient.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtJobbingClient.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtJobbingClient.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtJobbingClient.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtJobbingClient.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtJobbingClient.Properties.MaxLength = 10
        Me.cTxtJobbingClient.Size = New System.Drawing.Size(130, 22)
        Me.cTxtJobbingClient.StyleController = Me.LayoutControl1
        Me.cTxtJobbingClient.TabIndex = 5
        Me.cTxtJobbingClient.ToolTip = "שדה זה מאפשר מחיקה/הקלדה של קוד לקוח משדר בצורה ידנית בעזרת מקלדת<br><br />עדיף  במידה ואת/ה יודע/ת קוד ספציפי של לקוח מהו בהקלדה <par />ללא צורך ביותר מדי לחצים על עכבר<br />,  בנוסף במידה ואת/ה מעוניין/נת למחוק קוד לקוח משדר קיים אז תוכל/י למחוק אותו בצורה יבשה<br><par />ולא בלחיצה עכבר על הכדור האדום(אשר מבטל עבורך קוד לקוח משדר שנבחר)."
        Me.cTxtJobbingClient.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.cTxtJobbingClient.ToolTipTitle = "הגדרות."
        '
        'cTxtTerminalNo
        '
        Me.cTxtTerminalNo.Location = New System.Drawing.Point(237, 82)
        Me.cTxtTerminalNo.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtTerminalNo.MenuManager = Me.LDBarManager
        Me.cTxtTerminalNo.Name = "cTxtTerminalNo"
        Me.cTxtTerminalNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTerminalNo.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminalNo.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTerminalNo.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTerminalNo.Properties.Appearance.Options.UseFont = True
        Me.cTxtTerminalNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTerminalNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTerminalNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminalNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTerminalNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTerminalNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTerminalNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTerminalNo.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTerminalNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminalNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTerminalNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTerminalNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTerminalNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTerminalNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTerminalNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminalNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTerminalNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTerminalNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTerminalNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTerminalNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtTerminalNo.Properties.MaxLength = 6
        Me.cTxtTerminalNo.Properties.Tag = "MaskTextBox"
        Me.cTxtTerminalNo.Size = New System.Drawing.Size(208, 22)
        Me.cTxtTerminalNo.StyleController = Me.LayoutControl1
        Me.cTxtTerminalNo.TabIndex = 2
        '
        'CmbFirmNumber
        '
        Me.CmbFirmNumber.Location = New System.Drawing.Point(237, 30)
        Me.CmbFirmNumber.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbFirmNumber.MenuManager = Me.LDBarManager
        Me.CmbFirmNumber.Name = "CmbFirmNumber"
        Me.CmbFirmNumber.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbFirmNumber.Properties.Appearance.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.Appearance.Options.UseFont = True
        Me.CmbFirmNumber.Properties.Appearance.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbFirmNumber.Properties.AppearanceFocused.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbFirmNumber.Size = New System.Drawing.Size(391, 22)
        Me.CmbFirmNumber.StyleController = Me.LayoutControl1
        Me.CmbFirmNumber.TabIndex = 0
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.TextEdit4
        Me.LayoutControlItem26.CustomizationFormText = "LayoutControlItem26"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(304, 0)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(555, 26)
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(37, 14)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(830, 431)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceItemCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup5.CustomizationFormText = "Main"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.LayoutControlGroup4, Me.LayoutControlGroup10, Me.LayoutControlGroup7, Me.LayoutControlGroup11, Me.LayoutControlItem8, Me.LayoutControlItem5, Me.LayoutControlGroup6, Me.LayoutControlItem34, Me.LayoutControlItem31, Me.SimpleLabelItem1, Me.SimpleLabelItem2, Me.SimpleLabelItem3, Me.SimpleLabelItem4, Me.SimpleLabelItem5, Me.EmptySpaceItem2})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "Main"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(830, 431)
        Me.LayoutControlGroup5.Text = "נתונים"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cTxtTerminalNo
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(232, 52)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(212, 26)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem13, Me.SimpleLabelItem6})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 4, 4, 4)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(824, 65)
        Me.LayoutControlGroup2.Text = "לקוח מבצע"
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cTxtJobbingClient
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(228, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(134, 26)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.cTxtJobbingClientName
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(362, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(452, 26)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem6.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(228, 26)
        Me.SimpleLabelItem6.Text = "קוד לקוח מבצע:"
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(167, 16)
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem4, Me.SimpleLabelItem7, Me.SimpleLabelItem8, Me.SimpleLabelItem10})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 169)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 4, 4, 4)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(824, 91)
        Me.LayoutControlGroup4.Text = "לקוח משדר"
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cTxtdelCharInCode
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(230, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(137, 26)
        Me.LayoutControlItem11.Text = "תו לקוח משדר:"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.cTxtDeliveryCode
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(230, 26)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(137, 26)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cTxtDeliveryClientName
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(367, 26)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(447, 26)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.CmbcharAppearanceIncode
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(578, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(236, 26)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem7.Name = "SimpleLabelItem7"
        Me.SimpleLabelItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(230, 26)
        Me.SimpleLabelItem7.Text = "תו לקוח משדר:"
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(148, 16)
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(0, 26)
        Me.SimpleLabelItem8.Name = "SimpleLabelItem8"
        Me.SimpleLabelItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(230, 26)
        Me.SimpleLabelItem8.Text = "קוד לקוח מבצע:"
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(148, 16)
        '
        'SimpleLabelItem10
        '
        Me.SimpleLabelItem10.AllowHotTrack = False
        Me.SimpleLabelItem10.Location = New System.Drawing.Point(367, 0)
        Me.SimpleLabelItem10.Name = "SimpleLabelItem10"
        Me.SimpleLabelItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem10.Size = New System.Drawing.Size(211, 26)
        Me.SimpleLabelItem10.Text = "שם לקוח משדר:"
        Me.SimpleLabelItem10.TextSize = New System.Drawing.Size(148, 16)
        '
        'LayoutControlGroup10
        '
        Me.LayoutControlGroup10.AppearanceGroup.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup10.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup10.CustomizationFormText = "LayoutControlGroup10"
        Me.LayoutControlGroup10.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem18})
        Me.LayoutControlGroup10.Location = New System.Drawing.Point(627, 0)
        Me.LayoutControlGroup10.Name = "LayoutControlGroup10"
        Me.LayoutControlGroup10.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup10.Size = New System.Drawing.Size(197, 104)
        Me.LayoutControlGroup10.Text = "מספרי רסיט"
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.GrConFirmNumber
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(191, 75)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.CustomizationFormText = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem6, Me.SimpleLabelItem11, Me.SimpleLabelItem12, Me.EmptySpaceItem1})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 325)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 4, 4, 4)
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(548, 75)
        Me.LayoutControlGroup7.Text = "אופי מוצר"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.SpRightChar
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(472, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(66, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.SPLeftChar
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(232, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(99, 26)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'SimpleLabelItem11
        '
        Me.SimpleLabelItem11.AllowHotTrack = False
        Me.SimpleLabelItem11.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem11.Name = "SimpleLabelItem11"
        Me.SimpleLabelItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem11.Size = New System.Drawing.Size(232, 26)
        Me.SimpleLabelItem11.Text = "תו בסוד הלקוח:"
        Me.SimpleLabelItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem11.TextSize = New System.Drawing.Size(93, 16)
        '
        'SimpleLabelItem12
        '
        Me.SimpleLabelItem12.AllowHotTrack = False
        Me.SimpleLabelItem12.Location = New System.Drawing.Point(331, 0)
        Me.SimpleLabelItem12.Name = "SimpleLabelItem12"
        Me.SimpleLabelItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem12.Size = New System.Drawing.Size(141, 26)
        Me.SimpleLabelItem12.Text = "סוג מוצר:"
        Me.SimpleLabelItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem12.TextSize = New System.Drawing.Size(129, 16)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 26)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(538, 10)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup11
        '
        Me.LayoutControlGroup11.CustomizationFormText = "לקוח - מוקרן"
        Me.LayoutControlGroup11.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem12, Me.LayoutControlItem33, Me.SimpleLabelItem9})
        Me.LayoutControlGroup11.Location = New System.Drawing.Point(0, 260)
        Me.LayoutControlGroup11.Name = "LayoutControlGroup11"
        Me.LayoutControlGroup11.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 4, 4, 4)
        Me.LayoutControlGroup11.Size = New System.Drawing.Size(824, 65)
        Me.LayoutControlGroup11.Text = "לקוח - מוקרן"
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.cTxtProClient
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(232, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(135, 26)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.cTxtProClientName
        Me.LayoutControlItem33.CustomizationFormText = "LayoutControlItem33"
        Me.LayoutControlItem33.Location = New System.Drawing.Point(367, 0)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(447, 26)
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem33.TextVisible = False
        '
        'SimpleLabelItem9
        '
        Me.SimpleLabelItem9.AllowHotTrack = False
        Me.SimpleLabelItem9.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem9.Name = "SimpleLabelItem9"
        Me.SimpleLabelItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem9.Size = New System.Drawing.Size(232, 26)
        Me.SimpleLabelItem9.Text = "קוד לקוח מבצע:"
        Me.SimpleLabelItem9.TextSize = New System.Drawing.Size(148, 16)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ChkInternalTerminal
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(604, 52)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(23, 26)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtIncludeExcludeCode
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(232, 78)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(395, 26)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.AppearanceGroup.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup6.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup6.CustomizationFormText = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.SimpleLabelItem13})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(548, 325)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 4, 4, 4)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(276, 63)
        Me.LayoutControlGroup6.Text = "קטגורית מוצר:"
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.LeProductCategory
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(171, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'SimpleLabelItem13
        '
        Me.SimpleLabelItem13.AllowHotTrack = False
        Me.SimpleLabelItem13.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem13.Name = "SimpleLabelItem13"
        Me.SimpleLabelItem13.Size = New System.Drawing.Size(171, 26)
        Me.SimpleLabelItem13.Text = "הצג קטגוריה בנייר רשומה:"
        Me.SimpleLabelItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem13.TextSize = New System.Drawing.Size(148, 16)
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.CmbFirmNumber
        Me.LayoutControlItem34.CustomizationFormText = "LayoutControlItem34"
        Me.LayoutControlItem34.Location = New System.Drawing.Point(232, 0)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(395, 26)
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem34.TextVisible = False
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.leexchangeCode
        Me.LayoutControlItem31.CustomizationFormText = "LayoutControlItem31"
        Me.LayoutControlItem31.Location = New System.Drawing.Point(232, 26)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(395, 26)
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem31.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(232, 26)
        Me.SimpleLabelItem1.Text = "מספרי רסיט"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(167, 16)
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 26)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(232, 26)
        Me.SimpleLabelItem2.Text = "מזהה דפדפן:"
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(167, 16)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 52)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(232, 20)
        Me.SimpleLabelItem3.Text = "מסף פנימי:"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(167, 16)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(232, 32)
        Me.SimpleLabelItem4.Text = "מסך/התקן אינכלוד אקסלוד:"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(167, 16)
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(444, 52)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(160, 26)
        Me.SimpleLabelItem5.Text = "מסוף פנימי:"
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(148, 16)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(548, 388)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(276, 12)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.grConTerminalParameter)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 419)
        Me.LayoutControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup8
        Me.LayoutControl2.Size = New System.Drawing.Size(851, 222)
        Me.LayoutControl2.TabIndex = 5
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'grConTerminalParameter
        '
        Me.grConTerminalParameter.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.grConTerminalParameter.Location = New System.Drawing.Point(2, 2)
        Me.grConTerminalParameter.MainView = Me.grVwTerminalParam
        Me.grConTerminalParameter.Margin = New System.Windows.Forms.Padding(2)
        Me.grConTerminalParameter.MenuManager = Me.LDBarManager
        Me.grConTerminalParameter.Name = "grConTerminalParameter"
        Me.grConTerminalParameter.Size = New System.Drawing.Size(847, 218)
        Me.grConTerminalParameter.TabIndex = 4
        Me.grConTerminalParameter.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwTerminalParam})
        '
        'grVwTerminalParam
        '
        Me.grVwTerminalParam.Appearance.HeaderPanel.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwTerminalParam.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwTerminalParam.ColumnPanelRowHeight = 14
        Me.grVwTerminalParam.DetailHeight = 253
        Me.grVwTerminalParam.FixedLineWidth = 1
        Me.grVwTerminalParam.GridControl = Me.grConTerminalParameter
        Me.grVwTerminalParam.Name = "grVwTerminalParam"
        Me.grVwTerminalParam.OptionsBehavior.Editable = False
        Me.grVwTerminalParam.OptionsPrint.AutoWidth = False
        Me.grVwTerminalParam.OptionsView.ColumnAutoWidth = False
        Me.grVwTerminalParam.OptionsView.ShowAutoFilterRow = True
        Me.grVwTerminalParam.OptionsView.ShowFooter = True
        Me.grVwTerminalParam.OptionsView.ShowGroupPanel = False
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.CustomizationFormText = "LayoutControlGroup8"
        Me.LayoutControlGroup8.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup8.GroupBordersVisible = False
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14})
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(851, 222)
        Me.LayoutControlGroup8.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.grConTerminalParameter
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(851, 222)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'DnFillDisplay1
        '
        Me.DnFillDisplay1.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DnFillDisplay1.Appearance.Options.UseFont = True
        Me.DnFillDisplay1.Buttons.Append.Visible = False
        Me.DnFillDisplay1.Buttons.CancelEdit.Visible = False
        Me.DnFillDisplay1.Buttons.EndEdit.Visible = False
        Me.DnFillDisplay1.Buttons.NextPage.Visible = False
        Me.DnFillDisplay1.Buttons.PrevPage.Visible = False
        Me.DnFillDisplay1.Buttons.Remove.Enabled = False
        Me.DnFillDisplay1.Buttons.Remove.Visible = False
        Me.DnFillDisplay1.Location = New System.Drawing.Point(534, 0)
        Me.DnFillDisplay1.Margin = New System.Windows.Forms.Padding(2)
        Me.DnFillDisplay1.Name = "DnFillDisplay1"
        Me.DnFillDisplay1.Size = New System.Drawing.Size(157, 22)
        Me.DnFillDisplay1.TabIndex = 18
        Me.DnFillDisplay1.Text = "DataNavigator1"
        Me.DnFillDisplay1.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'FrmLdBackOfficeTerminal
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(851, 641)
        Me.Controls.Add(Me.DnFillDisplay1)
        Me.Controls.Add(Me.LayoutControl2)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("FrmLdBackOfficeTerminal.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "FrmLdBackOfficeTerminal"
        Me.Text = "اعدادات البيانات الاساسيه للموبايل"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.leexchangeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkInternalTerminal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtProClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtProClient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbcharAppearanceIncode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtJobbingClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPLeftChar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeProductCategory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpRightChar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtIncludeExcludeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConFirmNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwFirmNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDeliveryClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDeliveryCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtdelCharInCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtJobbingClient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTerminalNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbFirmNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.grConTerminalParameter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwTerminalParam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
