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
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtISINType = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtISINTag = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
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
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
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
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.barDockControlTop.Size = New System.Drawing.Size(780, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 515)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlBottom.Size = New System.Drawing.Size(780, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 486)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(780, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 486)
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
        Me.LayoutControl1.Controls.Add(Me.LabelControl9)
        Me.LayoutControl1.Controls.Add(Me.cTxtISINType)
        Me.LayoutControl1.Controls.Add(Me.LabelControl5)
        Me.LayoutControl1.Controls.Add(Me.cTxtISINTag)
        Me.LayoutControl1.Controls.Add(Me.LabelControl7)
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.grConISINMaster)
        Me.LayoutControl1.Controls.Add(Me.grConFirm)
        Me.LayoutControl1.Controls.Add(Me.cTxtISINCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtSecurityName)
        Me.LayoutControl1.Controls.Add(Me.ChkDefaultISIN)
        Me.LayoutControl1.Controls.Add(Me.cTxtSecurityCode)
        Me.LayoutControl1.Controls.Add(Me.CmbFirmNumber)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(946, 232, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(780, 486)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl9.Location = New System.Drawing.Point(310, 148)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl9.Size = New System.Drawing.Size(82, 20)
        Me.LabelControl9.StyleController = Me.LayoutControl1
        Me.LabelControl9.TabIndex = 26
        Me.LabelControl9.Text = " ISIN Type"
        '
        'cTxtISINType
        '
        Me.cTxtISINType.Location = New System.Drawing.Point(396, 148)
        Me.cTxtISINType.MenuManager = Me.LDBarManager
        Me.cTxtISINType.Name = "cTxtISINType"
        Me.cTxtISINType.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtISINType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINType.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtISINType.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtISINType.Properties.Appearance.Options.UseFont = True
        Me.cTxtISINType.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtISINType.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtISINType.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINType.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtISINType.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtISINType.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtISINType.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtISINType.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtISINType.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINType.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtISINType.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtISINType.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtISINType.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtISINType.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtISINType.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINType.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtISINType.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtISINType.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtISINType.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtISINType.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtISINType.Size = New System.Drawing.Size(147, 24)
        Me.cTxtISINType.StyleController = Me.LayoutControl1
        Me.cTxtISINType.TabIndex = 25
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl5.Location = New System.Drawing.Point(14, 148)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl5.Size = New System.Drawing.Size(121, 20)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 23
        Me.LabelControl5.Text = " ISIN Tag"
        '
        'cTxtISINTag
        '
        Me.cTxtISINTag.EditValue = "INE"
        Me.cTxtISINTag.Location = New System.Drawing.Point(139, 148)
        Me.cTxtISINTag.MenuManager = Me.LDBarManager
        Me.cTxtISINTag.Name = "cTxtISINTag"
        Me.cTxtISINTag.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtISINTag.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINTag.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtISINTag.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtISINTag.Properties.Appearance.Options.UseFont = True
        Me.cTxtISINTag.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtISINTag.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtISINTag.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINTag.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtISINTag.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtISINTag.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtISINTag.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtISINTag.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtISINTag.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINTag.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtISINTag.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtISINTag.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtISINTag.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtISINTag.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtISINTag.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINTag.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtISINTag.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtISINTag.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtISINTag.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtISINTag.Properties.Mask.EditMask = "(IN[9ABEF])(\d{3})([A-Z])(\d{5})"
        Me.cTxtISINTag.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtISINTag.Size = New System.Drawing.Size(167, 24)
        Me.cTxtISINTag.StyleController = Me.LayoutControl1
        Me.cTxtISINTag.TabIndex = 22
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl7.Location = New System.Drawing.Point(14, 176)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(121, 18)
        Me.LabelControl7.StyleController = Me.LayoutControl1
        Me.LabelControl7.TabIndex = 20
        Me.LabelControl7.Text = " Default ISIN"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl4.Location = New System.Drawing.Point(14, 120)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl4.Size = New System.Drawing.Size(121, 20)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 17
        Me.LabelControl4.Text = " ISIN Code"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl3.Location = New System.Drawing.Point(14, 92)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl3.Size = New System.Drawing.Size(121, 20)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 16
        Me.LabelControl3.Text = " Security Name"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl2.Location = New System.Drawing.Point(14, 64)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(121, 20)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 15
        Me.LabelControl2.Text = " Security Code"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(121, 20)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 14
        Me.LabelControl1.Text = " Firm Name"
        '
        'grConISINMaster
        '
        Me.grConISINMaster.Location = New System.Drawing.Point(2, 211)
        Me.grConISINMaster.MainView = Me.grVwISINMaster
        Me.grConISINMaster.MenuManager = Me.LDBarManager
        Me.grConISINMaster.Name = "grConISINMaster"
        Me.grConISINMaster.Size = New System.Drawing.Size(776, 273)
        Me.grConISINMaster.TabIndex = 13
        Me.grConISINMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwISINMaster})
        '
        'grVwISINMaster
        '
        Me.grVwISINMaster.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwISINMaster.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwISINMaster.ColumnPanelRowHeight = 30
        Me.grVwISINMaster.GridControl = Me.grConISINMaster
        Me.grVwISINMaster.GroupRowHeight = 30
        Me.grVwISINMaster.Name = "grVwISINMaster"
        Me.grVwISINMaster.OptionsBehavior.Editable = False
        Me.grVwISINMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwISINMaster.OptionsView.ShowFooter = True
        Me.grVwISINMaster.OptionsView.ShowGroupPanel = False
        '
        'grConFirm
        '
        Me.grConFirm.Location = New System.Drawing.Point(562, 27)
        Me.grConFirm.MainView = Me.grVwFirm
        Me.grConFirm.MenuManager = Me.LDBarManager
        Me.grConFirm.Name = "grConFirm"
        Me.grConFirm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConFirm.Size = New System.Drawing.Size(213, 177)
        Me.grConFirm.TabIndex = 12
        Me.grConFirm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirm})
        '
        'grVwFirm
        '
        Me.grVwFirm.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.grVwFirm.GridControl = Me.grConFirm
        Me.grVwFirm.Name = "grVwFirm"
        Me.grVwFirm.OptionsBehavior.Editable = False
        Me.grVwFirm.OptionsView.ShowAutoFilterRow = True
        Me.grVwFirm.OptionsView.ShowGroupPanel = False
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
        '
        'cTxtISINCode
        '
        Me.cTxtISINCode.EditValue = "INE"
        Me.cTxtISINCode.Location = New System.Drawing.Point(139, 120)
        Me.cTxtISINCode.MenuManager = Me.LDBarManager
        Me.cTxtISINCode.Name = "cTxtISINCode"
        Me.cTxtISINCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtISINCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtISINCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtISINCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtISINCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtISINCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtISINCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtISINCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtISINCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtISINCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtISINCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtISINCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtISINCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtISINCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtISINCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtISINCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtISINCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtISINCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtISINCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtISINCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtISINCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtISINCode.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.cTxtISINCode.Properties.Mask.EditMask = "(IN[9ABEF])(\d{3})([A-Z])(\d{5})"
        Me.cTxtISINCode.Properties.Mask.IgnoreMaskBlank = False
        Me.cTxtISINCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtISINCode.Size = New System.Drawing.Size(167, 24)
        Me.cTxtISINCode.StyleController = Me.LayoutControl1
        Me.cTxtISINCode.TabIndex = 8
        '
        'cTxtSecurityName
        '
        Me.cTxtSecurityName.Location = New System.Drawing.Point(139, 92)
        Me.cTxtSecurityName.MenuManager = Me.LDBarManager
        Me.cTxtSecurityName.Name = "cTxtSecurityName"
        Me.cTxtSecurityName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtSecurityName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtSecurityName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtSecurityName.Properties.Appearance.Options.UseFont = True
        Me.cTxtSecurityName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtSecurityName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtSecurityName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSecurityName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtSecurityName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtSecurityName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtSecurityName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtSecurityName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtSecurityName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtSecurityName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtSecurityName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtSecurityName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtSecurityName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSecurityName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtSecurityName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtSecurityName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtSecurityName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtSecurityName.Size = New System.Drawing.Size(404, 24)
        Me.cTxtSecurityName.StyleController = Me.LayoutControl1
        Me.cTxtSecurityName.TabIndex = 7
        '
        'ChkDefaultISIN
        '
        Me.ChkDefaultISIN.Location = New System.Drawing.Point(139, 176)
        Me.ChkDefaultISIN.MenuManager = Me.LDBarManager
        Me.ChkDefaultISIN.Name = "ChkDefaultISIN"
        Me.ChkDefaultISIN.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ChkDefaultISIN.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDefaultISIN.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ChkDefaultISIN.Properties.Appearance.Options.UseBackColor = True
        Me.ChkDefaultISIN.Properties.Appearance.Options.UseFont = True
        Me.ChkDefaultISIN.Properties.Appearance.Options.UseForeColor = True
        Me.ChkDefaultISIN.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ChkDefaultISIN.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDefaultISIN.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ChkDefaultISIN.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ChkDefaultISIN.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ChkDefaultISIN.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ChkDefaultISIN.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ChkDefaultISIN.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDefaultISIN.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ChkDefaultISIN.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ChkDefaultISIN.Properties.AppearanceFocused.Options.UseFont = True
        Me.ChkDefaultISIN.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ChkDefaultISIN.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ChkDefaultISIN.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDefaultISIN.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ChkDefaultISIN.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ChkDefaultISIN.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ChkDefaultISIN.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ChkDefaultISIN.Properties.Caption = ""
        Me.ChkDefaultISIN.Size = New System.Drawing.Size(404, 19)
        Me.ChkDefaultISIN.StyleController = Me.LayoutControl1
        Me.ChkDefaultISIN.TabIndex = 11
        '
        'cTxtSecurityCode
        '
        Me.cTxtSecurityCode.Location = New System.Drawing.Point(139, 64)
        Me.cTxtSecurityCode.MenuManager = Me.LDBarManager
        Me.cTxtSecurityCode.Name = "cTxtSecurityCode"
        Me.cTxtSecurityCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtSecurityCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtSecurityCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtSecurityCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtSecurityCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtSecurityCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtSecurityCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSecurityCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtSecurityCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtSecurityCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtSecurityCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtSecurityCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtSecurityCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtSecurityCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtSecurityCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtSecurityCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtSecurityCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSecurityCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSecurityCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtSecurityCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtSecurityCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtSecurityCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtSecurityCode.Size = New System.Drawing.Size(404, 24)
        Me.cTxtSecurityCode.StyleController = Me.LayoutControl1
        Me.cTxtSecurityCode.TabIndex = 5
        Me.cTxtSecurityCode.ToolTip = "Press F2 For Security Code"
        '
        'CmbFirmNumber
        '
        Me.CmbFirmNumber.Location = New System.Drawing.Point(139, 36)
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
        Me.CmbFirmNumber.Size = New System.Drawing.Size(404, 24)
        Me.CmbFirmNumber.StyleController = Me.LayoutControl1
        Me.CmbFirmNumber.TabIndex = 6
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(780, 486)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.grConISINMaster
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 209)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(780, 277)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem2, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem8, Me.EmptySpaceItem1, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem16, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem18, Me.LayoutControlItem19})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(557, 209)
        Me.LayoutControlGroup2.Text = "ISIN Details"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.CmbFirmNumber
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(125, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(408, 28)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cTxtSecurityCode
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(125, 28)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(408, 28)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cTxtSecurityName
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(125, 56)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(408, 28)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtISINCode
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(125, 84)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(171, 28)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ChkDefaultISIN
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(125, 140)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(408, 23)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.LabelControl1
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(125, 28)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.LabelControl2
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(125, 28)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.LabelControl3
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(125, 28)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.LabelControl4
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(125, 28)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.LabelControl7
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(125, 23)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtISINTag
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(125, 112)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(171, 28)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.LabelControl5
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 112)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(125, 28)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.cTxtISINType
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(382, 112)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(151, 28)
        Me.LayoutControlItem18.Text = "LayoutControlItem18"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.LabelControl9
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(296, 112)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(86, 28)
        Me.LayoutControlItem19.Text = "LayoutControlItem19"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "Firm"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(557, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(223, 209)
        Me.LayoutControlGroup3.Text = "Firm Number"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grConFirm
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(217, 181)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(588, 1)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(187, 28)
        Me.dnFillDisplay.TabIndex = 13
        Me.dnFillDisplay.Text = "DataNavigator1"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(296, 84)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(237, 28)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'FrmLDISINMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 515)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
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
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
