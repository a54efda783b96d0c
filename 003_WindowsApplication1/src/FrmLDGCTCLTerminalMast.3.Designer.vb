Partial Class FrmLDGCTCLTerminalMast
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLDGCTCLTerminalMast))
        Dim superToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgReferenceMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtCTCLTerminalID = New DevExpress.XtraEditors.TextEdit()
        Me.leexchange = New DevExpress.XtraEditors.LookUpEdit()
        Me.grConCTCLTerminal = New DevExpress.XtraGrid.GridControl()
        Me.grVwCTCLTerminal = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LeProductProduction = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtTerminal = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.grConFirmNumber = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmNumber = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabControl2 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtClientCodeBegning = New DevExpress.XtraEditors.TextEdit()
        Me.cTXtReplaceClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtReplaceClientName = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CmboFirmNumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SimpleSeparator2 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator3 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator4 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LeEx = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.XtraTabbedMdiManager1 = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager(Me.components)
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.LinqInstantFeedbackSource1 = New DevExpress.Data.Linq.LinqInstantFeedbackSource()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cTxtCTCLTerminalID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConCTCLTerminal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwCTCLTerminal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeProductProduction.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTerminal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl2.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.cTxtClientCodeBegning.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTXtReplaceClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtReplaceClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmboFirmNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeEx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.barDockControlTop.Size = New System.Drawing.Size(651, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 598)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlBottom.Size = New System.Drawing.Size(651, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 569)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(651, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 569)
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
        'imgReferenceMaster
        '
        Me.imgReferenceMaster.ImageStream = CType(resources.GetObject("imgReferenceMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgReferenceMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgReferenceMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgReferenceMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgReferenceMaster.Images.SetKeyName(3, "SAVE.png")
        Me.imgReferenceMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgReferenceMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgReferenceMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgReferenceMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.LabelControl5)
        Me.LayoutControl1.Controls.Add(Me.cTxtCTCLTerminalID)
        Me.LayoutControl1.Controls.Add(Me.leexchange)
        Me.LayoutControl1.Controls.Add(Me.grConCTCLTerminal)
        Me.LayoutControl1.Controls.Add(Me.LeProductProduction)
        Me.LayoutControl1.Controls.Add(Me.LabelControl6)
        Me.LayoutControl1.Controls.Add(Me.cTxtTerminal)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.grConFirmNumber)
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.XtraTabControl2)
        Me.LayoutControl1.Controls.Add(Me.CmboFirmNumber)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(678, 194, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(651, 569)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.Location = New System.Drawing.Point(5, 139)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(139, 18)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 27
        Me.LabelControl5.Text = " CTCL Terminal ID"
        '
        'cTxtCTCLTerminalID
        '
        Me.cTxtCTCLTerminalID.Location = New System.Drawing.Point(148, 139)
        Me.cTxtCTCLTerminalID.MenuManager = Me.LDBarManager
        Me.cTxtCTCLTerminalID.Name = "cTxtCTCLTerminalID"
        Me.cTxtCTCLTerminalID.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtCTCLTerminalID.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLTerminalID.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtCTCLTerminalID.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtCTCLTerminalID.Properties.Appearance.Options.UseFont = True
        Me.cTxtCTCLTerminalID.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtCTCLTerminalID.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLTerminalID.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCTCLTerminalID.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtCTCLTerminalID.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLTerminalID.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtCTCLTerminalID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtCTCLTerminalID.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLTerminalID.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCTCLTerminalID.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtCTCLTerminalID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtCTCLTerminalID.Properties.MaxLength = 16
        Me.cTxtCTCLTerminalID.Size = New System.Drawing.Size(253, 24)
        Me.cTxtCTCLTerminalID.StyleController = Me.LayoutControl1
        Me.cTxtCTCLTerminalID.TabIndex = 4
        '
        'leexchange
        '
        Me.leexchange.Location = New System.Drawing.Point(148, 55)
        Me.leexchange.MenuManager = Me.LDBarManager
        Me.leexchange.Name = "leexchange"
        Me.leexchange.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.leexchange.Properties.Appearance.Options.UseBackColor = True
        Me.leexchange.Properties.Appearance.Options.UseFont = True
        Me.leexchange.Properties.Appearance.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.leexchange.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceDisabled.Options.UseFont = True
        Me.leexchange.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.leexchange.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceDropDown.Options.UseFont = True
        Me.leexchange.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.leexchange.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.leexchange.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceFocused.Options.UseFont = True
        Me.leexchange.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.leexchange.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.leexchange.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.leexchange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leexchange.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.leexchange.Properties.NullText = ""
        Me.leexchange.Properties.PopupSizeable = False
        Me.leexchange.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leexchange.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.leexchange.Properties.ShowPopupShadow = False
        Me.leexchange.Size = New System.Drawing.Size(253, 24)
        Me.leexchange.StyleController = Me.LayoutControl1
        Me.leexchange.TabIndex = 1
        '
        'grConCTCLTerminal
        '
        Me.grConCTCLTerminal.Location = New System.Drawing.Point(5, 313)
        Me.grConCTCLTerminal.MainView = Me.grVwCTCLTerminal
        Me.grConCTCLTerminal.MenuManager = Me.LDBarManager
        Me.grConCTCLTerminal.Name = "grConCTCLTerminal"
        Me.grConCTCLTerminal.Size = New System.Drawing.Size(641, 245)
        Me.grConCTCLTerminal.TabIndex = 22
        Me.grConCTCLTerminal.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwCTCLTerminal})
        '
        'grVwCTCLTerminal
        '
        Me.grVwCTCLTerminal.Appearance.GroupPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwCTCLTerminal.Appearance.GroupPanel.Options.UseFont = True
        Me.grVwCTCLTerminal.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwCTCLTerminal.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwCTCLTerminal.ColumnPanelRowHeight = 40
        Me.grVwCTCLTerminal.GridControl = Me.grConCTCLTerminal
        Me.grVwCTCLTerminal.GroupRowHeight = 40
        Me.grVwCTCLTerminal.Name = "grVwCTCLTerminal"
        Me.grVwCTCLTerminal.OptionsBehavior.Editable = False
        Me.grVwCTCLTerminal.OptionsView.ShowAutoFilterRow = True
        Me.grVwCTCLTerminal.OptionsView.ShowFooter = True
        Me.grVwCTCLTerminal.OptionsView.ShowGroupPanel = False
        '
        'LeProductProduction
        '
        Me.LeProductProduction.Location = New System.Drawing.Point(148, 111)
        Me.LeProductProduction.MenuManager = Me.LDBarManager
        Me.LeProductProduction.Name = "LeProductProduction"
        Me.LeProductProduction.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.LeProductProduction.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductProduction.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LeProductProduction.Properties.Appearance.Options.UseBackColor = True
        Me.LeProductProduction.Properties.Appearance.Options.UseFont = True
        Me.LeProductProduction.Properties.Appearance.Options.UseForeColor = True
        Me.LeProductProduction.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.LeProductProduction.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductProduction.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.LeProductProduction.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.LeProductProduction.Properties.AppearanceDisabled.Options.UseFont = True
        Me.LeProductProduction.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.LeProductProduction.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.LeProductProduction.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductProduction.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.LeProductProduction.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.LeProductProduction.Properties.AppearanceDropDown.Options.UseFont = True
        Me.LeProductProduction.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.LeProductProduction.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.LeProductProduction.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductProduction.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.LeProductProduction.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.LeProductProduction.Properties.AppearanceFocused.Options.UseFont = True
        Me.LeProductProduction.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.LeProductProduction.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.LeProductProduction.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductProduction.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.LeProductProduction.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.LeProductProduction.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.LeProductProduction.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.LeProductProduction.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LeProductProduction.Properties.NullText = ""
        Me.LeProductProduction.Properties.PopupSizeable = False
        Me.LeProductProduction.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.LeProductProduction.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.LeProductProduction.Properties.ShowPopupShadow = False
        Me.LeProductProduction.Size = New System.Drawing.Size(253, 24)
        Me.LeProductProduction.StyleController = Me.LayoutControl1
        Me.LeProductProduction.TabIndex = 3
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Location = New System.Drawing.Point(5, 83)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(139, 18)
        Me.LabelControl6.StyleController = Me.LayoutControl1
        Me.LabelControl6.TabIndex = 20
        Me.LabelControl6.Text = " Terminal #"
        '
        'cTxtTerminal
        '
        Me.cTxtTerminal.Location = New System.Drawing.Point(148, 83)
        Me.cTxtTerminal.MenuManager = Me.LDBarManager
        Me.cTxtTerminal.Name = "cTxtTerminal"
        Me.cTxtTerminal.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTerminal.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminal.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTerminal.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTerminal.Properties.Appearance.Options.UseFont = True
        Me.cTxtTerminal.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTerminal.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTerminal.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminal.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTerminal.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTerminal.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTerminal.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTerminal.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTerminal.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminal.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTerminal.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTerminal.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTerminal.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTerminal.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTerminal.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminal.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTerminal.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTerminal.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTerminal.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTerminal.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtTerminal.Properties.MaxLength = 6
        Me.cTxtTerminal.Size = New System.Drawing.Size(253, 24)
        Me.cTxtTerminal.StyleController = Me.LayoutControl1
        Me.cTxtTerminal.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(5, 55)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(139, 18)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 15
        Me.LabelControl2.Text = " Exchange"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(5, 27)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(139, 18)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 14
        Me.LabelControl1.Text = " Firm Name"
        '
        'grConFirmNumber
        '
        Me.grConFirmNumber.Location = New System.Drawing.Point(408, 52)
        Me.grConFirmNumber.MainView = Me.grVwFirmNumber
        Me.grConFirmNumber.MenuManager = Me.LDBarManager
        Me.grConFirmNumber.Name = "grConFirmNumber"
        Me.grConFirmNumber.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConFirmNumber.Size = New System.Drawing.Size(235, 110)
        Me.grConFirmNumber.TabIndex = 12
        Me.grConFirmNumber.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmNumber})
        '
        'grVwFirmNumber
        '
        Me.grVwFirmNumber.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwFirmNumber.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwFirmNumber.AppearancePrint.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwFirmNumber.AppearancePrint.HeaderPanel.Options.UseFont = True
        Me.grVwFirmNumber.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.grVwFirmNumber.GridControl = Me.grConFirmNumber
        Me.grVwFirmNumber.Name = "grVwFirmNumber"
        Me.grVwFirmNumber.OptionsBehavior.Editable = False
        Me.grVwFirmNumber.OptionsView.ShowAutoFilterRow = True
        Me.grVwFirmNumber.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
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
        Me.GridColumn2.Caption = "Firm"
        Me.GridColumn2.FieldName = "Firm"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(5, 111)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(139, 18)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 16
        Me.LabelControl3.Text = " Product Desription "
        '
        'XtraTabControl2
        '
        Me.XtraTabControl2.AppearancePage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl2.AppearancePage.Header.Options.UseFont = True
        Me.XtraTabControl2.Location = New System.Drawing.Point(5, 169)
        Me.XtraTabControl2.Name = "XtraTabControl2"
        Me.XtraTabControl2.SelectedTabPage = Me.XtraTabPage2
        Me.XtraTabControl2.Size = New System.Drawing.Size(641, 140)
        Me.XtraTabControl2.TabIndex = 11
        Me.XtraTabControl2.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage2})
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.LayoutControl2)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(635, 109)
        Me.XtraTabPage2.Text = "CTCL PARAMETER  :"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.LabelControl8)
        Me.LayoutControl2.Controls.Add(Me.LabelControl7)
        Me.LayoutControl2.Controls.Add(Me.LabelControl4)
        Me.LayoutControl2.Controls.Add(Me.cTxtClientCodeBegning)
        Me.LayoutControl2.Controls.Add(Me.cTXtReplaceClientCode)
        Me.LayoutControl2.Controls.Add(Me.cTxtReplaceClientName)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(1009, 309, 250, 350)
        Me.LayoutControl2.Root = Me.LayoutControlGroup3
        Me.LayoutControl2.Size = New System.Drawing.Size(635, 109)
        Me.LayoutControl2.TabIndex = 0
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Location = New System.Drawing.Point(14, 70)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(190, 18)
        Me.LabelControl8.StyleController = Me.LayoutControl2
        Me.LabelControl8.TabIndex = 9
        Me.LabelControl8.Text = " Replace Client Name"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl7.Location = New System.Drawing.Point(14, 42)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(190, 18)
        Me.LabelControl7.StyleController = Me.LayoutControl2
        Me.LabelControl7.TabIndex = 8
        Me.LabelControl7.Text = " Replace Client Code"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Location = New System.Drawing.Point(14, 14)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(190, 18)
        Me.LabelControl4.StyleController = Me.LayoutControl2
        Me.LabelControl4.TabIndex = 7
        Me.LabelControl4.Text = " Client Code Beging With"
        '
        'cTxtClientCodeBegning
        '
        Me.cTxtClientCodeBegning.Location = New System.Drawing.Point(208, 14)
        Me.cTxtClientCodeBegning.MenuManager = Me.LDBarManager
        Me.cTxtClientCodeBegning.Name = "cTxtClientCodeBegning"
        Me.cTxtClientCodeBegning.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtClientCodeBegning.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCodeBegning.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCodeBegning.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtClientCodeBegning.Properties.Appearance.Options.UseFont = True
        Me.cTxtClientCodeBegning.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtClientCodeBegning.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtClientCodeBegning.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCodeBegning.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientCodeBegning.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtClientCodeBegning.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtClientCodeBegning.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtClientCodeBegning.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtClientCodeBegning.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCodeBegning.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCodeBegning.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtClientCodeBegning.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtClientCodeBegning.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtClientCodeBegning.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtClientCodeBegning.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCodeBegning.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCodeBegning.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtClientCodeBegning.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtClientCodeBegning.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtClientCodeBegning.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtClientCodeBegning.Properties.MaxLength = 10
        Me.cTxtClientCodeBegning.Size = New System.Drawing.Size(413, 24)
        Me.cTxtClientCodeBegning.StyleController = Me.LayoutControl2
        Me.cTxtClientCodeBegning.TabIndex = 5
        '
        'cTXtReplaceClientCode
        '
        Me.cTXtReplaceClientCode.Location = New System.Drawing.Point(208, 42)
        Me.cTXtReplaceClientCode.MenuManager = Me.LDBarManager
        Me.cTXtReplaceClientCode.Name = "cTXtReplaceClientCode"
        Me.cTXtReplaceClientCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTXtReplaceClientCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTXtReplaceClientCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTXtReplaceClientCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTXtReplaceClientCode.Properties.Appearance.Options.UseFont = True
        Me.cTXtReplaceClientCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTXtReplaceClientCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTXtReplaceClientCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTXtReplaceClientCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTXtReplaceClientCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTXtReplaceClientCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTXtReplaceClientCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTXtReplaceClientCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTXtReplaceClientCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTXtReplaceClientCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTXtReplaceClientCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTXtReplaceClientCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTXtReplaceClientCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTXtReplaceClientCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTXtReplaceClientCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTXtReplaceClientCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTXtReplaceClientCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTXtReplaceClientCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTXtReplaceClientCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTXtReplaceClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTXtReplaceClientCode.Properties.MaxLength = 10
        Me.cTXtReplaceClientCode.Size = New System.Drawing.Size(413, 24)
        Me.cTXtReplaceClientCode.StyleController = Me.LayoutControl2
        toolTipTitleItem7.Text = "Client Code"
        toolTipItem7.LeftIndent = 6
        toolTipItem7.Text = "Press F2 For Replace Client Code"
        superToolTip7.Items.Add(toolTipTitleItem7)
        superToolTip7.Items.Add(toolTipItem7)
        Me.cTXtReplaceClientCode.SuperTip = superToolTip7
        Me.cTXtReplaceClientCode.TabIndex = 6
        Me.cTXtReplaceClientCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtReplaceClientName
        '
        Me.cTxtReplaceClientName.Location = New System.Drawing.Point(208, 70)
        Me.cTxtReplaceClientName.MenuManager = Me.LDBarManager
        Me.cTxtReplaceClientName.Name = "cTxtReplaceClientName"
        Me.cTxtReplaceClientName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtReplaceClientName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtReplaceClientName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtReplaceClientName.Properties.Appearance.Options.UseFont = True
        Me.cTxtReplaceClientName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtReplaceClientName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtReplaceClientName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtReplaceClientName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtReplaceClientName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtReplaceClientName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtReplaceClientName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtReplaceClientName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtReplaceClientName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtReplaceClientName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtReplaceClientName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtReplaceClientName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtReplaceClientName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtReplaceClientName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtReplaceClientName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtReplaceClientName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtReplaceClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtReplaceClientName.Properties.ReadOnly = True
        Me.cTxtReplaceClientName.Size = New System.Drawing.Size(413, 24)
        Me.cTxtReplaceClientName.StyleController = Me.LayoutControl2
        Me.cTxtReplaceClientName.TabIndex = 7
        Me.cTxtReplaceClientName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "Root"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(635, 109)
        Me.LayoutControlGroup3.Text = "Root"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem4, Me.LayoutControlItem6, Me.LayoutControlItem14})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(635, 109)
        Me.LayoutControlGroup4.Text = "LayoutControlGroup4"
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtReplaceClientName
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(194, 56)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(417, 29)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cTXtReplaceClientCode
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(194, 28)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(417, 28)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cTxtClientCodeBegning
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(194, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(417, 28)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.LabelControl4
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(194, 28)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.LabelControl7
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(194, 28)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.LabelControl8
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(194, 29)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'CmboFirmNumber
        '
        Me.CmboFirmNumber.Location = New System.Drawing.Point(148, 27)
        Me.CmboFirmNumber.MenuManager = Me.LDBarManager
        Me.CmboFirmNumber.Name = "CmboFirmNumber"
        Me.CmboFirmNumber.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmboFirmNumber.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmboFirmNumber.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmboFirmNumber.Properties.Appearance.Options.UseBackColor = True
        Me.CmboFirmNumber.Properties.Appearance.Options.UseFont = True
        Me.CmboFirmNumber.Properties.Appearance.Options.UseForeColor = True
        Me.CmboFirmNumber.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmboFirmNumber.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmboFirmNumber.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmboFirmNumber.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmboFirmNumber.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmboFirmNumber.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmboFirmNumber.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmboFirmNumber.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmboFirmNumber.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmboFirmNumber.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmboFirmNumber.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmboFirmNumber.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmboFirmNumber.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmboFirmNumber.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmboFirmNumber.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmboFirmNumber.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmboFirmNumber.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmboFirmNumber.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmboFirmNumber.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmboFirmNumber.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmboFirmNumber.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmboFirmNumber.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmboFirmNumber.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmboFirmNumber.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmboFirmNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmboFirmNumber.Size = New System.Drawing.Size(253, 24)
        Me.CmboFirmNumber.StyleController = Me.LayoutControl1
        Me.CmboFirmNumber.TabIndex = 0
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleSeparator1, Me.SimpleSeparator2, Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(651, 569)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 565)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(651, 2)
        Me.SimpleSeparator1.Text = "SimpleSeparator1"
        '
        'SimpleSeparator2
        '
        Me.SimpleSeparator2.AllowHotTrack = False
        Me.SimpleSeparator2.CustomizationFormText = "SimpleSeparator2"
        Me.SimpleSeparator2.Location = New System.Drawing.Point(0, 567)
        Me.SimpleSeparator2.Name = "SimpleSeparator2"
        Me.SimpleSeparator2.Size = New System.Drawing.Size(651, 2)
        Me.SimpleSeparator2.Text = "SimpleSeparator2"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "CTCL Terminal Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.SimpleSeparator3, Me.LayoutControlGroup5, Me.LayoutControlItem2, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.SimpleSeparator4, Me.LeEx, Me.LayoutControlItem15, Me.LayoutControlItem20, Me.LayoutControlItem22})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(651, 565)
        Me.LayoutControlGroup2.Text = "CTCL Terminal Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.XtraTabControl2
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 142)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(645, 144)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'SimpleSeparator3
        '
        Me.SimpleSeparator3.AllowHotTrack = False
        Me.SimpleSeparator3.CustomizationFormText = "SimpleSeparator3"
        Me.SimpleSeparator3.Location = New System.Drawing.Point(0, 140)
        Me.SimpleSeparator3.Name = "SimpleSeparator3"
        Me.SimpleSeparator3.Size = New System.Drawing.Size(400, 2)
        Me.SimpleSeparator3.Text = "SimpleSeparator3"
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "Firm Number"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(400, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(245, 142)
        Me.LayoutControlGroup5.Text = "Firm Number"
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.grConFirmNumber
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(239, 114)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.LabelControl1
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(143, 28)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.LabelControl2
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(143, 28)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.LabelControl3
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(143, 28)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cTxtTerminal
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(143, 56)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(257, 28)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.LabelControl6
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(143, 28)
        Me.LayoutControlItem17.Text = "LayoutControlItem17"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.LeProductProduction
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(143, 84)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(257, 28)
        Me.LayoutControlItem18.Text = "LayoutControlItem18"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.grConCTCLTerminal
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 286)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(645, 249)
        Me.LayoutControlItem19.Text = "LayoutControlItem19"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'SimpleSeparator4
        '
        Me.SimpleSeparator4.AllowHotTrack = False
        Me.SimpleSeparator4.CustomizationFormText = "SimpleSeparator4"
        Me.SimpleSeparator4.Location = New System.Drawing.Point(0, 535)
        Me.SimpleSeparator4.Name = "SimpleSeparator4"
        Me.SimpleSeparator4.Size = New System.Drawing.Size(645, 2)
        Me.SimpleSeparator4.Text = "SimpleSeparator4"
        '
        'LeEx
        '
        Me.LeEx.Control = Me.leexchange
        Me.LeEx.CustomizationFormText = "leexchange"
        Me.LeEx.Location = New System.Drawing.Point(143, 28)
        Me.LeEx.Name = "LeEx"
        Me.LeEx.Size = New System.Drawing.Size(257, 28)
        Me.LeEx.Text = "LeEx"
        Me.LeEx.TextSize = New System.Drawing.Size(0, 0)
        Me.LeEx.TextToControlDistance = 0
        Me.LeEx.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.cTxtCTCLTerminalID
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(143, 112)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(257, 28)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.LabelControl5
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem20"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 112)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(143, 28)
        Me.LayoutControlItem20.Text = "LayoutControlItem20"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextToControlDistance = 0
        Me.LayoutControlItem20.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.CmboFirmNumber
        Me.LayoutControlItem22.CustomizationFormText = "LayoutControlItem22"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(143, 0)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(257, 28)
        Me.LayoutControlItem22.Text = "LayoutControlItem22"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextToControlDistance = 0
        Me.LayoutControlItem22.TextVisible = False
        '
        'XtraTabbedMdiManager1
        '
        Me.XtraTabbedMdiManager1.MdiParent = Me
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
        Me.dnFillDisplay.Location = New System.Drawing.Point(416, 31)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(226, 24)
        Me.dnFillDisplay.TabIndex = 18
        Me.dnFillDisplay.Text = "DataNavigator1"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'FrmLDGCTCLTerminalMast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(651, 598)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "FrmLDGCTCLTerminalMast"
        Me.Text = "CTCL Terminal Master"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cTxtCTCLTerminalID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConCTCLTerminal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwCTCLTerminal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeProductProduction.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTerminal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl2.ResumeLayout(False)
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.cTxtClientCodeBegning.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTXtReplaceClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtReplaceClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmboFirmNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeEx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
