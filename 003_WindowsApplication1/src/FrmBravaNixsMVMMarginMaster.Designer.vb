Partial Class FrmBravaNixsMVMMarginMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBravaNixsMVMMarginMaster))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtSpecialShort = New DevExpress.XtraEditors.TextEdit()
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.MainBar = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ctxtAddShort = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSpecialLong = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddLong = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtMargin = New DevExpress.XtraEditors.TextEdit()
        Me.DtApplication = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.grConFirm = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirm = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepoSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.leexchange = New DevExpress.XtraEditors.LookUpEdit()
        Me.cTxtSecurityName = New DevExpress.XtraEditors.TextEdit()
        Me.grConAllData = New DevExpress.XtraGrid.GridControl()
        Me.grVwAllData = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.chkCmbFirm = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.leSecurityCode = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.nTxtASMMargin = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.imgReferenceMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.CcmdxValidationProvider1 = New CCMDXValidationProvider(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtSpecialShort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddShort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSpecialLong.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddLong.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtMargin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtApplication.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtApplication.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtSecurityName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCmbFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leSecurityCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nTxtASMMargin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ctxtSpecialShort)
        Me.LayoutControl1.Controls.Add(Me.ctxtAddShort)
        Me.LayoutControl1.Controls.Add(Me.ctxtSpecialLong)
        Me.LayoutControl1.Controls.Add(Me.ctxtAddLong)
        Me.LayoutControl1.Controls.Add(Me.cTxtMargin)
        Me.LayoutControl1.Controls.Add(Me.DtApplication)
        Me.LayoutControl1.Controls.Add(Me.LabelControl5)
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.grConFirm)
        Me.LayoutControl1.Controls.Add(Me.leexchange)
        Me.LayoutControl1.Controls.Add(Me.cTxtSecurityName)
        Me.LayoutControl1.Controls.Add(Me.grConAllData)
        Me.LayoutControl1.Controls.Add(Me.chkCmbFirm)
        Me.LayoutControl1.Controls.Add(Me.leSecurityCode)
        Me.LayoutControl1.Controls.Add(Me.nTxtASMMargin)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 20)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(557, 370, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(825, 416)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtSpecialShort
        '
        Me.ctxtSpecialShort.Location = New System.Drawing.Point(482, 179)
        Me.ctxtSpecialShort.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtSpecialShort.MenuManager = Me.LDBarManager
        Me.ctxtSpecialShort.Name = "ctxtSpecialShort"
        Me.ctxtSpecialShort.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ctxtSpecialShort.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSpecialShort.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.ctxtSpecialShort.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtSpecialShort.Properties.Appearance.Options.UseFont = True
        Me.ctxtSpecialShort.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtSpecialShort.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ctxtSpecialShort.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSpecialShort.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ctxtSpecialShort.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ctxtSpecialShort.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtSpecialShort.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtSpecialShort.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ctxtSpecialShort.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSpecialShort.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ctxtSpecialShort.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ctxtSpecialShort.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtSpecialShort.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ctxtSpecialShort.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ctxtSpecialShort.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSpecialShort.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ctxtSpecialShort.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ctxtSpecialShort.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtSpecialShort.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ctxtSpecialShort.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSpecialShort.Properties.Mask.EditMask = "[A-Z]+"
        Me.ctxtSpecialShort.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtSpecialShort.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtSpecialShort.Size = New System.Drawing.Size(102, 20)
        Me.ctxtSpecialShort.StyleController = Me.LayoutControl1
        Me.ctxtSpecialShort.TabIndex = 25
        '
        'LDBarManager
        '
        Me.LDBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.MainBar})
        Me.LDBarManager.DockControls.Add(Me.barDockControlTop)
        Me.LDBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.LDBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.LDBarManager.DockControls.Add(Me.barDockControlRight)
        Me.LDBarManager.Form = Me
        Me.LDBarManager.HideBarsWhenMerging = False
        Me.LDBarManager.Images = Me.ImageCollectionNew
        '
        'MainBar
        '
        Me.MainBar.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainBar.BarAppearance.Normal.Options.UseFont = True
        Me.MainBar.BarName = "Main_Bar"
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
        Me.MainBar.Text = "Main_Bar"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.LDBarManager
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlTop.Size = New System.Drawing.Size(825, 20)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 436)
        Me.barDockControlBottom.Manager = Me.LDBarManager
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlBottom.Size = New System.Drawing.Size(825, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.LDBarManager
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 416)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(825, 20)
        Me.barDockControlRight.Manager = Me.LDBarManager
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 416)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "Save_G.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Back-16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "ExitRight-16_G.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "Cancel-16_G.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "Refresh-16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "Search-16_G.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "User-16_G.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "Mail-16.png")
        '
        'ctxtAddShort
        '
        Me.ctxtAddShort.Location = New System.Drawing.Point(166, 179)
        Me.ctxtAddShort.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAddShort.MenuManager = Me.LDBarManager
        Me.ctxtAddShort.Name = "ctxtAddShort"
        Me.ctxtAddShort.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ctxtAddShort.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddShort.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.ctxtAddShort.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtAddShort.Properties.Appearance.Options.UseFont = True
        Me.ctxtAddShort.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtAddShort.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ctxtAddShort.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddShort.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ctxtAddShort.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ctxtAddShort.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtAddShort.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtAddShort.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ctxtAddShort.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddShort.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ctxtAddShort.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ctxtAddShort.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtAddShort.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ctxtAddShort.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ctxtAddShort.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddShort.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ctxtAddShort.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ctxtAddShort.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtAddShort.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ctxtAddShort.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddShort.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtAddShort.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtAddShort.Properties.Mask.EditMask = "[A-Z]+"
        Me.ctxtAddShort.Size = New System.Drawing.Size(160, 20)
        Me.ctxtAddShort.StyleController = Me.LayoutControl1
        Me.ctxtAddShort.TabIndex = 24
        '
        'ctxtSpecialLong
        '
        Me.ctxtSpecialLong.Location = New System.Drawing.Point(482, 155)
        Me.ctxtSpecialLong.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtSpecialLong.MenuManager = Me.LDBarManager
        Me.ctxtSpecialLong.Name = "ctxtSpecialLong"
        Me.ctxtSpecialLong.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ctxtSpecialLong.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSpecialLong.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.ctxtSpecialLong.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtSpecialLong.Properties.Appearance.Options.UseFont = True
        Me.ctxtSpecialLong.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtSpecialLong.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ctxtSpecialLong.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSpecialLong.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ctxtSpecialLong.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ctxtSpecialLong.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtSpecialLong.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtSpecialLong.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ctxtSpecialLong.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSpecialLong.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ctxtSpecialLong.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ctxtSpecialLong.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtSpecialLong.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ctxtSpecialLong.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ctxtSpecialLong.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSpecialLong.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ctxtSpecialLong.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ctxtSpecialLong.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtSpecialLong.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ctxtSpecialLong.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSpecialLong.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtSpecialLong.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtSpecialLong.Properties.Mask.EditMask = "[A-Z]+"
        Me.ctxtSpecialLong.Size = New System.Drawing.Size(102, 20)
        Me.ctxtSpecialLong.StyleController = Me.LayoutControl1
        Me.ctxtSpecialLong.TabIndex = 23
        '
        'ctxtAddLong
        '
        Me.ctxtAddLong.Location = New System.Drawing.Point(166, 155)
        Me.ctxtAddLong.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAddLong.MenuManager = Me.LDBarManager
        Me.ctxtAddLong.Name = "ctxtAddLong"
        Me.ctxtAddLong.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ctxtAddLong.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddLong.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.ctxtAddLong.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtAddLong.Properties.Appearance.Options.UseFont = True
        Me.ctxtAddLong.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtAddLong.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ctxtAddLong.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddLong.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ctxtAddLong.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ctxtAddLong.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtAddLong.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtAddLong.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ctxtAddLong.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddLong.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ctxtAddLong.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ctxtAddLong.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtAddLong.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ctxtAddLong.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ctxtAddLong.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddLong.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ctxtAddLong.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ctxtAddLong.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtAddLong.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ctxtAddLong.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddLong.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtAddLong.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtAddLong.Properties.Mask.EditMask = "[A-Z]+"
        Me.ctxtAddLong.Size = New System.Drawing.Size(160, 20)
        Me.ctxtAddLong.StyleController = Me.LayoutControl1
        Me.ctxtAddLong.TabIndex = 22
        '
        'cTxtMargin
        '
        Me.cTxtMargin.Location = New System.Drawing.Point(482, 131)
        Me.cTxtMargin.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtMargin.MenuManager = Me.LDBarManager
        Me.cTxtMargin.Name = "cTxtMargin"
        Me.cTxtMargin.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtMargin.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMargin.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtMargin.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtMargin.Properties.Appearance.Options.UseFont = True
        Me.cTxtMargin.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtMargin.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtMargin.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMargin.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtMargin.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtMargin.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtMargin.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtMargin.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtMargin.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMargin.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtMargin.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtMargin.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtMargin.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtMargin.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtMargin.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMargin.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtMargin.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtMargin.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtMargin.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtMargin.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtMargin.Properties.Mask.EditMask = "(\d*\.\d+|\d+\.\d*|\d+)"
        Me.cTxtMargin.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtMargin.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.cTxtMargin.Size = New System.Drawing.Size(102, 20)
        Me.cTxtMargin.StyleController = Me.LayoutControl1
        Me.cTxtMargin.TabIndex = 20
        '
        'DtApplication
        '
        Me.DtApplication.EditValue = New Date(2017, 10, 9, 0, 0, 0, 0)
        Me.DtApplication.Location = New System.Drawing.Point(166, 131)
        Me.DtApplication.Margin = New System.Windows.Forms.Padding(2)
        Me.DtApplication.MenuManager = Me.LDBarManager
        Me.DtApplication.Name = "DtApplication"
        Me.DtApplication.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.DtApplication.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtApplication.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DtApplication.Properties.Appearance.Options.UseBackColor = True
        Me.DtApplication.Properties.Appearance.Options.UseFont = True
        Me.DtApplication.Properties.Appearance.Options.UseForeColor = True
        Me.DtApplication.Properties.AppearanceCalendar.DayCellHighlighted.BackColor = System.Drawing.Color.White
        Me.DtApplication.Properties.AppearanceCalendar.DayCellHighlighted.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtApplication.Properties.AppearanceCalendar.DayCellHighlighted.ForeColor = System.Drawing.Color.Blue
        Me.DtApplication.Properties.AppearanceCalendar.DayCellHighlighted.Options.UseBackColor = True
        Me.DtApplication.Properties.AppearanceCalendar.DayCellHighlighted.Options.UseFont = True
        Me.DtApplication.Properties.AppearanceCalendar.DayCellHighlighted.Options.UseForeColor = True
        Me.DtApplication.Properties.AppearanceCalendar.Header.BackColor = System.Drawing.Color.White
        Me.DtApplication.Properties.AppearanceCalendar.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtApplication.Properties.AppearanceCalendar.Header.ForeColor = System.Drawing.Color.Blue
        Me.DtApplication.Properties.AppearanceCalendar.Header.Options.UseBackColor = True
        Me.DtApplication.Properties.AppearanceCalendar.Header.Options.UseFont = True
        Me.DtApplication.Properties.AppearanceCalendar.Header.Options.UseForeColor = True
        Me.DtApplication.Properties.AppearanceCalendar.HeaderHighlighted.BackColor = System.Drawing.Color.White
        Me.DtApplication.Properties.AppearanceCalendar.HeaderHighlighted.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtApplication.Properties.AppearanceCalendar.HeaderHighlighted.ForeColor = System.Drawing.Color.Blue
        Me.DtApplication.Properties.AppearanceCalendar.HeaderHighlighted.Options.UseBackColor = True
        Me.DtApplication.Properties.AppearanceCalendar.HeaderHighlighted.Options.UseFont = True
        Me.DtApplication.Properties.AppearanceCalendar.HeaderHighlighted.Options.UseForeColor = True
        Me.DtApplication.Properties.AppearanceCalendar.WeekNumber.BackColor = System.Drawing.Color.White
        Me.DtApplication.Properties.AppearanceCalendar.WeekNumber.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtApplication.Properties.AppearanceCalendar.WeekNumber.ForeColor = System.Drawing.Color.Blue
        Me.DtApplication.Properties.AppearanceCalendar.WeekNumber.Options.UseBackColor = True
        Me.DtApplication.Properties.AppearanceCalendar.WeekNumber.Options.UseFont = True
        Me.DtApplication.Properties.AppearanceCalendar.WeekNumber.Options.UseForeColor = True
        Me.DtApplication.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.DtApplication.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtApplication.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.DtApplication.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.DtApplication.Properties.AppearanceDisabled.Options.UseFont = True
        Me.DtApplication.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.DtApplication.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.DtApplication.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtApplication.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.DtApplication.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.DtApplication.Properties.AppearanceDropDown.Options.UseFont = True
        Me.DtApplication.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.DtApplication.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.DtApplication.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtApplication.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.DtApplication.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.DtApplication.Properties.AppearanceFocused.Options.UseFont = True
        Me.DtApplication.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.DtApplication.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.DtApplication.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtApplication.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.DtApplication.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.DtApplication.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.DtApplication.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.DtApplication.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtApplication.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DtApplication.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.DtApplication.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DtApplication.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.DtApplication.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DtApplication.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.DtApplication.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.DtApplication.Size = New System.Drawing.Size(160, 20)
        Me.DtApplication.StyleController = Me.LayoutControl1
        Me.DtApplication.TabIndex = 5
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl5.Location = New System.Drawing.Point(14, 131)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Padding = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.LabelControl5.Size = New System.Drawing.Size(148, 18)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 18
        Me.LabelControl5.Text = "Margin Efektif DA (%)"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl4.Location = New System.Drawing.Point(14, 107)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Padding = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.LabelControl4.Size = New System.Drawing.Size(148, 18)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 17
        Me.LabelControl4.Text = "Nama Saham"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl3.Location = New System.Drawing.Point(14, 83)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Padding = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.LabelControl3.Size = New System.Drawing.Size(148, 18)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 16
        Me.LabelControl3.Tag = "91"
        Me.LabelControl3.Text = "Kode Saham"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl2.Location = New System.Drawing.Point(14, 59)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(148, 18)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 15
        Me.LabelControl2.Text = "Bursa"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.Location = New System.Drawing.Point(14, 35)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(148, 18)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 14
        Me.LabelControl1.Text = "FirmName"
        '
        'grConFirm
        '
        Me.grConFirm.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirm.Location = New System.Drawing.Point(591, 59)
        Me.grConFirm.MainView = Me.grVwFirm
        Me.grConFirm.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirm.MenuManager = Me.LDBarManager
        Me.grConFirm.Name = "grConFirm"
        Me.grConFirm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepoSelect})
        Me.grConFirm.Size = New System.Drawing.Size(217, 137)
        Me.grConFirm.TabIndex = 13
        Me.grConFirm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirm})
        '
        'grVwFirm
        '
        Me.grVwFirm.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.grVwFirm.GridControl = Me.grConFirm
        Me.grVwFirm.Name = "grVwFirm"
        Me.grVwFirm.OptionsView.ShowAutoFilterRow = True
        Me.grVwFirm.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Chk"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.FieldName = "Chk"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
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
        Me.GridColumn2.Caption = "Firm Code"
        Me.GridColumn2.FieldName = "FirmId"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "FirmName"
        Me.GridColumn3.FieldName = "FirmName"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        '
        'RepoSelect
        '
        Me.RepoSelect.AutoHeight = False
        Me.RepoSelect.Caption = "Check"
        Me.RepoSelect.Name = "RepoSelect"
        Me.RepoSelect.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RepoSelect.NullText = "N"
        Me.RepoSelect.ValueChecked = "Y"
        Me.RepoSelect.ValueGrayed = "N"
        Me.RepoSelect.ValueUnchecked = "N"
        '
        'leexchange
        '
        Me.leexchange.Location = New System.Drawing.Point(166, 59)
        Me.leexchange.Margin = New System.Windows.Forms.Padding(2)
        Me.leexchange.MenuManager = Me.LDBarManager
        Me.leexchange.Name = "leexchange"
        Me.leexchange.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.leexchange.Properties.Appearance.Options.UseBackColor = True
        Me.leexchange.Properties.Appearance.Options.UseFont = True
        Me.leexchange.Properties.Appearance.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.leexchange.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceDisabled.Options.UseFont = True
        Me.leexchange.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.leexchange.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceDropDown.Options.UseFont = True
        Me.leexchange.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.leexchange.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.leexchange.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.leexchange.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.leexchange.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceFocused.Options.UseFont = True
        Me.leexchange.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.leexchange.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.leexchange.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.leexchange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leexchange.Properties.NullText = ""
        Me.leexchange.Properties.PopupSizeable = False
        Me.leexchange.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leexchange.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.leexchange.Properties.ShowPopupShadow = False
        Me.leexchange.Size = New System.Drawing.Size(158, 20)
        Me.leexchange.StyleController = Me.LayoutControl1
        Me.leexchange.TabIndex = 2
        '
        'cTxtSecurityName
        '
        Me.cTxtSecurityName.Location = New System.Drawing.Point(166, 107)
        Me.cTxtSecurityName.Margin = New System.Windows.Forms.Padding(2)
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
        Me.cTxtSecurityName.Properties.ReadOnly = True
        Me.cTxtSecurityName.Size = New System.Drawing.Size(418, 20)
        Me.cTxtSecurityName.StyleController = Me.LayoutControl1
        Me.cTxtSecurityName.TabIndex = 4
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 239)
        Me.grConAllData.MainView = Me.grVwAllData
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.MenuManager = Me.LDBarManager
        Me.grConAllData.Name = "grConAllData"
        Me.grConAllData.Size = New System.Drawing.Size(821, 175)
        Me.grConAllData.TabIndex = 4
        Me.grConAllData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAllData})
        '
        'grVwAllData
        '
        Me.grVwAllData.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwAllData.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwAllData.ColumnPanelRowHeight = 35
        Me.grVwAllData.GridControl = Me.grConAllData
        Me.grVwAllData.Name = "grVwAllData"
        Me.grVwAllData.OptionsBehavior.Editable = False
        Me.grVwAllData.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.grVwAllData.OptionsView.ShowAutoFilterRow = True
        Me.grVwAllData.OptionsView.ShowFooter = True
        Me.grVwAllData.OptionsView.ShowGroupPanel = False
        '
        'chkCmbFirm
        '
        Me.chkCmbFirm.Location = New System.Drawing.Point(166, 35)
        Me.chkCmbFirm.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCmbFirm.MenuManager = Me.LDBarManager
        Me.chkCmbFirm.Name = "chkCmbFirm"
        Me.chkCmbFirm.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.chkCmbFirm.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCmbFirm.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkCmbFirm.Properties.Appearance.Options.UseBackColor = True
        Me.chkCmbFirm.Properties.Appearance.Options.UseFont = True
        Me.chkCmbFirm.Properties.Appearance.Options.UseForeColor = True
        Me.chkCmbFirm.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.chkCmbFirm.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCmbFirm.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.chkCmbFirm.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.chkCmbFirm.Properties.AppearanceDisabled.Options.UseFont = True
        Me.chkCmbFirm.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.chkCmbFirm.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.chkCmbFirm.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCmbFirm.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.chkCmbFirm.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.chkCmbFirm.Properties.AppearanceDropDown.Options.UseFont = True
        Me.chkCmbFirm.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.chkCmbFirm.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.chkCmbFirm.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCmbFirm.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.chkCmbFirm.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkCmbFirm.Properties.AppearanceFocused.Options.UseFont = True
        Me.chkCmbFirm.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.chkCmbFirm.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.chkCmbFirm.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCmbFirm.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.chkCmbFirm.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.chkCmbFirm.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.chkCmbFirm.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.chkCmbFirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCmbFirm.Size = New System.Drawing.Size(418, 20)
        Me.chkCmbFirm.StyleController = Me.LayoutControl1
        Me.chkCmbFirm.TabIndex = 1
        '
        'leSecurityCode
        '
        Me.leSecurityCode.Enabled = False
        Me.leSecurityCode.Location = New System.Drawing.Point(166, 83)
        Me.leSecurityCode.Margin = New System.Windows.Forms.Padding(2)
        Me.leSecurityCode.MenuManager = Me.LDBarManager
        Me.leSecurityCode.Name = "leSecurityCode"
        Me.leSecurityCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.leSecurityCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leSecurityCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.leSecurityCode.Properties.Appearance.Options.UseBackColor = True
        Me.leSecurityCode.Properties.Appearance.Options.UseFont = True
        Me.leSecurityCode.Properties.Appearance.Options.UseForeColor = True
        Me.leSecurityCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.leSecurityCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leSecurityCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.leSecurityCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.leSecurityCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.leSecurityCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.leSecurityCode.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.leSecurityCode.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leSecurityCode.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.leSecurityCode.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.leSecurityCode.Properties.AppearanceDropDown.Options.UseFont = True
        Me.leSecurityCode.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.leSecurityCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.leSecurityCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leSecurityCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.leSecurityCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.leSecurityCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.leSecurityCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.leSecurityCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.leSecurityCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leSecurityCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.leSecurityCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.leSecurityCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.leSecurityCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.leSecurityCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSecurityCode.Properties.NullText = ""
        Me.leSecurityCode.Properties.PopupSizeable = False
        Me.leSecurityCode.Properties.PopupView = Me.GridView1
        Me.leSecurityCode.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.leSecurityCode.Properties.ShowPopupShadow = False
        Me.leSecurityCode.Size = New System.Drawing.Size(418, 20)
        Me.leSecurityCode.StyleController = Me.LayoutControl1
        Me.leSecurityCode.TabIndex = 3
        '
        'GridView1
        '
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'nTxtASMMargin
        '
        Me.nTxtASMMargin.Location = New System.Drawing.Point(166, 203)
        Me.nTxtASMMargin.Margin = New System.Windows.Forms.Padding(2)
        Me.nTxtASMMargin.Name = "nTxtASMMargin"
        Me.nTxtASMMargin.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.nTxtASMMargin.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nTxtASMMargin.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.nTxtASMMargin.Properties.Appearance.Options.UseBackColor = True
        Me.nTxtASMMargin.Properties.Appearance.Options.UseFont = True
        Me.nTxtASMMargin.Properties.Appearance.Options.UseForeColor = True
        Me.nTxtASMMargin.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.nTxtASMMargin.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nTxtASMMargin.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.nTxtASMMargin.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.nTxtASMMargin.Properties.AppearanceDisabled.Options.UseFont = True
        Me.nTxtASMMargin.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.nTxtASMMargin.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.nTxtASMMargin.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nTxtASMMargin.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.nTxtASMMargin.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.nTxtASMMargin.Properties.AppearanceFocused.Options.UseFont = True
        Me.nTxtASMMargin.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.nTxtASMMargin.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.nTxtASMMargin.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nTxtASMMargin.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.nTxtASMMargin.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.nTxtASMMargin.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.nTxtASMMargin.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.nTxtASMMargin.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.nTxtASMMargin.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.nTxtASMMargin.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.nTxtASMMargin.Properties.Mask.EditMask = "(\d*\.\d+|\d+\.\d*|\d+)"
        Me.nTxtASMMargin.Size = New System.Drawing.Size(160, 20)
        Me.nTxtASMMargin.StyleController = Me.LayoutControl1
        Me.nTxtASMMargin.TabIndex = 20
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(825, 416)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grConAllData
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 237)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(825, 179)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup2.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlGroup3, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem15, Me.EmptySpaceItem2, Me.LayoutControlItem3, Me.SimpleLabelItem1, Me.LayoutControlItem14, Me.LayoutControlItem4, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.SimpleLabelItem2, Me.SimpleLabelItem3, Me.SimpleLabelItem4, Me.SimpleLabelItem5, Me.LayoutControlItem20, Me.SimpleLabelItem6, Me.EmptySpaceItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(825, 237)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cTxtSecurityName
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(152, 72)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(422, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.chkCmbFirm
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(152, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(422, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.leexchange
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(152, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(162, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.leSecurityCode
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(152, 48)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(422, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "Utamakan Konfirmasi Data New"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(574, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(227, 168)
        Me.LayoutControlGroup3.Text = "Utamakan Konfirmasi Data New"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.grConFirm
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(221, 141)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.LabelControl1
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(152, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.LabelControl2
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(152, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.LabelControl3
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(152, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.LabelControl4
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(152, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.LabelControl5
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(152, 24)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.DtApplication
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(152, 96)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(314, 24)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(260, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cTxtMargin
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(468, 96)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(106, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "Rekening"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(316, 96)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(152, 24)
        Me.SimpleLabelItem1.Text = "Generate Margin DA (%)"
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(125, 16)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ctxtAddLong
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(152, 120)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtSpecialLong
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(468, 120)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(106, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.ctxtAddShort
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(152, 144)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.ctxtSpecialShort
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(468, 144)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(106, 24)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "Special N2"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 120)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(152, 24)
        Me.SimpleLabelItem2.Text = "Spesial Notasi 2 Panjang"
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(125, 16)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "Special N1"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(316, 120)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(152, 24)
        Me.SimpleLabelItem3.Text = "Spesial Notasi 1 Panjang"
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(125, 16)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "Special N2"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 144)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(152, 24)
        Me.SimpleLabelItem4.Text = "Spesial Notasi 2 Pendek"
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(125, 16)
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "Special N1"
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(316, 144)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(152, 24)
        Me.SimpleLabelItem5.Text = "Spesial Notasi 1 Pendek"
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(125, 16)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.nTxtASMMargin
        Me.LayoutControlItem20.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(152, 168)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem20.Text = "LayoutControlItem3"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextVisible = False
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 168)
        Me.SimpleLabelItem6.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 0)
        Me.SimpleLabelItem6.ShowInCustomizationForm = False
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(152, 24)
        Me.SimpleLabelItem6.Text = "Generate Margin DA (%)"
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(125, 16)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(316, 168)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(485, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'imgReferenceMaster
        '
        Me.imgReferenceMaster.ImageStream = CType(resources.GetObject("imgReferenceMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgReferenceMaster.Images.SetKeyName(0, "Save-16.png")
        Me.imgReferenceMaster.Images.SetKeyName(1, "Go Back-16.png")
        Me.imgReferenceMaster.Images.SetKeyName(2, "Exit_16x16.gif")
        Me.imgReferenceMaster.Images.SetKeyName(3, "Do not-16.png")
        Me.imgReferenceMaster.Images.SetKeyName(4, "Refresh_G.png")
        Me.imgReferenceMaster.Images.SetKeyName(5, "Search.png")
        Me.imgReferenceMaster.Images.SetKeyName(6, "User_G.png")
        Me.imgReferenceMaster.Images.SetKeyName(7, "Mail-16.png")
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(664, 4)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(156, 19)
        Me.dnFillDisplay.TabIndex = 11
        Me.dnFillDisplay.Text = "DataNavigator1"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'FrmBravaNixsMVMMarginMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 436)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FrmBravaNixsMVMMarginMaster"
        Me.Text = "Derivatives MVM Margin Master"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtSpecialShort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddShort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSpecialLong.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddLong.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtMargin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtApplication.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtApplication.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtSecurityName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCmbFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leSecurityCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nTxtASMMargin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
