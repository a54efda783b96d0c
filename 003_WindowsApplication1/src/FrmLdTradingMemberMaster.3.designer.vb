Partial Class FrmLdTradingMemberMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLdTradingMemberMaster))
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.MainBar = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgReferenceMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.grConFirm = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirm = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cTxtReplaceClientName = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTMClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTradingMember = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtReplaceClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.ChkCmbFirm = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.leexchange = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.grConTradingMember = New DevExpress.XtraGrid.GridControl()
        Me.grVwTradingMember = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtReplaceClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTMClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTradingMember.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtReplaceClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkCmbFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.grConTradingMember, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwTradingMember, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.LDBarManager.MaxItemId = 0
        '
        'MainBar
        '
        Me.MainBar.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainBar.BarAppearance.Normal.Options.UseFont = True
        Me.MainBar.BarName = "Tools"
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
        Me.MainBar.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlTop.Size = New System.Drawing.Size(739, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 499)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlBottom.Size = New System.Drawing.Size(739, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 470)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(739, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 470)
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
        Me.dnFillDisplay.Location = New System.Drawing.Point(536, 2)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(200, 24)
        Me.dnFillDisplay.TabIndex = 13
        Me.dnFillDisplay.Text = "DataNavigator1"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.LabelControl7)
        Me.LayoutControl1.Controls.Add(Me.LabelControl6)
        Me.LayoutControl1.Controls.Add(Me.LabelControl5)
        Me.LayoutControl1.Controls.Add(Me.grConFirm)
        Me.LayoutControl1.Controls.Add(Me.cTxtReplaceClientName)
        Me.LayoutControl1.Controls.Add(Me.cTxtTMClientCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtTradingMember)
        Me.LayoutControl1.Controls.Add(Me.cTxtReplaceClientCode)
        Me.LayoutControl1.Controls.Add(Me.ChkCmbFirm)
        Me.LayoutControl1.Controls.Add(Me.leexchange)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(678, 91, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(739, 214)
        Me.LayoutControl1.TabIndex = 18
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl3.Location = New System.Drawing.Point(14, 120)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(178, 18)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 20
        Me.LabelControl3.Text = " TM Client Code"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl2.Location = New System.Drawing.Point(14, 92)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(178, 20)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 19
        Me.LabelControl2.Text = " Trading Member Code"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Location = New System.Drawing.Point(14, 64)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(178, 20)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 18
        Me.LabelControl1.Text = " Exchange"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl7.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl7.Size = New System.Drawing.Size(178, 20)
        Me.LabelControl7.StyleController = Me.LayoutControl1
        Me.LabelControl7.TabIndex = 17
        Me.LabelControl7.Text = " Firm Name"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl6.Location = New System.Drawing.Point(14, 176)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl6.Size = New System.Drawing.Size(178, 20)
        Me.LabelControl6.StyleController = Me.LayoutControl1
        Me.LabelControl6.TabIndex = 16
        Me.LabelControl6.Text = " Replace Client Name"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl5.Location = New System.Drawing.Point(14, 148)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl5.Size = New System.Drawing.Size(178, 20)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 15
        Me.LabelControl5.Text = " Replace Client Code"
        '
        'grConFirm
        '
        Me.grConFirm.Location = New System.Drawing.Point(483, 61)
        Me.grConFirm.MainView = Me.grVwFirm
        Me.grConFirm.MenuManager = Me.LDBarManager
        Me.grConFirm.Name = "grConFirm"
        Me.grConFirm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConFirm.Size = New System.Drawing.Size(239, 108)
        Me.grConFirm.TabIndex = 10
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
        'cTxtReplaceClientName
        '
        Me.cTxtReplaceClientName.Location = New System.Drawing.Point(196, 176)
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
        Me.cTxtReplaceClientName.Properties.Tag = "~!@#$%^&*+={}[]:""'`"
        Me.cTxtReplaceClientName.Size = New System.Drawing.Size(529, 24)
        Me.cTxtReplaceClientName.StyleController = Me.LayoutControl1
        Me.cTxtReplaceClientName.TabIndex = 9
        '
        'cTxtTMClientCode
        '
        Me.cTxtTMClientCode.Location = New System.Drawing.Point(196, 120)
        Me.cTxtTMClientCode.MenuManager = Me.LDBarManager
        Me.cTxtTMClientCode.Name = "cTxtTMClientCode"
        Me.cTxtTMClientCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTMClientCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTMClientCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTMClientCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTMClientCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtTMClientCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTMClientCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTMClientCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTMClientCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTMClientCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTMClientCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTMClientCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTMClientCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTMClientCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTMClientCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTMClientCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTMClientCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTMClientCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTMClientCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTMClientCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTMClientCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTMClientCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTMClientCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTMClientCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTMClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtTMClientCode.Properties.MaxLength = 10
        Me.cTxtTMClientCode.Properties.Tag = "~!@#$%^&*()`+={}[]:""'<>?"
        Me.cTxtTMClientCode.Size = New System.Drawing.Size(280, 24)
        Me.cTxtTMClientCode.StyleController = Me.LayoutControl1
        Me.cTxtTMClientCode.TabIndex = 8
        '
        'cTxtTradingMember
        '
        Me.cTxtTradingMember.Location = New System.Drawing.Point(196, 92)
        Me.cTxtTradingMember.MenuManager = Me.LDBarManager
        Me.cTxtTradingMember.Name = "cTxtTradingMember"
        Me.cTxtTradingMember.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTradingMember.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTradingMember.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTradingMember.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTradingMember.Properties.Appearance.Options.UseFont = True
        Me.cTxtTradingMember.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTradingMember.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTradingMember.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTradingMember.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTradingMember.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTradingMember.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTradingMember.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTradingMember.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTradingMember.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTradingMember.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTradingMember.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTradingMember.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTradingMember.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTradingMember.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTradingMember.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTradingMember.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTradingMember.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTradingMember.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTradingMember.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTradingMember.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtTradingMember.Properties.MaxLength = 5
        Me.cTxtTradingMember.Properties.Tag = "~!@#$%^&*+={}[]:""'<>?`"
        Me.cTxtTradingMember.Size = New System.Drawing.Size(280, 24)
        Me.cTxtTradingMember.StyleController = Me.LayoutControl1
        Me.cTxtTradingMember.TabIndex = 7
        '
        'cTxtReplaceClientCode
        '
        Me.cTxtReplaceClientCode.Location = New System.Drawing.Point(196, 148)
        Me.cTxtReplaceClientCode.MenuManager = Me.LDBarManager
        Me.cTxtReplaceClientCode.Name = "cTxtReplaceClientCode"
        Me.cTxtReplaceClientCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtReplaceClientCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtReplaceClientCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtReplaceClientCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtReplaceClientCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtReplaceClientCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtReplaceClientCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtReplaceClientCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtReplaceClientCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtReplaceClientCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtReplaceClientCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtReplaceClientCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtReplaceClientCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtReplaceClientCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtReplaceClientCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtReplaceClientCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtReplaceClientCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReplaceClientCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtReplaceClientCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtReplaceClientCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtReplaceClientCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtReplaceClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtReplaceClientCode.Properties.MaxLength = 10
        Me.cTxtReplaceClientCode.Properties.Tag = "`!@#$%^&*+={}[]:""'<>?`"
        Me.cTxtReplaceClientCode.Size = New System.Drawing.Size(280, 24)
        Me.cTxtReplaceClientCode.StyleController = Me.LayoutControl1
        Me.cTxtReplaceClientCode.TabIndex = 4
        Me.cTxtReplaceClientCode.ToolTip = "Press F2 for Replace Client Code"
        Me.cTxtReplaceClientCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.cTxtReplaceClientCode.ToolTipTitle = "Replace Client Code"
        '
        'ChkCmbFirm
        '
        Me.ChkCmbFirm.Location = New System.Drawing.Point(196, 36)
        Me.ChkCmbFirm.MenuManager = Me.LDBarManager
        Me.ChkCmbFirm.Name = "ChkCmbFirm"
        Me.ChkCmbFirm.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirm.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ChkCmbFirm.Properties.Appearance.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.Appearance.Options.UseFont = True
        Me.ChkCmbFirm.Properties.Appearance.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirm.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ChkCmbFirm.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ChkCmbFirm.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirm.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.ChkCmbFirm.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.AppearanceDropDown.Options.UseFont = True
        Me.ChkCmbFirm.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ChkCmbFirm.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ChkCmbFirm.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.AppearanceFocused.Options.UseFont = True
        Me.ChkCmbFirm.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ChkCmbFirm.Size = New System.Drawing.Size(280, 24)
        Me.ChkCmbFirm.StyleController = Me.LayoutControl1
        Me.ChkCmbFirm.TabIndex = 5
        '
        'leexchange
        '
        Me.leexchange.Location = New System.Drawing.Point(196, 64)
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
        Me.leexchange.Properties.NullText = ""
        Me.leexchange.Properties.PopupSizeable = False
        Me.leexchange.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.leexchange.Properties.ShowPopupShadow = False
        Me.leexchange.Properties.View = Me.GridLookUpEdit1View
        Me.leexchange.Size = New System.Drawing.Size(280, 24)
        Me.leexchange.StyleController = Me.LayoutControl1
        Me.leexchange.TabIndex = 21
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(739, 214)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "Trading Member Details"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlGroup4, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(739, 214)
        Me.LayoutControlGroup3.Text = "Trading Member Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cTxtReplaceClientCode
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(182, 112)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(284, 28)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ChkCmbFirm
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(182, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(284, 28)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtTradingMember
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(182, 56)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(284, 28)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtTMClientCode
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(182, 84)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(284, 28)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cTxtReplaceClientName
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(182, 140)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(533, 28)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = "Firm"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(466, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(249, 140)
        Me.LayoutControlGroup4.Text = "Firm"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.grConFirm
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(243, 112)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.LabelControl5
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 112)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(182, 28)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.LabelControl6
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(182, 28)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.LabelControl7
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(182, 28)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.LabelControl1
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(182, 28)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.LabelControl2
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(182, 28)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.LabelControl3
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(182, 28)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.leexchange
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(182, 28)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(284, 28)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.grConTradingMember)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 243)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(739, 256)
        Me.LayoutControl2.TabIndex = 19
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'grConTradingMember
        '
        Me.grConTradingMember.Location = New System.Drawing.Point(2, 2)
        Me.grConTradingMember.MainView = Me.grVwTradingMember
        Me.grConTradingMember.MenuManager = Me.LDBarManager
        Me.grConTradingMember.Name = "grConTradingMember"
        Me.grConTradingMember.Size = New System.Drawing.Size(735, 252)
        Me.grConTradingMember.TabIndex = 4
        Me.grConTradingMember.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwTradingMember})
        '
        'grVwTradingMember
        '
        Me.grVwTradingMember.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwTradingMember.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwTradingMember.ColumnPanelRowHeight = 30
        Me.grVwTradingMember.GridControl = Me.grConTradingMember
        Me.grVwTradingMember.Name = "grVwTradingMember"
        Me.grVwTradingMember.OptionsBehavior.Editable = False
        Me.grVwTradingMember.OptionsView.ShowAutoFilterRow = True
        Me.grVwTradingMember.OptionsView.ShowFooter = True
        Me.grVwTradingMember.OptionsView.ShowGroupPanel = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(739, 256)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.grConTradingMember
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(739, 256)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'FrmLdTradingMemberMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(739, 499)
        Me.Controls.Add(Me.LayoutControl2)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmLdTradingMemberMaster"
        Me.Text = "Trading Member Details"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtReplaceClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTMClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTradingMember.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtReplaceClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkCmbFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.grConTradingMember, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwTradingMember, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
