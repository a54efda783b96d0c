Partial Class FrmLDAMLMasterProfile
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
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
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtTotalPaymets = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTotalReceipt = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTillDateTotal = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTotalDelivery = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTotalJobbing = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAMCProfileCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtDailyTotal = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtDailyDelivery = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtDailyJobbing = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtDailyPayment = New DevExpress.XtraEditors.TextEdit()
        Me.CmbFirmNumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.cTxtDailyReceipt = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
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
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.barDockControlTop.Size = New System.Drawing.Size(699, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 563)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlBottom.Size = New System.Drawing.Size(699, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 534)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(699, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 534)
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
        Me.LayoutControl1.Controls.Add(Me.grConAMLMaster)
        Me.LayoutControl1.Controls.Add(Me.grConFirm)
        Me.LayoutControl1.Controls.Add(Me.LabelControl8)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.LabelControl12)
        Me.LayoutControl1.Controls.Add(Me.LabelControl11)
        Me.LayoutControl1.Controls.Add(Me.LabelControl10)
        Me.LayoutControl1.Controls.Add(Me.LabelControl9)
        Me.LayoutControl1.Controls.Add(Me.LabelControl7)
        Me.LayoutControl1.Controls.Add(Me.cTxtTotalPaymets)
        Me.LayoutControl1.Controls.Add(Me.cTxtTotalReceipt)
        Me.LayoutControl1.Controls.Add(Me.cTxtTillDateTotal)
        Me.LayoutControl1.Controls.Add(Me.cTxtTotalDelivery)
        Me.LayoutControl1.Controls.Add(Me.cTxtTotalJobbing)
        Me.LayoutControl1.Controls.Add(Me.cTxtAMCProfileCode)
        Me.LayoutControl1.Controls.Add(Me.LabelControl6)
        Me.LayoutControl1.Controls.Add(Me.LabelControl5)
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.cTxtDailyTotal)
        Me.LayoutControl1.Controls.Add(Me.cTxtDailyDelivery)
        Me.LayoutControl1.Controls.Add(Me.cTxtDailyJobbing)
        Me.LayoutControl1.Controls.Add(Me.cTxtDailyPayment)
        Me.LayoutControl1.Controls.Add(Me.CmbFirmNumber)
        Me.LayoutControl1.Controls.Add(Me.cTxtDailyReceipt)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(693, 183, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(699, 534)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'grConAMLMaster
        '
        Me.grConAMLMaster.Location = New System.Drawing.Point(2, 365)
        Me.grConAMLMaster.MainView = Me.grVwAMLMAster
        Me.grConAMLMaster.MenuManager = Me.LDBarManager
        Me.grConAMLMaster.Name = "grConAMLMaster"
        Me.grConAMLMaster.Size = New System.Drawing.Size(695, 167)
        Me.grConAMLMaster.TabIndex = 34
        Me.grConAMLMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAMLMAster})
        '
        'grVwAMLMAster
        '
        Me.grVwAMLMAster.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwAMLMAster.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwAMLMAster.ColumnPanelRowHeight = 30
        Me.grVwAMLMAster.GridControl = Me.grConAMLMaster
        Me.grVwAMLMAster.Name = "grVwAMLMAster"
        Me.grVwAMLMAster.OptionsBehavior.Editable = False
        Me.grVwAMLMAster.OptionsView.ShowAutoFilterRow = True
        Me.grVwAMLMAster.OptionsView.ShowFooter = True
        Me.grVwAMLMAster.OptionsView.ShowGroupPanel = False
        '
        'grConFirm
        '
        Me.grConFirm.Location = New System.Drawing.Point(488, 93)
        Me.grConFirm.MainView = Me.grVwFirm
        Me.grConFirm.MenuManager = Me.LDBarManager
        Me.grConFirm.Name = "grConFirm"
        Me.grConFirm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConFirm.Size = New System.Drawing.Size(194, 98)
        Me.grConFirm.TabIndex = 33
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
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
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
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "Firm"
        Me.GridColumn2.FieldName = "Firm"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Location = New System.Drawing.Point(14, 38)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl8.Size = New System.Drawing.Size(104, 20)
        Me.LabelControl8.StyleController = Me.LayoutControl1
        Me.LabelControl8.TabIndex = 31
        Me.LabelControl8.Text = " Firm Number"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(247, 130)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(157, 20)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 29
        Me.LabelControl2.Text = "Total Delivery Turnover"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Location = New System.Drawing.Point(26, 102)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl12.Size = New System.Drawing.Size(157, 20)
        Me.LabelControl12.StyleController = Me.LayoutControl1
        Me.LabelControl12.TabIndex = 28
        Me.LabelControl12.Text = "Daily Jobbing Turnover "
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl11.Location = New System.Drawing.Point(332, 313)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl11.Size = New System.Drawing.Size(113, 20)
        Me.LabelControl11.StyleController = Me.LayoutControl1
        Me.LabelControl11.TabIndex = 27
        Me.LabelControl11.Text = "Total Payments"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl10.Location = New System.Drawing.Point(333, 237)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl10.Size = New System.Drawing.Size(113, 20)
        Me.LabelControl10.StyleController = Me.LayoutControl1
        Me.LabelControl10.TabIndex = 26
        Me.LabelControl10.Text = "Total Receipts"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Location = New System.Drawing.Point(247, 158)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl9.Size = New System.Drawing.Size(159, 20)
        Me.LabelControl9.StyleController = Me.LayoutControl1
        Me.LabelControl9.TabIndex = 25
        Me.LabelControl9.Text = "Till Date Total Turnover"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl7.Location = New System.Drawing.Point(247, 102)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl7.Size = New System.Drawing.Size(159, 20)
        Me.LabelControl7.StyleController = Me.LayoutControl1
        Me.LabelControl7.TabIndex = 23
        Me.LabelControl7.Text = "Total Jobbing Turnover"
        '
        'cTxtTotalPaymets
        '
        Me.cTxtTotalPaymets.Location = New System.Drawing.Point(449, 313)
        Me.cTxtTotalPaymets.MenuManager = Me.LDBarManager
        Me.cTxtTotalPaymets.Name = "cTxtTotalPaymets"
        Me.cTxtTotalPaymets.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTotalPaymets.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalPaymets.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalPaymets.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTotalPaymets.Properties.Appearance.Options.UseFont = True
        Me.cTxtTotalPaymets.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTotalPaymets.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTotalPaymets.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalPaymets.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalPaymets.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTotalPaymets.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTotalPaymets.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTotalPaymets.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTotalPaymets.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalPaymets.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalPaymets.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTotalPaymets.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTotalPaymets.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTotalPaymets.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTotalPaymets.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalPaymets.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalPaymets.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTotalPaymets.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTotalPaymets.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTotalPaymets.Properties.Mask.EditMask = "########0.00;<<########0.00>>"
        Me.cTxtTotalPaymets.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.cTxtTotalPaymets.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.cTxtTotalPaymets.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtTotalPaymets.Size = New System.Drawing.Size(224, 24)
        Me.cTxtTotalPaymets.StyleController = Me.LayoutControl1
        Me.cTxtTotalPaymets.TabIndex = 22
        '
        'cTxtTotalReceipt
        '
        Me.cTxtTotalReceipt.Location = New System.Drawing.Point(450, 237)
        Me.cTxtTotalReceipt.MenuManager = Me.LDBarManager
        Me.cTxtTotalReceipt.Name = "cTxtTotalReceipt"
        Me.cTxtTotalReceipt.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTotalReceipt.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalReceipt.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalReceipt.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTotalReceipt.Properties.Appearance.Options.UseFont = True
        Me.cTxtTotalReceipt.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTotalReceipt.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTotalReceipt.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalReceipt.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalReceipt.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTotalReceipt.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTotalReceipt.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTotalReceipt.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTotalReceipt.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalReceipt.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalReceipt.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTotalReceipt.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTotalReceipt.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTotalReceipt.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTotalReceipt.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalReceipt.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalReceipt.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTotalReceipt.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTotalReceipt.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTotalReceipt.Properties.Mask.EditMask = "########0.00;<<########0.00>>"
        Me.cTxtTotalReceipt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.cTxtTotalReceipt.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.cTxtTotalReceipt.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtTotalReceipt.Size = New System.Drawing.Size(223, 24)
        Me.cTxtTotalReceipt.StyleController = Me.LayoutControl1
        Me.cTxtTotalReceipt.TabIndex = 21
        '
        'cTxtTillDateTotal
        '
        Me.cTxtTillDateTotal.Location = New System.Drawing.Point(410, 158)
        Me.cTxtTillDateTotal.MenuManager = Me.LDBarManager
        Me.cTxtTillDateTotal.Name = "cTxtTillDateTotal"
        Me.cTxtTillDateTotal.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTillDateTotal.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTillDateTotal.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTillDateTotal.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTillDateTotal.Properties.Appearance.Options.UseFont = True
        Me.cTxtTillDateTotal.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTillDateTotal.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTillDateTotal.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTillDateTotal.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTillDateTotal.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTillDateTotal.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTillDateTotal.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTillDateTotal.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTillDateTotal.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTillDateTotal.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTillDateTotal.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTillDateTotal.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTillDateTotal.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTillDateTotal.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTillDateTotal.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTillDateTotal.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTillDateTotal.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTillDateTotal.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTillDateTotal.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTillDateTotal.Properties.MaxLength = 3
        Me.cTxtTillDateTotal.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtTillDateTotal.Size = New System.Drawing.Size(59, 24)
        Me.cTxtTillDateTotal.StyleController = Me.LayoutControl1
        Me.cTxtTillDateTotal.TabIndex = 20
        '
        'cTxtTotalDelivery
        '
        Me.cTxtTotalDelivery.Location = New System.Drawing.Point(410, 130)
        Me.cTxtTotalDelivery.MenuManager = Me.LDBarManager
        Me.cTxtTotalDelivery.Name = "cTxtTotalDelivery"
        Me.cTxtTotalDelivery.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTotalDelivery.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalDelivery.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalDelivery.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTotalDelivery.Properties.Appearance.Options.UseFont = True
        Me.cTxtTotalDelivery.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTotalDelivery.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTotalDelivery.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalDelivery.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalDelivery.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTotalDelivery.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTotalDelivery.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTotalDelivery.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTotalDelivery.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalDelivery.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalDelivery.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTotalDelivery.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTotalDelivery.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTotalDelivery.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTotalDelivery.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalDelivery.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalDelivery.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTotalDelivery.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTotalDelivery.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTotalDelivery.Properties.MaxLength = 3
        Me.cTxtTotalDelivery.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtTotalDelivery.Size = New System.Drawing.Size(59, 24)
        Me.cTxtTotalDelivery.StyleController = Me.LayoutControl1
        Me.cTxtTotalDelivery.TabIndex = 19
        '
        'cTxtTotalJobbing
        '
        Me.cTxtTotalJobbing.Location = New System.Drawing.Point(410, 102)
        Me.cTxtTotalJobbing.MenuManager = Me.LDBarManager
        Me.cTxtTotalJobbing.Name = "cTxtTotalJobbing"
        Me.cTxtTotalJobbing.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTotalJobbing.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalJobbing.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalJobbing.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTotalJobbing.Properties.Appearance.Options.UseFont = True
        Me.cTxtTotalJobbing.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTotalJobbing.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTotalJobbing.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalJobbing.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalJobbing.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTotalJobbing.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTotalJobbing.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTotalJobbing.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTotalJobbing.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalJobbing.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTotalJobbing.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTotalJobbing.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTotalJobbing.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTotalJobbing.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTotalJobbing.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTotalJobbing.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTotalJobbing.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTotalJobbing.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTotalJobbing.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTotalJobbing.Properties.MaxLength = 3
        Me.cTxtTotalJobbing.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtTotalJobbing.Size = New System.Drawing.Size(59, 24)
        Me.cTxtTotalJobbing.StyleController = Me.LayoutControl1
        Me.cTxtTotalJobbing.TabIndex = 18
        '
        'cTxtAMCProfileCode
        '
        Me.cTxtAMCProfileCode.Location = New System.Drawing.Point(482, 38)
        Me.cTxtAMCProfileCode.MenuManager = Me.LDBarManager
        Me.cTxtAMCProfileCode.Name = "cTxtAMCProfileCode"
        Me.cTxtAMCProfileCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAMCProfileCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAMCProfileCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAMCProfileCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAMCProfileCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtAMCProfileCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAMCProfileCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAMCProfileCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAMCProfileCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAMCProfileCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAMCProfileCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAMCProfileCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAMCProfileCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAMCProfileCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAMCProfileCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAMCProfileCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAMCProfileCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAMCProfileCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAMCProfileCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAMCProfileCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAMCProfileCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAMCProfileCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAMCProfileCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAMCProfileCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAMCProfileCode.Properties.MaxLength = 3
        Me.cTxtAMCProfileCode.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtAMCProfileCode.Size = New System.Drawing.Size(203, 24)
        Me.cTxtAMCProfileCode.StyleController = Me.LayoutControl1
        Me.cTxtAMCProfileCode.TabIndex = 16
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Location = New System.Drawing.Point(26, 313)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl6.Size = New System.Drawing.Size(111, 20)
        Me.LabelControl6.StyleController = Me.LayoutControl1
        Me.LabelControl6.TabIndex = 15
        Me.LabelControl6.Text = "Daily Payment"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.Location = New System.Drawing.Point(26, 237)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl5.Size = New System.Drawing.Size(111, 20)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 14
        Me.LabelControl5.Text = "Daily Receipt"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Location = New System.Drawing.Point(26, 158)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl4.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 13
        Me.LabelControl4.Text = "Daily Total Turnover"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(351, 38)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(127, 20)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 17
        Me.LabelControl1.Text = " AML Profile Code"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(26, 130)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl3.Size = New System.Drawing.Size(157, 20)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Daily Delivery Turnover  -"
        '
        'cTxtDailyTotal
        '
        Me.cTxtDailyTotal.Location = New System.Drawing.Point(187, 158)
        Me.cTxtDailyTotal.MenuManager = Me.LDBarManager
        Me.cTxtDailyTotal.Name = "cTxtDailyTotal"
        Me.cTxtDailyTotal.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDailyTotal.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyTotal.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyTotal.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDailyTotal.Properties.Appearance.Options.UseFont = True
        Me.cTxtDailyTotal.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDailyTotal.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDailyTotal.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyTotal.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyTotal.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDailyTotal.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDailyTotal.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDailyTotal.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDailyTotal.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyTotal.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyTotal.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDailyTotal.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDailyTotal.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDailyTotal.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDailyTotal.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyTotal.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyTotal.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDailyTotal.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDailyTotal.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDailyTotal.Properties.MaxLength = 3
        Me.cTxtDailyTotal.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtDailyTotal.Size = New System.Drawing.Size(56, 24)
        Me.cTxtDailyTotal.StyleController = Me.LayoutControl1
        Me.cTxtDailyTotal.TabIndex = 9
        '
        'cTxtDailyDelivery
        '
        Me.cTxtDailyDelivery.Location = New System.Drawing.Point(187, 130)
        Me.cTxtDailyDelivery.MenuManager = Me.LDBarManager
        Me.cTxtDailyDelivery.Name = "cTxtDailyDelivery"
        Me.cTxtDailyDelivery.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDailyDelivery.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyDelivery.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyDelivery.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDailyDelivery.Properties.Appearance.Options.UseFont = True
        Me.cTxtDailyDelivery.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDailyDelivery.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDailyDelivery.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyDelivery.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyDelivery.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDailyDelivery.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDailyDelivery.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDailyDelivery.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDailyDelivery.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyDelivery.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyDelivery.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDailyDelivery.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDailyDelivery.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDailyDelivery.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDailyDelivery.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyDelivery.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyDelivery.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDailyDelivery.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDailyDelivery.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDailyDelivery.Properties.MaxLength = 3
        Me.cTxtDailyDelivery.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtDailyDelivery.Size = New System.Drawing.Size(56, 24)
        Me.cTxtDailyDelivery.StyleController = Me.LayoutControl1
        Me.cTxtDailyDelivery.TabIndex = 8
        '
        'cTxtDailyJobbing
        '
        Me.cTxtDailyJobbing.Location = New System.Drawing.Point(187, 102)
        Me.cTxtDailyJobbing.MenuManager = Me.LDBarManager
        Me.cTxtDailyJobbing.Name = "cTxtDailyJobbing"
        Me.cTxtDailyJobbing.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDailyJobbing.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyJobbing.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyJobbing.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDailyJobbing.Properties.Appearance.Options.UseFont = True
        Me.cTxtDailyJobbing.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDailyJobbing.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDailyJobbing.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyJobbing.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyJobbing.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDailyJobbing.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDailyJobbing.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDailyJobbing.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDailyJobbing.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyJobbing.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyJobbing.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDailyJobbing.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDailyJobbing.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDailyJobbing.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDailyJobbing.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyJobbing.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyJobbing.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDailyJobbing.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDailyJobbing.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDailyJobbing.Properties.MaxLength = 3
        Me.cTxtDailyJobbing.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtDailyJobbing.Size = New System.Drawing.Size(56, 24)
        Me.cTxtDailyJobbing.StyleController = Me.LayoutControl1
        Me.cTxtDailyJobbing.TabIndex = 6
        '
        'cTxtDailyPayment
        '
        Me.cTxtDailyPayment.Location = New System.Drawing.Point(141, 313)
        Me.cTxtDailyPayment.MenuManager = Me.LDBarManager
        Me.cTxtDailyPayment.Name = "cTxtDailyPayment"
        Me.cTxtDailyPayment.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDailyPayment.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyPayment.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyPayment.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDailyPayment.Properties.Appearance.Options.UseFont = True
        Me.cTxtDailyPayment.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDailyPayment.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDailyPayment.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyPayment.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyPayment.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDailyPayment.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDailyPayment.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDailyPayment.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDailyPayment.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyPayment.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyPayment.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDailyPayment.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDailyPayment.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDailyPayment.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDailyPayment.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyPayment.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyPayment.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDailyPayment.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDailyPayment.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDailyPayment.Properties.Mask.EditMask = "########0.00;<<########0.00>>"
        Me.cTxtDailyPayment.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.cTxtDailyPayment.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.cTxtDailyPayment.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtDailyPayment.Size = New System.Drawing.Size(187, 24)
        Me.cTxtDailyPayment.StyleController = Me.LayoutControl1
        Me.cTxtDailyPayment.TabIndex = 4
        '
        'CmbFirmNumber
        '
        Me.CmbFirmNumber.Location = New System.Drawing.Point(122, 38)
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
        Me.CmbFirmNumber.Properties.AppearanceFocused.BackColor = System.Drawing.Color.White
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
        Me.CmbFirmNumber.Size = New System.Drawing.Size(225, 24)
        Me.CmbFirmNumber.StyleController = Me.LayoutControl1
        Me.CmbFirmNumber.TabIndex = 32
        '
        'cTxtDailyReceipt
        '
        Me.cTxtDailyReceipt.Location = New System.Drawing.Point(141, 237)
        Me.cTxtDailyReceipt.MenuManager = Me.LDBarManager
        Me.cTxtDailyReceipt.Name = "cTxtDailyReceipt"
        Me.cTxtDailyReceipt.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDailyReceipt.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyReceipt.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyReceipt.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDailyReceipt.Properties.Appearance.Options.UseFont = True
        Me.cTxtDailyReceipt.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDailyReceipt.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDailyReceipt.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyReceipt.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyReceipt.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDailyReceipt.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDailyReceipt.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDailyReceipt.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDailyReceipt.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyReceipt.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDailyReceipt.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDailyReceipt.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDailyReceipt.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDailyReceipt.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDailyReceipt.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDailyReceipt.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDailyReceipt.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDailyReceipt.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDailyReceipt.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDailyReceipt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.cTxtDailyReceipt.Properties.EditFormat.FormatString = "#########0.00;<<#########0.00>>"
        Me.cTxtDailyReceipt.Properties.Mask.EditMask = "########0.00;<<########0.00>>"
        Me.cTxtDailyReceipt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.cTxtDailyReceipt.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.cTxtDailyReceipt.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtDailyReceipt.Size = New System.Drawing.Size(188, 24)
        Me.cTxtDailyReceipt.StyleController = Me.LayoutControl1
        Me.cTxtDailyReceipt.TabIndex = 7
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5, Me.LayoutControlItem26})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(699, 534)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13, Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.LayoutControlGroup4, Me.LayoutControlItem24, Me.LayoutControlItem25, Me.TabbedControlGroup1, Me.LayoutControlGroup6})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(699, 363)
        Me.LayoutControlGroup5.Text = "AML Profile Details"
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.cTxtAMCProfileCode
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(468, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(207, 28)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.LabelControl1
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(337, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(131, 28)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem7, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem18, Me.LayoutControlItem20, Me.LayoutControlItem23, Me.LayoutControlItem8})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(471, 132)
        Me.LayoutControlGroup2.Text = "Turnover Limits"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cTxtDailyJobbing
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(161, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(60, 28)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtDailyDelivery
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(161, 28)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(60, 28)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtDailyTotal
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(161, 56)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(60, 28)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.LabelControl3
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(161, 28)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.LabelControl4
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(161, 28)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cTxtTotalJobbing
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(384, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(63, 28)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.cTxtTotalDelivery
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(384, 28)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(63, 28)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.cTxtTillDateTotal
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(384, 56)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(63, 28)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.LabelControl7
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(221, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(163, 28)
        Me.LayoutControlItem18.Text = "LayoutControlItem18"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.LabelControl9
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem20"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(221, 56)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(163, 28)
        Me.LayoutControlItem20.Text = "LayoutControlItem20"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextToControlDistance = 0
        Me.LayoutControlItem20.TextVisible = False
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.LabelControl12
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(161, 28)
        Me.LayoutControlItem23.Text = "LayoutControlItem23"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextToControlDistance = 0
        Me.LayoutControlItem23.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.LabelControl2
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(221, 28)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(163, 28)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem12, Me.LayoutControlItem17, Me.LayoutControlItem22})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 239)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(675, 76)
        Me.LayoutControlGroup4.Text = "Total Payments"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cTxtDailyPayment
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(115, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(191, 28)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.LabelControl6
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(115, 28)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.cTxtTotalPaymets
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(423, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(228, 28)
        Me.LayoutControlItem17.Text = "LayoutControlItem17"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.LabelControl11
        Me.LayoutControlItem22.CustomizationFormText = "LayoutControlItem22"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(306, 0)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(117, 28)
        Me.LayoutControlItem22.Text = "LayoutControlItem22"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextToControlDistance = 0
        Me.LayoutControlItem22.TextVisible = False
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.LabelControl8
        Me.LayoutControlItem24.CustomizationFormText = "LayoutControlItem24"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(108, 28)
        Me.LayoutControlItem24.Text = "LayoutControlItem24"
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextToControlDistance = 0
        Me.LayoutControlItem24.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.CmbFirmNumber
        Me.LayoutControlItem25.CustomizationFormText = "LayoutControlItem25"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(108, 0)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(229, 28)
        Me.LayoutControlItem25.Text = "LayoutControlItem25"
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextToControlDistance = 0
        Me.LayoutControlItem25.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 160)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup3
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(675, 79)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.TabbedControlGroup1.Text = "TabbedControlGroup1"
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem11, Me.LayoutControlItem16, Me.LayoutControlItem21})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(651, 28)
        Me.LayoutControlGroup3.Text = "Total Receipts"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cTxtDailyReceipt
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(115, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(192, 28)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.LabelControl5
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(115, 28)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cTxtTotalReceipt
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(424, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(227, 28)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.LabelControl10
        Me.LayoutControlItem21.CustomizationFormText = "LayoutControlItem21"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(307, 0)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(117, 28)
        Me.LayoutControlItem21.Text = "LayoutControlItem21"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextToControlDistance = 0
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CustomizationFormText = "Firm"
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(471, 28)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(204, 132)
        Me.LayoutControlGroup6.Text = "Firm Name"
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.grConFirm
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(198, 102)
        Me.LayoutControlItem19.Text = "LayoutControlItem19"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.grConAMLMaster
        Me.LayoutControlItem26.CustomizationFormText = "LayoutControlItem26"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 363)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(699, 171)
        Me.LayoutControlItem26.Text = "LayoutControlItem26"
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextToControlDistance = 0
        Me.LayoutControlItem26.TextVisible = False
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(526, 1)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(171, 26)
        Me.dnFillDisplay.TabIndex = 12
        Me.dnFillDisplay.Text = "DataNavigator1"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        '
        'FrmLDAMLMasterProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(699, 563)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmLDAMLMasterProfile"
        Me.Text = "AML Master Profile"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grConAMLMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAMLMAster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTotalPaymets.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTotalReceipt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTillDateTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTotalDelivery.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTotalJobbing.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtAMCProfileCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDailyTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDailyDelivery.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDailyJobbing.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDailyPayment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbFirmNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDailyReceipt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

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

    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
End Class
