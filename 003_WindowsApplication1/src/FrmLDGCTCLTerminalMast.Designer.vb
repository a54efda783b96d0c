Partial Class FrmLDGCTCLTerminalMast
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLDGCTCLTerminalMast))
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgReferenceMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.cTxtCTCLTerminalID = New DevExpress.XtraEditors.TextEdit()
        Me.leexchange = New DevExpress.XtraEditors.LookUpEdit()
        Me.LeProductProduction = New DevExpress.XtraEditors.LookUpEdit()
        Me.cTxtTerminal = New DevExpress.XtraEditors.TextEdit()
        Me.grConFirmNumber = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmNumber = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CmboFirmNumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.grConCTCLTerminal = New DevExpress.XtraGrid.GridControl()
        Me.grVwCTCLTerminal = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cTxtClientCodeBegning = New DevExpress.XtraEditors.TextEdit()
        Me.cTXtReplaceClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtReplaceClientName = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SimpleSeparator2 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator4 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LeEx = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.XtraTabbedMdiManager1 = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager(Me.components)
        Me.LinqInstantFeedbackSource1 = New DevExpress.Data.Linq.LinqInstantFeedbackSource()
        Me.cTxtReplaceClientName1 = New DevExpress.XtraEditors.TextEdit()
        Me.cTXtReplaceClientCode1 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtClientCodeBegning1 = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cTxtCTCLTerminalID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeProductProduction.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTerminal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmboFirmNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConCTCLTerminal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwCTCLTerminal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtClientCodeBegning.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTXtReplaceClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtReplaceClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeEx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtReplaceClientName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTXtReplaceClientCode1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtClientCodeBegning1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlTop.Size = New System.Drawing.Size(896, 31)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 598)
        Me.barDockControlBottom.Manager = Me.LDBarManager
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlBottom.Size = New System.Drawing.Size(896, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlLeft.Manager = Me.LDBarManager
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 567)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(896, 31)
        Me.barDockControlRight.Manager = Me.LDBarManager
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 567)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "page_edit.gif")
        Me.ImageCollectionNew.Images.SetKeyName(1, "disable.gif")
        Me.ImageCollectionNew.Images.SetKeyName(2, "bulb.gif")
        Me.ImageCollectionNew.Images.SetKeyName(3, "flag.gif")
        Me.ImageCollectionNew.Images.SetKeyName(4, "thumb Copy.gif")
        Me.ImageCollectionNew.Images.SetKeyName(5, "remove.gif")
        Me.ImageCollectionNew.Images.SetKeyName(6, "ok.gif")
        Me.ImageCollectionNew.Images.SetKeyName(7, "down.gif")
        '
        'imgReferenceMaster
        '
        Me.imgReferenceMaster.ImageStream = CType(resources.GetObject("imgReferenceMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgReferenceMaster.Images.SetKeyName(0, "(none)")
        Me.imgReferenceMaster.Images.SetKeyName(1, "adduser_16.GIF")
        Me.imgReferenceMaster.Images.SetKeyName(2, "close_002.gif")
        Me.imgReferenceMaster.Images.SetKeyName(3, "download_002.gif")
        Me.imgReferenceMaster.Images.SetKeyName(4, "refresh_002.gif")
        Me.imgReferenceMaster.Images.SetKeyName(5, "search_002.gif")
        Me.imgReferenceMaster.Images.SetKeyName(6, "Photo_16.GIF")
        Me.imgReferenceMaster.Images.SetKeyName(7, "Ok_20_018.gif")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.dnFillDisplay)
        Me.LayoutControl1.Controls.Add(Me.cTxtCTCLTerminalID)
        Me.LayoutControl1.Controls.Add(Me.leexchange)
        Me.LayoutControl1.Controls.Add(Me.LeProductProduction)
        Me.LayoutControl1.Controls.Add(Me.cTxtTerminal)
        Me.LayoutControl1.Controls.Add(Me.grConFirmNumber)
        Me.LayoutControl1.Controls.Add(Me.CmboFirmNumber)
        Me.LayoutControl1.Controls.Add(Me.grConCTCLTerminal)
        Me.LayoutControl1.Controls.Add(Me.cTxtClientCodeBegning)
        Me.LayoutControl1.Controls.Add(Me.cTXtReplaceClientCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtReplaceClientName)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(678, 194, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(896, 567)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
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
        Me.dnFillDisplay.Location = New System.Drawing.Point(5, 5)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(214, 22)
        Me.dnFillDisplay.StyleController = Me.LayoutControl1
        Me.dnFillDisplay.TabIndex = 18
        Me.dnFillDisplay.Text = "DataNavigator1"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        '
        'cTxtCTCLTerminalID
        '
        Me.cTxtCTCLTerminalID.Location = New System.Drawing.Point(205, 182)
        Me.cTxtCTCLTerminalID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtCTCLTerminalID.MenuManager = Me.LDBarManager
        Me.cTxtCTCLTerminalID.Name = "cTxtCTCLTerminalID"
        Me.cTxtCTCLTerminalID.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtCTCLTerminalID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLTerminalID.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtCTCLTerminalID.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtCTCLTerminalID.Properties.Appearance.Options.UseFont = True
        Me.cTxtCTCLTerminalID.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtCTCLTerminalID.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLTerminalID.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCTCLTerminalID.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtCTCLTerminalID.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLTerminalID.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtCTCLTerminalID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtCTCLTerminalID.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLTerminalID.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCTCLTerminalID.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtCTCLTerminalID.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtCTCLTerminalID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtCTCLTerminalID.Properties.MaxLength = 16
        Me.cTxtCTCLTerminalID.Size = New System.Drawing.Size(359, 22)
        Me.cTxtCTCLTerminalID.StyleController = Me.LayoutControl1
        Me.cTxtCTCLTerminalID.TabIndex = 4
        '
        'leexchange
        '
        Me.leexchange.Location = New System.Drawing.Point(205, 104)
        Me.leexchange.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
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
        Me.leexchange.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.leexchange.Properties.NullText = ""
        Me.leexchange.Properties.PopupSizeable = False
        Me.leexchange.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leexchange.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.leexchange.Properties.ShowPopupShadow = False
        Me.leexchange.Size = New System.Drawing.Size(359, 22)
        Me.leexchange.StyleController = Me.LayoutControl1
        Me.leexchange.TabIndex = 1
        '
        'LeProductProduction
        '
        Me.LeProductProduction.Location = New System.Drawing.Point(205, 156)
        Me.LeProductProduction.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LeProductProduction.MenuManager = Me.LDBarManager
        Me.LeProductProduction.Name = "LeProductProduction"
        Me.LeProductProduction.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.LeProductProduction.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductProduction.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LeProductProduction.Properties.Appearance.Options.UseBackColor = True
        Me.LeProductProduction.Properties.Appearance.Options.UseFont = True
        Me.LeProductProduction.Properties.Appearance.Options.UseForeColor = True
        Me.LeProductProduction.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.LeProductProduction.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductProduction.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.LeProductProduction.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.LeProductProduction.Properties.AppearanceDisabled.Options.UseFont = True
        Me.LeProductProduction.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.LeProductProduction.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.LeProductProduction.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductProduction.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.LeProductProduction.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.LeProductProduction.Properties.AppearanceDropDown.Options.UseFont = True
        Me.LeProductProduction.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.LeProductProduction.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.LeProductProduction.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductProduction.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.LeProductProduction.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.LeProductProduction.Properties.AppearanceFocused.Options.UseFont = True
        Me.LeProductProduction.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.LeProductProduction.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.LeProductProduction.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.LeProductProduction.Size = New System.Drawing.Size(359, 22)
        Me.LeProductProduction.StyleController = Me.LayoutControl1
        Me.LeProductProduction.TabIndex = 3
        '
        'cTxtTerminal
        '
        Me.cTxtTerminal.Location = New System.Drawing.Point(205, 130)
        Me.cTxtTerminal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtTerminal.MenuManager = Me.LDBarManager
        Me.cTxtTerminal.Name = "cTxtTerminal"
        Me.cTxtTerminal.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTerminal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminal.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTerminal.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTerminal.Properties.Appearance.Options.UseFont = True
        Me.cTxtTerminal.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTerminal.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTerminal.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminal.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTerminal.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTerminal.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTerminal.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTerminal.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTerminal.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminal.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTerminal.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTerminal.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTerminal.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTerminal.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTerminal.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminal.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTerminal.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTerminal.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTerminal.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTerminal.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtTerminal.Properties.MaxLength = 6
        Me.cTxtTerminal.Size = New System.Drawing.Size(359, 22)
        Me.cTxtTerminal.StyleController = Me.LayoutControl1
        Me.cTxtTerminal.TabIndex = 2
        '
        'grConFirmNumber
        '
        Me.grConFirmNumber.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmNumber.Location = New System.Drawing.Point(595, 57)
        Me.grConFirmNumber.MainView = Me.grVwFirmNumber
        Me.grConFirmNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmNumber.MenuManager = Me.LDBarManager
        Me.grConFirmNumber.Name = "grConFirmNumber"
        Me.grConFirmNumber.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConFirmNumber.Size = New System.Drawing.Size(293, 293)
        Me.grConFirmNumber.TabIndex = 12
        Me.grConFirmNumber.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmNumber})
        '
        'grVwFirmNumber
        '
        Me.grVwFirmNumber.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwFirmNumber.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwFirmNumber.AppearancePrint.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.Caption = "CHOOSE"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.FieldName = "CHOOSE"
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
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.Caption = "FIRM NUMBER"
        Me.GridColumn2.FieldName = "FIRM NUMBER"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'CmboFirmNumber
        '
        Me.CmboFirmNumber.Location = New System.Drawing.Point(205, 78)
        Me.CmboFirmNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmboFirmNumber.MenuManager = Me.LDBarManager
        Me.CmboFirmNumber.Name = "CmboFirmNumber"
        Me.CmboFirmNumber.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmboFirmNumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmboFirmNumber.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmboFirmNumber.Properties.Appearance.Options.UseBackColor = True
        Me.CmboFirmNumber.Properties.Appearance.Options.UseFont = True
        Me.CmboFirmNumber.Properties.Appearance.Options.UseForeColor = True
        Me.CmboFirmNumber.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmboFirmNumber.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmboFirmNumber.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmboFirmNumber.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmboFirmNumber.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmboFirmNumber.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmboFirmNumber.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmboFirmNumber.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmboFirmNumber.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmboFirmNumber.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmboFirmNumber.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmboFirmNumber.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmboFirmNumber.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmboFirmNumber.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmboFirmNumber.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmboFirmNumber.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmboFirmNumber.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmboFirmNumber.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmboFirmNumber.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmboFirmNumber.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmboFirmNumber.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmboFirmNumber.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmboFirmNumber.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmboFirmNumber.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmboFirmNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmboFirmNumber.Size = New System.Drawing.Size(359, 22)
        Me.CmboFirmNumber.StyleController = Me.LayoutControl1
        Me.CmboFirmNumber.TabIndex = 0
        '
        'grConCTCLTerminal
        '
        Me.grConCTCLTerminal.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConCTCLTerminal.Location = New System.Drawing.Point(5, 357)
        Me.grConCTCLTerminal.MainView = Me.grVwCTCLTerminal
        Me.grConCTCLTerminal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConCTCLTerminal.MenuManager = Me.LDBarManager
        Me.grConCTCLTerminal.Name = "grConCTCLTerminal"
        Me.grConCTCLTerminal.Size = New System.Drawing.Size(886, 199)
        Me.grConCTCLTerminal.TabIndex = 22
        Me.grConCTCLTerminal.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwCTCLTerminal})
        '
        'grVwCTCLTerminal
        '
        Me.grVwCTCLTerminal.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwCTCLTerminal.Appearance.GroupPanel.Options.UseFont = True
        Me.grVwCTCLTerminal.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwCTCLTerminal.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwCTCLTerminal.ColumnPanelRowHeight = 39
        Me.grVwCTCLTerminal.GridControl = Me.grConCTCLTerminal
        Me.grVwCTCLTerminal.GroupRowHeight = 39
        Me.grVwCTCLTerminal.Name = "grVwCTCLTerminal"
        Me.grVwCTCLTerminal.OptionsBehavior.Editable = False
        Me.grVwCTCLTerminal.OptionsView.ShowAutoFilterRow = True
        Me.grVwCTCLTerminal.OptionsView.ShowFooter = True
        Me.grVwCTCLTerminal.OptionsView.ShowGroupPanel = False
        '
        'cTxtClientCodeBegning
        '
        Me.cTxtClientCodeBegning.Location = New System.Drawing.Point(205, 255)
        Me.cTxtClientCodeBegning.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtClientCodeBegning.Name = "cTxtClientCodeBegning"
        Me.cTxtClientCodeBegning.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtClientCodeBegning.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCodeBegning.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCodeBegning.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtClientCodeBegning.Properties.Appearance.Options.UseFont = True
        Me.cTxtClientCodeBegning.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtClientCodeBegning.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtClientCodeBegning.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCodeBegning.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientCodeBegning.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtClientCodeBegning.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtClientCodeBegning.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtClientCodeBegning.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtClientCodeBegning.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCodeBegning.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCodeBegning.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtClientCodeBegning.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtClientCodeBegning.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtClientCodeBegning.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtClientCodeBegning.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCodeBegning.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientCodeBegning.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtClientCodeBegning.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtClientCodeBegning.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtClientCodeBegning.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtClientCodeBegning.Properties.MaxLength = 16
        Me.cTxtClientCodeBegning.Size = New System.Drawing.Size(359, 22)
        Me.cTxtClientCodeBegning.StyleController = Me.LayoutControl1
        Me.cTxtClientCodeBegning.TabIndex = 4
        '
        'cTXtReplaceClientCode
        '
        Me.cTXtReplaceClientCode.Location = New System.Drawing.Point(205, 281)
        Me.cTXtReplaceClientCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTXtReplaceClientCode.Name = "cTXtReplaceClientCode"
        Me.cTXtReplaceClientCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTXtReplaceClientCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTXtReplaceClientCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTXtReplaceClientCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTXtReplaceClientCode.Properties.Appearance.Options.UseFont = True
        Me.cTXtReplaceClientCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTXtReplaceClientCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTXtReplaceClientCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTXtReplaceClientCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTXtReplaceClientCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTXtReplaceClientCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTXtReplaceClientCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTXtReplaceClientCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTXtReplaceClientCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTXtReplaceClientCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTXtReplaceClientCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTXtReplaceClientCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTXtReplaceClientCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTXtReplaceClientCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTXtReplaceClientCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTXtReplaceClientCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTXtReplaceClientCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTXtReplaceClientCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTXtReplaceClientCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTXtReplaceClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTXtReplaceClientCode.Properties.MaxLength = 16
        Me.cTXtReplaceClientCode.Size = New System.Drawing.Size(359, 22)
        Me.cTXtReplaceClientCode.StyleController = Me.LayoutControl1
        Me.cTXtReplaceClientCode.TabIndex = 4
        '
        'cTxtReplaceClientName
        '
        Me.cTxtReplaceClientName.Location = New System.Drawing.Point(205, 307)
        Me.cTxtReplaceClientName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtReplaceClientName.Name = "cTxtReplaceClientName"
        Me.cTxtReplaceClientName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtReplaceClientName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtReplaceClientName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtReplaceClientName.Properties.Appearance.Options.UseFont = True
        Me.cTxtReplaceClientName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtReplaceClientName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtReplaceClientName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtReplaceClientName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtReplaceClientName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtReplaceClientName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtReplaceClientName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtReplaceClientName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtReplaceClientName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtReplaceClientName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtReplaceClientName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtReplaceClientName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtReplaceClientName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtReplaceClientName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtReplaceClientName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtReplaceClientName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtReplaceClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtReplaceClientName.Properties.MaxLength = 16
        Me.cTxtReplaceClientName.Size = New System.Drawing.Size(359, 22)
        Me.cTxtReplaceClientName.StyleController = Me.LayoutControl1
        Me.cTxtReplaceClientName.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleSeparator1, Me.SimpleSeparator2, Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(896, 567)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 563)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(896, 2)
        '
        'SimpleSeparator2
        '
        Me.SimpleSeparator2.AllowHotTrack = False
        Me.SimpleSeparator2.CustomizationFormText = "SimpleSeparator2"
        Me.SimpleSeparator2.Location = New System.Drawing.Point(0, 565)
        Me.SimpleSeparator2.Name = "SimpleSeparator2"
        Me.SimpleSeparator2.Size = New System.Drawing.Size(896, 2)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "DETAILS"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19, Me.SimpleSeparator4, Me.LayoutControlGroup6, Me.LayoutControlItem2, Me.LayoutControlGroup5})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(896, 563)
        Me.LayoutControlGroup2.Text = "DETAILS"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.grConCTCLTerminal
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 352)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(890, 203)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'SimpleSeparator4
        '
        Me.SimpleSeparator4.AllowHotTrack = False
        Me.SimpleSeparator4.CustomizationFormText = "SimpleSeparator3"
        Me.SimpleSeparator4.Location = New System.Drawing.Point(0, 555)
        Me.SimpleSeparator4.Name = "SimpleSeparator3"
        Me.SimpleSeparator4.Size = New System.Drawing.Size(890, 2)
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup7, Me.LayoutControlGroup8})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(587, 326)
        Me.LayoutControlGroup6.Text = "DETAILS"
        Me.LayoutControlGroup6.TextVisible = False
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup7.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem15, Me.LayoutControlItem18, Me.LayoutControlItem16, Me.LeEx, Me.LayoutControlItem22})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(563, 177)
        Me.LayoutControlGroup7.Text = "DETAILS"
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.cTxtCTCLTerminalID
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(539, 26)
        Me.LayoutControlItem15.Text = "CTCL ID"
        Me.LayoutControlItem15.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(161, 18)
        Me.LayoutControlItem15.TextToControlDistance = 5
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.LeProductProduction
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(539, 26)
        Me.LayoutControlItem18.Text = "Level"
        Me.LayoutControlItem18.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(161, 18)
        Me.LayoutControlItem18.TextToControlDistance = 5
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cTxtTerminal
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(539, 26)
        Me.LayoutControlItem16.Text = "Terminal"
        Me.LayoutControlItem16.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(161, 18)
        Me.LayoutControlItem16.TextToControlDistance = 5
        '
        'LeEx
        '
        Me.LeEx.Control = Me.leexchange
        Me.LeEx.CustomizationFormText = "leexchange"
        Me.LeEx.Location = New System.Drawing.Point(0, 26)
        Me.LeEx.Name = "LayoutControlItem2"
        Me.LeEx.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LeEx.Size = New System.Drawing.Size(539, 26)
        Me.LeEx.Text = "Exchange"
        Me.LeEx.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LeEx.TextSize = New System.Drawing.Size(161, 18)
        Me.LeEx.TextToControlDistance = 5
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.CmboFirmNumber
        Me.LayoutControlItem22.CustomizationFormText = "LayoutControlItem22"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem22.Size = New System.Drawing.Size(539, 26)
        Me.LayoutControlItem22.Text = "Firm Number"
        Me.LayoutControlItem22.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(161, 18)
        Me.LayoutControlItem22.TextToControlDistance = 5
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup8.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem3, Me.LayoutControlItem4})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(0, 177)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(563, 125)
        Me.LayoutControlGroup8.Text = "REPLACE CLIENT CODE"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtReplaceClientName
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem6.Name = "LayoutControlItem5"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(539, 26)
        Me.LayoutControlItem6.Text = "Name"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(161, 18)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cTxtClientCodeBegning
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem7"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(539, 26)
        Me.LayoutControlItem3.Text = "Client Code"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(161, 18)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cTXtReplaceClientCode
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem9"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(539, 26)
        Me.LayoutControlItem4.Text = "Replace Code"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(161, 18)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.dnFillDisplay
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(890, 26)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "GroupControl1"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(587, 26)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup9"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(303, 326)
        Me.LayoutControlGroup5.Text = "GroupControl1"
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.grConFirmNumber
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(297, 297)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'XtraTabbedMdiManager1
        '
        Me.XtraTabbedMdiManager1.MdiParent = Me
        '
        'cTxtReplaceClientName1
        '
        Me.cTxtReplaceClientName1.Location = New System.Drawing.Point(165, 18)
        Me.cTxtReplaceClientName1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtReplaceClientName1.MenuManager = Me.LDBarManager
        Me.cTxtReplaceClientName1.Name = "cTxtReplaceClientName1"
        Me.cTxtReplaceClientName1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtReplaceClientName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientName1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtReplaceClientName1.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtReplaceClientName1.Properties.Appearance.Options.UseFont = True
        Me.cTxtReplaceClientName1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtReplaceClientName1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtReplaceClientName1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientName1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtReplaceClientName1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtReplaceClientName1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtReplaceClientName1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtReplaceClientName1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtReplaceClientName1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientName1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtReplaceClientName1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtReplaceClientName1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtReplaceClientName1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtReplaceClientName1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtReplaceClientName1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientName1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtReplaceClientName1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtReplaceClientName1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtReplaceClientName1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtReplaceClientName1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtReplaceClientName1.Properties.ReadOnly = True
        Me.cTxtReplaceClientName1.Size = New System.Drawing.Size(261, 20)
        Me.cTxtReplaceClientName1.TabIndex = 7
        Me.cTxtReplaceClientName1.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTXtReplaceClientCode1
        '
        Me.cTXtReplaceClientCode1.Location = New System.Drawing.Point(165, -6)
        Me.cTXtReplaceClientCode1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTXtReplaceClientCode1.MenuManager = Me.LDBarManager
        Me.cTXtReplaceClientCode1.Name = "cTXtReplaceClientCode1"
        Me.cTXtReplaceClientCode1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTXtReplaceClientCode1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTXtReplaceClientCode1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTXtReplaceClientCode1.Properties.Appearance.Options.UseBackColor = True
        Me.cTXtReplaceClientCode1.Properties.Appearance.Options.UseFont = True
        Me.cTXtReplaceClientCode1.Properties.Appearance.Options.UseForeColor = True
        Me.cTXtReplaceClientCode1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTXtReplaceClientCode1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTXtReplaceClientCode1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTXtReplaceClientCode1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTXtReplaceClientCode1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTXtReplaceClientCode1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTXtReplaceClientCode1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTXtReplaceClientCode1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTXtReplaceClientCode1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTXtReplaceClientCode1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTXtReplaceClientCode1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTXtReplaceClientCode1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTXtReplaceClientCode1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTXtReplaceClientCode1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTXtReplaceClientCode1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTXtReplaceClientCode1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTXtReplaceClientCode1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTXtReplaceClientCode1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTXtReplaceClientCode1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTXtReplaceClientCode1.Properties.MaxLength = 10
        Me.cTXtReplaceClientCode1.Size = New System.Drawing.Size(261, 20)
        ToolTipTitleItem1.Text = "Click for filter"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "CT Terminal ID"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.cTXtReplaceClientCode1.SuperTip = SuperToolTip1
        Me.cTXtReplaceClientCode1.TabIndex = 6
        Me.cTXtReplaceClientCode1.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'cTxtClientCodeBegning1
        '
        Me.cTxtClientCodeBegning1.Location = New System.Drawing.Point(165, -30)
        Me.cTxtClientCodeBegning1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtClientCodeBegning1.MenuManager = Me.LDBarManager
        Me.cTxtClientCodeBegning1.Name = "cTxtClientCodeBegning1"
        Me.cTxtClientCodeBegning1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtClientCodeBegning1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCodeBegning1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCodeBegning1.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtClientCodeBegning1.Properties.Appearance.Options.UseFont = True
        Me.cTxtClientCodeBegning1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtClientCodeBegning1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtClientCodeBegning1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCodeBegning1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientCodeBegning1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtClientCodeBegning1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtClientCodeBegning1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtClientCodeBegning1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtClientCodeBegning1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCodeBegning1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCodeBegning1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtClientCodeBegning1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtClientCodeBegning1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtClientCodeBegning1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtClientCodeBegning1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCodeBegning1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCodeBegning1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtClientCodeBegning1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtClientCodeBegning1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtClientCodeBegning1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtClientCodeBegning1.Properties.MaxLength = 10
        Me.cTxtClientCodeBegning1.Size = New System.Drawing.Size(261, 20)
        Me.cTxtClientCodeBegning1.TabIndex = 5
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(424, 97)
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = "GLAccountID"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem8, Me.LayoutControlItem9})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "GLAccountID"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(424, 97)
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtReplaceClientName1
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem5.Text = "Name"
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cTXtReplaceClientCode1
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem8.Name = "LayoutControlItem9"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem8.Text = "Replace Code"
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cTxtClientCodeBegning1
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem8"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem9.Text = "Client Code"
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem9.TextToControlDistance = 5
        '
        'FrmLDGCTCLTerminalMast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(896, 598)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmLDGCTCLTerminalMast"
        Me.Text = "Master CTCL Terminal"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cTxtCTCLTerminalID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeProductProduction.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTerminal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmboFirmNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConCTCLTerminal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwCTCLTerminal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtClientCodeBegning.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTXtReplaceClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtReplaceClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeEx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtReplaceClientName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTXtReplaceClientCode1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtClientCodeBegning1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
