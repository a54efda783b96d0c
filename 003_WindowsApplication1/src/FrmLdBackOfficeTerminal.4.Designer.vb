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
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.ChkInternalTerminal = New DevExpress.XtraEditors.CheckEdit()
        Me.cTxtProClientName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtBlankCode = New DevExpress.XtraEditors.TextEdit()
        Me.CmbcharAppearanceIncode = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cTxtJobbingClientName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.TextEdit4 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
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
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup10 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup11 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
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
        CType(Me.cTxtBlankCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.LDBarManager.MaxItemId = 0
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlTop.Size = New System.Drawing.Size(720, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 618)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlBottom.Size = New System.Drawing.Size(720, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 589)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(720, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 589)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "sendxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "viewonweb_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "cancel_16x16.png")
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "ADD.png")
        Me.ImageCollection.Images.SetKeyName(1, "EDIT.png")
        Me.ImageCollection.Images.SetKeyName(2, "DELETE.png")
        Me.ImageCollection.Images.SetKeyName(3, "SAVE.png")
        Me.ImageCollection.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.ImageCollection.Images.SetKeyName(5, "SEARCH.png")
        Me.ImageCollection.Images.SetKeyName(6, "LD_Browse.png")
        Me.ImageCollection.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.leexchangeCode)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.LabelControl12)
        Me.LayoutControl1.Controls.Add(Me.ChkInternalTerminal)
        Me.LayoutControl1.Controls.Add(Me.cTxtProClientName)
        Me.LayoutControl1.Controls.Add(Me.LabelControl13)
        Me.LayoutControl1.Controls.Add(Me.cTxtBlankCode)
        Me.LayoutControl1.Controls.Add(Me.CmbcharAppearanceIncode)
        Me.LayoutControl1.Controls.Add(Me.cTxtJobbingClientName)
        Me.LayoutControl1.Controls.Add(Me.LabelControl11)
        Me.LayoutControl1.Controls.Add(Me.LabelControl10)
        Me.LayoutControl1.Controls.Add(Me.TextEdit4)
        Me.LayoutControl1.Controls.Add(Me.LabelControl8)
        Me.LayoutControl1.Controls.Add(Me.LabelControl7)
        Me.LayoutControl1.Controls.Add(Me.LabelControl6)
        Me.LayoutControl1.Controls.Add(Me.LabelControl9)
        Me.LayoutControl1.Controls.Add(Me.LabelControl5)
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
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
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(903, 286, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(720, 434)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'leexchangeCode
        '
        Me.leexchangeCode.Location = New System.Drawing.Point(120, 55)
        Me.leexchangeCode.MenuManager = Me.LDBarManager
        Me.leexchangeCode.Name = "leexchangeCode"
        Me.leexchangeCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.leexchangeCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchangeCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.leexchangeCode.Properties.Appearance.Options.UseBackColor = True
        Me.leexchangeCode.Properties.Appearance.Options.UseFont = True
        Me.leexchangeCode.Properties.Appearance.Options.UseForeColor = True
        Me.leexchangeCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.leexchangeCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchangeCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.leexchangeCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.leexchangeCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.leexchangeCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.leexchangeCode.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.leexchangeCode.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchangeCode.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.leexchangeCode.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.leexchangeCode.Properties.AppearanceDropDown.Options.UseFont = True
        Me.leexchangeCode.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.leexchangeCode.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.leexchangeCode.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchangeCode.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.leexchangeCode.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.leexchangeCode.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.leexchangeCode.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.leexchangeCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.leexchangeCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchangeCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.leexchangeCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.leexchangeCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.leexchangeCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.leexchangeCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.leexchangeCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchangeCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.leexchangeCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.leexchangeCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.leexchangeCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.leexchangeCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leexchangeCode.Properties.MaxLength = 4
        Me.leexchangeCode.Properties.NullText = ""
        Me.leexchangeCode.Properties.PopupSizeable = False
        Me.leexchangeCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leexchangeCode.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.leexchangeCode.Properties.ShowPopupShadow = False
        Me.leexchangeCode.Size = New System.Drawing.Size(271, 24)
        Me.leexchangeCode.StyleController = Me.LayoutControl1
        Me.leexchangeCode.TabIndex = 78
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.Location = New System.Drawing.Point(5, 27)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(111, 20)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 75
        Me.LabelControl1.Text = " Firm Number"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl12.Location = New System.Drawing.Point(215, 83)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl12.Size = New System.Drawing.Size(125, 20)
        Me.LabelControl12.StyleController = Me.LayoutControl1
        Me.LabelControl12.TabIndex = 73
        Me.LabelControl12.Text = " Internal Terminal #"
        '
        'ChkInternalTerminal
        '
        Me.ChkInternalTerminal.Location = New System.Drawing.Point(344, 83)
        Me.ChkInternalTerminal.MenuManager = Me.LDBarManager
        Me.ChkInternalTerminal.Name = "ChkInternalTerminal"
        Me.ChkInternalTerminal.Properties.Caption = ""
        Me.ChkInternalTerminal.Size = New System.Drawing.Size(47, 19)
        Me.ChkInternalTerminal.StyleController = Me.LayoutControl1
        Me.ChkInternalTerminal.TabIndex = 3
        '
        'cTxtProClientName
        '
        Me.cTxtProClientName.Enabled = False
        Me.cTxtProClientName.Location = New System.Drawing.Point(299, 329)
        Me.cTxtProClientName.MenuManager = Me.LDBarManager
        Me.cTxtProClientName.Name = "cTxtProClientName"
        Me.cTxtProClientName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtProClientName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtProClientName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtProClientName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtProClientName.Properties.Appearance.Options.UseFont = True
        Me.cTxtProClientName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtProClientName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtProClientName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtProClientName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtProClientName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtProClientName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtProClientName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtProClientName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtProClientName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtProClientName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtProClientName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtProClientName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtProClientName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtProClientName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtProClientName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtProClientName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtProClientName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtProClientName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtProClientName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtProClientName.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtProClientName.Properties.ReadOnly = True
        Me.cTxtProClientName.Size = New System.Drawing.Size(408, 24)
        Me.cTxtProClientName.StyleController = Me.LayoutControl1
        Me.cTxtProClientName.TabIndex = 71
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl13.Location = New System.Drawing.Point(8, 329)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl13.Size = New System.Drawing.Size(107, 20)
        Me.LabelControl13.StyleController = Me.LayoutControl1
        Me.LabelControl13.TabIndex = 70
        Me.LabelControl13.Text = " Client Code"
        '
        'cTxtBlankCode
        '
        Me.cTxtBlankCode.Location = New System.Drawing.Point(119, 329)
        Me.cTxtBlankCode.MenuManager = Me.LDBarManager
        Me.cTxtBlankCode.Name = "cTxtBlankCode"
        Me.cTxtBlankCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtBlankCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBlankCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtBlankCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtBlankCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtBlankCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtBlankCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtBlankCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBlankCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBlankCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtBlankCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtBlankCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtBlankCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtBlankCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBlankCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtBlankCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtBlankCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtBlankCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtBlankCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtBlankCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBlankCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBlankCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtBlankCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtBlankCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtBlankCode.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtBlankCode.Properties.MaxLength = 10
        Me.cTxtBlankCode.Size = New System.Drawing.Size(176, 24)
        Me.cTxtBlankCode.StyleController = Me.LayoutControl1
        Me.cTxtBlankCode.TabIndex = 9
        Me.cTxtBlankCode.ToolTip = "Press F2 For Client Code"
        Me.cTxtBlankCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.cTxtBlankCode.ToolTipTitle = "ClientCode"
        '
        'CmbcharAppearanceIncode
        '
        Me.CmbcharAppearanceIncode.EditValue = "Starting"
        Me.CmbcharAppearanceIncode.Location = New System.Drawing.Point(429, 235)
        Me.CmbcharAppearanceIncode.MenuManager = Me.LDBarManager
        Me.CmbcharAppearanceIncode.Name = "CmbcharAppearanceIncode"
        Me.CmbcharAppearanceIncode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbcharAppearanceIncode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbcharAppearanceIncode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbcharAppearanceIncode.Properties.Appearance.Options.UseBackColor = True
        Me.CmbcharAppearanceIncode.Properties.Appearance.Options.UseFont = True
        Me.CmbcharAppearanceIncode.Properties.Appearance.Options.UseForeColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbcharAppearanceIncode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbcharAppearanceIncode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbcharAppearanceIncode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbcharAppearanceIncode.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CmbcharAppearanceIncode.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbcharAppearanceIncode.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbcharAppearanceIncode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CmbcharAppearanceIncode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbcharAppearanceIncode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbcharAppearanceIncode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CmbcharAppearanceIncode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbcharAppearanceIncode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbcharAppearanceIncode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbcharAppearanceIncode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbcharAppearanceIncode.Properties.Items.AddRange(New Object() {"Starting", "Ending ", "In-Between", "-Starting", "-Ending"})
        Me.CmbcharAppearanceIncode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CmbcharAppearanceIncode.Size = New System.Drawing.Size(278, 24)
        Me.CmbcharAppearanceIncode.StyleController = Me.LayoutControl1
        Me.CmbcharAppearanceIncode.TabIndex = 7
        '
        'cTxtJobbingClientName
        '
        Me.cTxtJobbingClientName.Enabled = False
        Me.cTxtJobbingClientName.Location = New System.Drawing.Point(296, 169)
        Me.cTxtJobbingClientName.MenuManager = Me.LDBarManager
        Me.cTxtJobbingClientName.Name = "cTxtJobbingClientName"
        Me.cTxtJobbingClientName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtJobbingClientName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClientName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtJobbingClientName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtJobbingClientName.Properties.Appearance.Options.UseFont = True
        Me.cTxtJobbingClientName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtJobbingClientName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtJobbingClientName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClientName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtJobbingClientName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtJobbingClientName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtJobbingClientName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtJobbingClientName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtJobbingClientName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClientName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtJobbingClientName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtJobbingClientName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtJobbingClientName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtJobbingClientName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtJobbingClientName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClientName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtJobbingClientName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtJobbingClientName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtJobbingClientName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtJobbingClientName.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtJobbingClientName.Properties.ReadOnly = True
        Me.cTxtJobbingClientName.Size = New System.Drawing.Size(411, 24)
        Me.cTxtJobbingClientName.StyleController = Me.LayoutControl1
        Me.cTxtJobbingClientName.TabIndex = 65
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl11.Location = New System.Drawing.Point(188, 395)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Padding = New System.Windows.Forms.Padding(4, 2, 0, 0)
        Me.LabelControl11.Size = New System.Drawing.Size(123, 20)
        Me.LabelControl11.StyleController = Me.LayoutControl1
        Me.LabelControl11.TabIndex = 62
        Me.LabelControl11.Text = "Right Characters"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl10.Location = New System.Drawing.Point(8, 395)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl10.Size = New System.Drawing.Size(109, 20)
        Me.LabelControl10.StyleController = Me.LayoutControl1
        Me.LabelControl10.TabIndex = 61
        Me.LabelControl10.Text = "Left Characters"
        '
        'TextEdit4
        '
        Me.TextEdit4.Location = New System.Drawing.Point(469, 214)
        Me.TextEdit4.MenuManager = Me.LDBarManager
        Me.TextEdit4.Name = "TextEdit4"
        Me.TextEdit4.Size = New System.Drawing.Size(408, 22)
        Me.TextEdit4.StyleController = Me.LayoutControl1
        Me.TextEdit4.TabIndex = 59
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl8.Location = New System.Drawing.Point(8, 263)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl8.Size = New System.Drawing.Size(107, 20)
        Me.LabelControl8.StyleController = Me.LayoutControl1
        Me.LabelControl8.TabIndex = 58
        Me.LabelControl8.Text = " Client Code"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl7.Location = New System.Drawing.Point(298, 235)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Padding = New System.Windows.Forms.Padding(4, 2, 0, 0)
        Me.LabelControl7.Size = New System.Drawing.Size(127, 20)
        Me.LabelControl7.StyleController = Me.LayoutControl1
        Me.LabelControl7.TabIndex = 57
        Me.LabelControl7.Text = " Appearance"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl6.Location = New System.Drawing.Point(8, 235)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl6.Size = New System.Drawing.Size(107, 20)
        Me.LabelControl6.StyleController = Me.LayoutControl1
        Me.LabelControl6.TabIndex = 56
        Me.LabelControl6.Text = " Character"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl9.Location = New System.Drawing.Point(384, 395)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl9.Size = New System.Drawing.Size(135, 20)
        Me.LabelControl9.StyleController = Me.LayoutControl1
        Me.LabelControl9.TabIndex = 60
        Me.LabelControl9.Text = "Product Description"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl5.Location = New System.Drawing.Point(8, 169)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl5.Size = New System.Drawing.Size(107, 20)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 55
        Me.LabelControl5.Text = " Client Code"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl4.Location = New System.Drawing.Point(5, 111)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl4.Size = New System.Drawing.Size(206, 20)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 54
        Me.LabelControl4.Text = " Transaction Beginning With"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl3.Location = New System.Drawing.Point(5, 83)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl3.Size = New System.Drawing.Size(111, 20)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 53
        Me.LabelControl3.Text = " Terminal#"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl2.Location = New System.Drawing.Point(5, 55)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(111, 20)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 52
        Me.LabelControl2.Text = " Exchange"
        '
        'SPLeftChar
        '
        Me.SPLeftChar.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SPLeftChar.Location = New System.Drawing.Point(121, 395)
        Me.SPLeftChar.MenuManager = Me.LDBarManager
        Me.SPLeftChar.Name = "SPLeftChar"
        Me.SPLeftChar.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.SPLeftChar.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPLeftChar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SPLeftChar.Properties.Appearance.Options.UseBackColor = True
        Me.SPLeftChar.Properties.Appearance.Options.UseFont = True
        Me.SPLeftChar.Properties.Appearance.Options.UseForeColor = True
        Me.SPLeftChar.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.SPLeftChar.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPLeftChar.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.SPLeftChar.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.SPLeftChar.Properties.AppearanceDisabled.Options.UseFont = True
        Me.SPLeftChar.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.SPLeftChar.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.SPLeftChar.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPLeftChar.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.SPLeftChar.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.SPLeftChar.Properties.AppearanceFocused.Options.UseFont = True
        Me.SPLeftChar.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.SPLeftChar.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.SPLeftChar.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPLeftChar.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.SPLeftChar.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.SPLeftChar.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.SPLeftChar.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.SPLeftChar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SPLeftChar.Properties.MaxLength = 9
        Me.SPLeftChar.Properties.MaxValue = New Decimal(New Integer() {9, 0, 0, 0})
        Me.SPLeftChar.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]."
        Me.SPLeftChar.Size = New System.Drawing.Size(63, 24)
        Me.SPLeftChar.StyleController = Me.LayoutControl1
        Me.SPLeftChar.TabIndex = 9
        '
        'LeProductCategory
        '
        Me.LeProductCategory.Location = New System.Drawing.Point(523, 395)
        Me.LeProductCategory.MenuManager = Me.LDBarManager
        Me.LeProductCategory.Name = "LeProductCategory"
        Me.LeProductCategory.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LeProductCategory.Properties.Appearance.Options.UseBackColor = True
        Me.LeProductCategory.Properties.Appearance.Options.UseFont = True
        Me.LeProductCategory.Properties.Appearance.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.LeProductCategory.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceDisabled.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.LeProductCategory.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceDropDown.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.LeProductCategory.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.LeProductCategory.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceFocused.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.LeProductCategory.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.LeProductCategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LeProductCategory.Properties.NullText = ""
        Me.LeProductCategory.Properties.PopupSizeable = False
        Me.LeProductCategory.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.LeProductCategory.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.LeProductCategory.Properties.ShowPopupShadow = False
        Me.LeProductCategory.Size = New System.Drawing.Size(184, 24)
        Me.LeProductCategory.StyleController = Me.LayoutControl1
        Me.LeProductCategory.TabIndex = 11
        '
        'SpRightChar
        '
        Me.SpRightChar.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpRightChar.Location = New System.Drawing.Point(315, 395)
        Me.SpRightChar.MenuManager = Me.LDBarManager
        Me.SpRightChar.Name = "SpRightChar"
        Me.SpRightChar.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.SpRightChar.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpRightChar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SpRightChar.Properties.Appearance.Options.UseBackColor = True
        Me.SpRightChar.Properties.Appearance.Options.UseFont = True
        Me.SpRightChar.Properties.Appearance.Options.UseForeColor = True
        Me.SpRightChar.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.SpRightChar.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpRightChar.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.SpRightChar.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.SpRightChar.Properties.AppearanceDisabled.Options.UseFont = True
        Me.SpRightChar.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.SpRightChar.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.SpRightChar.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.SpRightChar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SpRightChar.Properties.MaxLength = 9
        Me.SpRightChar.Properties.MaxValue = New Decimal(New Integer() {9, 0, 0, 0})
        Me.SpRightChar.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]."
        Me.SpRightChar.Size = New System.Drawing.Size(54, 24)
        Me.SpRightChar.StyleController = Me.LayoutControl1
        Me.SpRightChar.TabIndex = 10
        '
        'cTxtIncludeExcludeCode
        '
        Me.cTxtIncludeExcludeCode.Location = New System.Drawing.Point(215, 111)
        Me.cTxtIncludeExcludeCode.MenuManager = Me.LDBarManager
        Me.cTxtIncludeExcludeCode.Name = "cTxtIncludeExcludeCode"
        Me.cTxtIncludeExcludeCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtIncludeExcludeCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtIncludeExcludeCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtIncludeExcludeCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtIncludeExcludeCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtIncludeExcludeCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtIncludeExcludeCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtIncludeExcludeCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtIncludeExcludeCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtIncludeExcludeCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtIncludeExcludeCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtIncludeExcludeCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtIncludeExcludeCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtIncludeExcludeCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtIncludeExcludeCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtIncludeExcludeCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtIncludeExcludeCode.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtIncludeExcludeCode.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]"
        Me.cTxtIncludeExcludeCode.Size = New System.Drawing.Size(176, 24)
        Me.cTxtIncludeExcludeCode.StyleController = Me.LayoutControl1
        Me.cTxtIncludeExcludeCode.TabIndex = 4
        '
        'GrConFirmNumber
        '
        Me.GrConFirmNumber.Location = New System.Drawing.Point(398, 52)
        Me.GrConFirmNumber.MainView = Me.GrVwFirmNumber
        Me.GrConFirmNumber.MenuManager = Me.LDBarManager
        Me.GrConFirmNumber.Name = "GrConFirmNumber"
        Me.GrConFirmNumber.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.GrConFirmNumber.Size = New System.Drawing.Size(314, 80)
        Me.GrConFirmNumber.TabIndex = 40
        Me.GrConFirmNumber.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwFirmNumber})
        '
        'GrVwFirmNumber
        '
        Me.GrVwFirmNumber.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.GrVwFirmNumber.GridControl = Me.GrConFirmNumber
        Me.GrVwFirmNumber.Name = "GrVwFirmNumber"
        Me.GrVwFirmNumber.OptionsBehavior.Editable = False
        Me.GrVwFirmNumber.OptionsView.ShowAutoFilterRow = True
        Me.GrVwFirmNumber.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "Select"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.FieldName = "Select"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 45
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "Firm"
        Me.GridColumn2.FieldName = "Firm"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 243
        '
        'cTxtDeliveryClientName
        '
        Me.cTxtDeliveryClientName.Enabled = False
        Me.cTxtDeliveryClientName.Location = New System.Drawing.Point(298, 263)
        Me.cTxtDeliveryClientName.MenuManager = Me.LDBarManager
        Me.cTxtDeliveryClientName.Name = "cTxtDeliveryClientName"
        Me.cTxtDeliveryClientName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDeliveryClientName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryClientName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDeliveryClientName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDeliveryClientName.Properties.Appearance.Options.UseFont = True
        Me.cTxtDeliveryClientName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDeliveryClientName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDeliveryClientName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryClientName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDeliveryClientName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDeliveryClientName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDeliveryClientName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDeliveryClientName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDeliveryClientName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryClientName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDeliveryClientName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDeliveryClientName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDeliveryClientName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDeliveryClientName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDeliveryClientName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryClientName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDeliveryClientName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDeliveryClientName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDeliveryClientName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDeliveryClientName.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtDeliveryClientName.Properties.ReadOnly = True
        Me.cTxtDeliveryClientName.Size = New System.Drawing.Size(409, 24)
        Me.cTxtDeliveryClientName.StyleController = Me.LayoutControl1
        Me.cTxtDeliveryClientName.TabIndex = 35
        '
        'cTxtDeliveryCode
        '
        Me.cTxtDeliveryCode.Location = New System.Drawing.Point(119, 263)
        Me.cTxtDeliveryCode.MenuManager = Me.LDBarManager
        Me.cTxtDeliveryCode.Name = "cTxtDeliveryCode"
        Me.cTxtDeliveryCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDeliveryCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDeliveryCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDeliveryCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtDeliveryCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDeliveryCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDeliveryCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDeliveryCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDeliveryCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDeliveryCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDeliveryCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDeliveryCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDeliveryCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDeliveryCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDeliveryCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDeliveryCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDeliveryCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDeliveryCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDeliveryCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDeliveryCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDeliveryCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDeliveryCode.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtDeliveryCode.Properties.MaxLength = 10
        Me.cTxtDeliveryCode.Size = New System.Drawing.Size(175, 24)
        Me.cTxtDeliveryCode.StyleController = Me.LayoutControl1
        Me.cTxtDeliveryCode.TabIndex = 8
        Me.cTxtDeliveryCode.ToolTip = "Press F2 for Client Code"
        Me.cTxtDeliveryCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.cTxtDeliveryCode.ToolTipTitle = "ClientCode"
        '
        'cTxtdelCharInCode
        '
        Me.cTxtdelCharInCode.Location = New System.Drawing.Point(119, 235)
        Me.cTxtdelCharInCode.MenuManager = Me.LDBarManager
        Me.cTxtdelCharInCode.Name = "cTxtdelCharInCode"
        Me.cTxtdelCharInCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtdelCharInCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtdelCharInCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtdelCharInCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtdelCharInCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtdelCharInCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtdelCharInCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtdelCharInCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtdelCharInCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtdelCharInCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtdelCharInCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtdelCharInCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtdelCharInCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtdelCharInCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtdelCharInCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtdelCharInCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtdelCharInCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtdelCharInCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtdelCharInCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtdelCharInCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtdelCharInCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtdelCharInCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtdelCharInCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtdelCharInCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtdelCharInCode.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtdelCharInCode.Properties.MaxLength = 1
        Me.cTxtdelCharInCode.Size = New System.Drawing.Size(175, 24)
        Me.cTxtdelCharInCode.StyleController = Me.LayoutControl1
        Me.cTxtdelCharInCode.TabIndex = 6
        '
        'cTxtJobbingClient
        '
        Me.cTxtJobbingClient.Location = New System.Drawing.Point(119, 169)
        Me.cTxtJobbingClient.MenuManager = Me.LDBarManager
        Me.cTxtJobbingClient.Name = "cTxtJobbingClient"
        Me.cTxtJobbingClient.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtJobbingClient.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClient.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtJobbingClient.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtJobbingClient.Properties.Appearance.Options.UseFont = True
        Me.cTxtJobbingClient.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtJobbingClient.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtJobbingClient.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClient.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtJobbingClient.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtJobbingClient.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtJobbingClient.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtJobbingClient.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtJobbingClient.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClient.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtJobbingClient.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtJobbingClient.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtJobbingClient.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtJobbingClient.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtJobbingClient.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtJobbingClient.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtJobbingClient.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtJobbingClient.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtJobbingClient.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtJobbingClient.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtJobbingClient.Properties.MaxLength = 10
        Me.cTxtJobbingClient.Size = New System.Drawing.Size(173, 24)
        Me.cTxtJobbingClient.StyleController = Me.LayoutControl1
        Me.cTxtJobbingClient.TabIndex = 5
        Me.cTxtJobbingClient.ToolTip = "Press F2 for Client Code"
        Me.cTxtJobbingClient.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.cTxtJobbingClient.ToolTipTitle = "ClientCode"
        '
        'cTxtTerminalNo
        '
        Me.cTxtTerminalNo.Location = New System.Drawing.Point(120, 83)
        Me.cTxtTerminalNo.MenuManager = Me.LDBarManager
        Me.cTxtTerminalNo.Name = "cTxtTerminalNo"
        Me.cTxtTerminalNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTerminalNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminalNo.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTerminalNo.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTerminalNo.Properties.Appearance.Options.UseFont = True
        Me.cTxtTerminalNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTerminalNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTerminalNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminalNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTerminalNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTerminalNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTerminalNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTerminalNo.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTerminalNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminalNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTerminalNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTerminalNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTerminalNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTerminalNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTerminalNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminalNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTerminalNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTerminalNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTerminalNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTerminalNo.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtTerminalNo.Properties.MaxLength = 6
        Me.cTxtTerminalNo.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]"
        Me.cTxtTerminalNo.Size = New System.Drawing.Size(91, 24)
        Me.cTxtTerminalNo.StyleController = Me.LayoutControl1
        Me.cTxtTerminalNo.TabIndex = 2
        '
        'CmbFirmNumber
        '
        Me.CmbFirmNumber.Location = New System.Drawing.Point(120, 27)
        Me.CmbFirmNumber.MenuManager = Me.LDBarManager
        Me.CmbFirmNumber.Name = "CmbFirmNumber"
        Me.CmbFirmNumber.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbFirmNumber.Properties.Appearance.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.Appearance.Options.UseFont = True
        Me.CmbFirmNumber.Properties.Appearance.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbFirmNumber.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbFirmNumber.Size = New System.Drawing.Size(271, 24)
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
        Me.LayoutControlItem26.Text = "LayoutControlItem26"
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem26.TextToControlDistance = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(720, 434)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.LayoutControlGroup4, Me.LayoutControlGroup10, Me.LayoutControlGroup7, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlGroup11, Me.LayoutControlItem8, Me.LayoutControlItem29, Me.LayoutControlItem5, Me.LayoutControlItem21, Me.LayoutControlGroup6, Me.LayoutControlItem17, Me.LayoutControlItem34, Me.LayoutControlItem31})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(720, 434)
        Me.LayoutControlGroup5.Text = "Terminal Details"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cTxtTerminalNo
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(115, 56)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(95, 28)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem22, Me.LayoutControlItem13})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 112)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 5, 5, 5)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(714, 66)
        Me.LayoutControlGroup2.Text = "Transfer All Jobbing  Transaction to"
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cTxtJobbingClient
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(111, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(177, 28)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.LabelControl5
        Me.LayoutControlItem22.CustomizationFormText = "LayoutControlItem22"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(111, 28)
        Me.LayoutControlItem22.Text = "LayoutControlItem22"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextToControlDistance = 0
        Me.LayoutControlItem22.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.cTxtJobbingClientName
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(288, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(415, 28)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem25, Me.LayoutControlItem4})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 178)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 5, 5, 5)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(714, 94)
        Me.LayoutControlGroup4.Text = "Transfer All Delivery Transaction to"
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cTxtdelCharInCode
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(111, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(179, 28)
        Me.LayoutControlItem11.Text = "Character"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.cTxtDeliveryCode
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(111, 28)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(179, 28)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cTxtDeliveryClientName
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(290, 28)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(413, 28)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.LabelControl6
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(111, 28)
        Me.LayoutControlItem23.Text = "LayoutControlItem23"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextToControlDistance = 0
        Me.LayoutControlItem23.TextVisible = False
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.LabelControl7
        Me.LayoutControlItem24.CustomizationFormText = "LayoutControlItem24"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(290, 0)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(131, 28)
        Me.LayoutControlItem24.Text = "LayoutControlItem24"
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextToControlDistance = 0
        Me.LayoutControlItem24.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.LabelControl8
        Me.LayoutControlItem25.CustomizationFormText = "LayoutControlItem25"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(111, 28)
        Me.LayoutControlItem25.Text = "LayoutControlItem25"
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextToControlDistance = 0
        Me.LayoutControlItem25.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.CmbcharAppearanceIncode
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(421, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(282, 28)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlGroup10
        '
        Me.LayoutControlGroup10.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup10.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup10.CustomizationFormText = "LayoutControlGroup10"
        Me.LayoutControlGroup10.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem18})
        Me.LayoutControlGroup10.Location = New System.Drawing.Point(390, 0)
        Me.LayoutControlGroup10.Name = "LayoutControlGroup10"
        Me.LayoutControlGroup10.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup10.Size = New System.Drawing.Size(324, 112)
        Me.LayoutControlGroup10.Text = "Firm Number"
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.GrConFirmNumber
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(318, 84)
        Me.LayoutControlItem18.Text = "LayoutControlItem18"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.CustomizationFormText = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem6, Me.LayoutControlItem27, Me.LayoutControlItem28})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 338)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 5, 5, 5)
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(376, 68)
        Me.LayoutControlGroup7.Text = "Character to be left"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.SpRightChar
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(307, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(58, 30)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.SPLeftChar
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(113, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(67, 30)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.LabelControl10
        Me.LayoutControlItem27.CustomizationFormText = "LayoutControlItem27"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(113, 30)
        Me.LayoutControlItem27.Text = "LayoutControlItem27"
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem27.TextToControlDistance = 0
        Me.LayoutControlItem27.TextVisible = False
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.LabelControl11
        Me.LayoutControlItem28.CustomizationFormText = "LayoutControlItem28"
        Me.LayoutControlItem28.Location = New System.Drawing.Point(180, 0)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(127, 30)
        Me.LayoutControlItem28.Text = "LayoutControlItem28"
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem28.TextToControlDistance = 0
        Me.LayoutControlItem28.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.LabelControl2
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(115, 28)
        Me.LayoutControlItem19.Text = "LayoutControlItem19"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.LabelControl3
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem20"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(115, 28)
        Me.LayoutControlItem20.Text = "LayoutControlItem20"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextToControlDistance = 0
        Me.LayoutControlItem20.TextVisible = False
        '
        'LayoutControlGroup11
        '
        Me.LayoutControlGroup11.CustomizationFormText = "Pro Trades Transfer to"
        Me.LayoutControlGroup11.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem12, Me.LayoutControlItem32, Me.LayoutControlItem33})
        Me.LayoutControlGroup11.Location = New System.Drawing.Point(0, 272)
        Me.LayoutControlGroup11.Name = "LayoutControlGroup11"
        Me.LayoutControlGroup11.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 5, 5, 5)
        Me.LayoutControlGroup11.Size = New System.Drawing.Size(714, 66)
        Me.LayoutControlGroup11.Text = "Pro Trades Transfer to"
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.cTxtBlankCode
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(111, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(180, 28)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.LabelControl13
        Me.LayoutControlItem32.CustomizationFormText = "LayoutControlItem32"
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(111, 28)
        Me.LayoutControlItem32.Text = "LayoutControlItem32"
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem32.TextToControlDistance = 0
        Me.LayoutControlItem32.TextVisible = False
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.cTxtProClientName
        Me.LayoutControlItem33.CustomizationFormText = "LayoutControlItem33"
        Me.LayoutControlItem33.Location = New System.Drawing.Point(291, 0)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(412, 28)
        Me.LayoutControlItem33.Text = "LayoutControlItem33"
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem33.TextToControlDistance = 0
        Me.LayoutControlItem33.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ChkInternalTerminal
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(339, 56)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(51, 28)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.LabelControl12
        Me.LayoutControlItem29.CustomizationFormText = "LayoutControlItem29"
        Me.LayoutControlItem29.Location = New System.Drawing.Point(210, 56)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(129, 28)
        Me.LayoutControlItem29.Text = "LayoutControlItem29"
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem29.TextToControlDistance = 0
        Me.LayoutControlItem29.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtIncludeExcludeCode
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(210, 84)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(180, 28)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.LabelControl4
        Me.LayoutControlItem21.CustomizationFormText = "LayoutControlItem21"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(210, 28)
        Me.LayoutControlItem21.Text = "LayoutControlItem21"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextToControlDistance = 0
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup6.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup6.CustomizationFormText = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlItem10})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(376, 338)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 5, 5, 5)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(338, 68)
        Me.LayoutControlGroup6.Text = "Particular Product"
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.LeProductCategory
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(139, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(188, 30)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.LabelControl9
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(139, 30)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.LabelControl1
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(115, 28)
        Me.LayoutControlItem17.Text = "LayoutControlItem17"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.CmbFirmNumber
        Me.LayoutControlItem34.CustomizationFormText = "LayoutControlItem34"
        Me.LayoutControlItem34.Location = New System.Drawing.Point(115, 0)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(275, 28)
        Me.LayoutControlItem34.Text = "LayoutControlItem34"
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem34.TextToControlDistance = 0
        Me.LayoutControlItem34.TextVisible = False
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.leexchangeCode
        Me.LayoutControlItem31.CustomizationFormText = "LayoutControlItem31"
        Me.LayoutControlItem31.Location = New System.Drawing.Point(115, 28)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(275, 28)
        Me.LayoutControlItem31.Text = "LayoutControlItem31"
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem31.TextToControlDistance = 0
        Me.LayoutControlItem31.TextVisible = False
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.grConTerminalParameter)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 463)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup8
        Me.LayoutControl2.Size = New System.Drawing.Size(720, 155)
        Me.LayoutControl2.TabIndex = 5
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'grConTerminalParameter
        '
        Me.grConTerminalParameter.Location = New System.Drawing.Point(2, 2)
        Me.grConTerminalParameter.MainView = Me.grVwTerminalParam
        Me.grConTerminalParameter.MenuManager = Me.LDBarManager
        Me.grConTerminalParameter.Name = "grConTerminalParameter"
        Me.grConTerminalParameter.Size = New System.Drawing.Size(716, 151)
        Me.grConTerminalParameter.TabIndex = 4
        Me.grConTerminalParameter.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwTerminalParam})
        '
        'grVwTerminalParam
        '
        Me.grVwTerminalParam.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwTerminalParam.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwTerminalParam.ColumnPanelRowHeight = 20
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
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(720, 155)
        Me.LayoutControlGroup8.Text = "LayoutControlGroup8"
        Me.LayoutControlGroup8.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.grConTerminalParameter
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(720, 155)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'DnFillDisplay1
        '
        Me.DnFillDisplay1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DnFillDisplay1.Appearance.Options.UseFont = True
        Me.DnFillDisplay1.Buttons.Append.Visible = False
        Me.DnFillDisplay1.Buttons.CancelEdit.Visible = False
        Me.DnFillDisplay1.Buttons.EndEdit.Visible = False
        Me.DnFillDisplay1.Buttons.NextPage.Visible = False
        Me.DnFillDisplay1.Buttons.PrevPage.Visible = False
        Me.DnFillDisplay1.Buttons.Remove.Enabled = False
        Me.DnFillDisplay1.Buttons.Remove.Visible = False
        Me.DnFillDisplay1.Location = New System.Drawing.Point(537, 0)
        Me.DnFillDisplay1.Name = "DnFillDisplay1"
        Me.DnFillDisplay1.Size = New System.Drawing.Size(181, 27)
        Me.DnFillDisplay1.TabIndex = 18
        Me.DnFillDisplay1.Text = "DataNavigator1"
        Me.DnFillDisplay1.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'FrmLdBackOfficeTerminal
        '
        Me.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 618)
        Me.Controls.Add(Me.DnFillDisplay1)
        Me.Controls.Add(Me.LayoutControl2)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmLdBackOfficeTerminal"
        Me.Text = "BackOffice Terminal Parameters"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.leexchangeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkInternalTerminal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtProClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtBlankCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.grConTerminalParameter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwTerminalParam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
