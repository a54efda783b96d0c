Partial Class frmLDClientImport
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDClientImport))
        Me.BarManagerRptAll = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNewM = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImgList = New DevExpress.Utils.ImageCollection(Me.components)
        Me.lblStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cboStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.chkMultiFirm = New DevExpress.XtraEditors.CheckEdit()
        Me.leMultiFirmName = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.leFirmNumber = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.tabLDCLientDetails = New DevExpress.XtraTab.XtraTabControl()
        Me.tabPgClientList = New DevExpress.XtraTab.XtraTabPage()
        Me.grLDClientList = New DevExpress.XtraGrid.GridControl()
        Me.grvwClientList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repochkld = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.pnlSelectAll = New DevExpress.XtraEditors.PanelControl()
        Me.lblSelectedCount = New System.Windows.Forms.LinkLabel()
        Me.chkSelectAll = New DevExpress.XtraEditors.CheckEdit()
        Me.checkboxstyle = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.tabPgErrorList = New DevExpress.XtraTab.XtraTabPage()
        Me.grErrorList = New DevExpress.XtraGrid.GridControl()
        Me.grVwErrorList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCheckEdit323 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.cboStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMultiFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMultiFirmName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFirmNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabLDCLientDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLDCLientDetails.SuspendLayout()
        Me.tabPgClientList.SuspendLayout()
        CType(Me.grLDClientList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwClientList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repochkld, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlSelectAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSelectAll.SuspendLayout()
        CType(Me.chkSelectAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkboxstyle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPgErrorList.SuspendLayout()
        CType(Me.grErrorList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwErrorList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit323, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManagerRptAll
        '
        Me.BarManagerRptAll.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlRight)
        Me.BarManagerRptAll.Form = Me
        Me.BarManagerRptAll.HideBarsWhenMerging = False
        Me.BarManagerRptAll.Images = Me.ImageCollectionNewM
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
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barDockControlTop.Appearance.Options.UseFont = True
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManagerRptAll
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1153, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 700)
        Me.barDockControlBottom.Manager = Me.BarManagerRptAll
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1153, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BarManagerRptAll
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 671)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1153, 29)
        Me.barDockControlRight.Manager = Me.BarManagerRptAll
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 671)
        '
        'ImageCollectionNewM
        '
        Me.ImageCollectionNewM.ImageStream = CType(resources.GetObject("ImageCollectionNewM.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNewM.InsertGalleryImage("apply_16x16.png", "images/actions/apply_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/apply_16x16.png"), 0)
        Me.ImageCollectionNewM.Images.SetKeyName(0, "apply_16x16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(1, "Add_16x16.ico")
        Me.ImageCollectionNewM.Images.SetKeyName(2, "Cell_Delete_6216.ico")
        Me.ImageCollectionNewM.Images.SetKeyName(3, "refreshbutton.png")
        Me.ImageCollectionNewM.Images.SetKeyName(4, "Save_16x16.ico")
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgList.Images.SetKeyName(0, "Button_Available_16x16.png")
        Me.ImgList.Images.SetKeyName(1, "Close_red_16x16.png")
        Me.ImgList.Images.SetKeyName(2, "Delete_16x16.ico")
        Me.ImgList.Images.SetKeyName(3, "New_16x16.ico")
        Me.ImgList.Images.SetKeyName(4, "Save_16x16.png")
        Me.ImgList.Images.SetKeyName(5, "Save_16x16.ico")
        '
        'lblStyleController
        '
        Me.lblStyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.Appearance.Options.UseFont = True
        Me.lblStyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceDisabled.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceDropDown.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.lblStyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceFocused.Options.UseFont = True
        Me.lblStyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.chkMultiFirm)
        Me.PanelControl1.Controls.Add(Me.leMultiFirmName)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.leFirmNumber)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 29)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1153, 45)
        Me.PanelControl1.TabIndex = 14
        '
        'cboStyleController
        '
        Me.cboStyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStyleController.Appearance.Options.UseFont = True
        Me.cboStyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStyleController.AppearanceDisabled.Options.UseFont = True
        Me.cboStyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStyleController.AppearanceDropDown.Options.UseFont = True
        Me.cboStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.cboStyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStyleController.AppearanceFocused.Options.UseFont = True
        Me.cboStyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'chkMultiFirm
        '
        Me.chkMultiFirm.Location = New System.Drawing.Point(326, 8)
        Me.chkMultiFirm.MenuManager = Me.BarManagerRptAll
        Me.chkMultiFirm.Name = "chkMultiFirm"
        Me.chkMultiFirm.Properties.Caption = "Multi Firm Name"
        Me.chkMultiFirm.Size = New System.Drawing.Size(134, 19)
        Me.chkMultiFirm.StyleController = Me.cboStyleController
        Me.chkMultiFirm.TabIndex = 297
        '
        'leMultiFirmName
        '
        Me.leMultiFirmName.Enabled = False
        Me.leMultiFirmName.Location = New System.Drawing.Point(576, 8)
        Me.leMultiFirmName.Name = "leMultiFirmName"
        Me.leMultiFirmName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMultiFirmName.Properties.NullText = ""
        Me.leMultiFirmName.Size = New System.Drawing.Size(205, 20)
        Me.leMultiFirmName.StyleController = Me.cboStyleController
        Me.leMultiFirmName.TabIndex = 296
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(472, 11)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl2.StyleController = Me.lblStyleController
        Me.LabelControl2.TabIndex = 295
        Me.LabelControl2.Text = "Firm Name              "
        '
        'leFirmNumber
        '
        Me.leFirmNumber.Location = New System.Drawing.Point(104, 7)
        Me.leFirmNumber.Name = "leFirmNumber"
        Me.leFirmNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFirmNumber.Properties.NullText = ""
        Me.leFirmNumber.Size = New System.Drawing.Size(202, 20)
        Me.leFirmNumber.StyleController = Me.cboStyleController
        Me.leFirmNumber.TabIndex = 293
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(7, 10)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(83, 14)
        Me.LabelControl1.StyleController = Me.lblStyleController
        Me.LabelControl1.TabIndex = 292
        Me.LabelControl1.Text = "Firm Number        "
        '
        'tabLDCLientDetails
        '
        Me.tabLDCLientDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabLDCLientDetails.Location = New System.Drawing.Point(0, 74)
        Me.tabLDCLientDetails.Name = "tabLDCLientDetails"
        Me.tabLDCLientDetails.SelectedTabPage = Me.tabPgClientList
        Me.tabLDCLientDetails.Size = New System.Drawing.Size(1153, 626)
        Me.tabLDCLientDetails.TabIndex = 20
        Me.tabLDCLientDetails.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabPgClientList, Me.tabPgErrorList})
        '
        'tabPgClientList
        '
        Me.tabPgClientList.Controls.Add(Me.grLDClientList)
        Me.tabPgClientList.Controls.Add(Me.pnlSelectAll)
        Me.tabPgClientList.Name = "tabPgClientList"
        Me.tabPgClientList.Size = New System.Drawing.Size(1147, 598)
        Me.tabPgClientList.Text = "Client List"
        '
        'grLDClientList
        '
        Me.grLDClientList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grLDClientList.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grLDClientList.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grLDClientList.Location = New System.Drawing.Point(0, 23)
        Me.grLDClientList.MainView = Me.grvwClientList
        Me.grLDClientList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grLDClientList.Name = "grLDClientList"
        Me.grLDClientList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repochkld, Me.RepositoryItemCheckEdit5})
        Me.grLDClientList.Size = New System.Drawing.Size(1147, 575)
        Me.grLDClientList.TabIndex = 3
        Me.grLDClientList.TabStop = False
        Me.grLDClientList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwClientList})
        '
        'grvwClientList
        '
        Me.grvwClientList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn6, Me.GridColumn4, Me.GridColumn5})
        Me.grvwClientList.GridControl = Me.grLDClientList
        Me.grvwClientList.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "ckbox", Me.GridColumn6, "")})
        Me.grvwClientList.Name = "grvwClientList"
        Me.grvwClientList.OptionsView.ShowAutoFilterRow = True
        Me.grvwClientList.OptionsView.ShowFooter = True
        Me.grvwClientList.OptionsView.ShowGroupPanel = False
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Select"
        Me.GridColumn6.ColumnEdit = Me.Repochkld
        Me.GridColumn6.FieldName = "NSEL"
        Me.GridColumn6.Name = "chkecks"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 0
        Me.GridColumn6.Width = 59
        '
        'Repochkld
        '
        Me.Repochkld.AutoHeight = False
        Me.Repochkld.Caption = "<Empty>"
        Me.Repochkld.Name = "Repochkld"
        Me.Repochkld.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.Repochkld.ValueChecked = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Repochkld.ValueGrayed = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Repochkld.ValueUnchecked = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Client Code"
        Me.GridColumn4.FieldName = "Client Code"
        Me.GridColumn4.Name = "Col1"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count)})
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 1
        Me.GridColumn4.Width = 116
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Client Name"
        Me.GridColumn5.FieldName = "Client Name"
        Me.GridColumn5.Name = "Col2"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 2
        Me.GridColumn5.Width = 349
        '
        'RepositoryItemCheckEdit5
        '
        Me.RepositoryItemCheckEdit5.AutoHeight = False
        Me.RepositoryItemCheckEdit5.Caption = "<Empty>"
        Me.RepositoryItemCheckEdit5.Name = "RepositoryItemCheckEdit5"
        '
        'pnlSelectAll
        '
        Me.pnlSelectAll.Controls.Add(Me.lblSelectedCount)
        Me.pnlSelectAll.Controls.Add(Me.chkSelectAll)
        Me.pnlSelectAll.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSelectAll.Location = New System.Drawing.Point(0, 0)
        Me.pnlSelectAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlSelectAll.Name = "pnlSelectAll"
        Me.pnlSelectAll.Size = New System.Drawing.Size(1147, 23)
        Me.pnlSelectAll.TabIndex = 2
        '
        'lblSelectedCount
        '
        Me.lblSelectedCount.AutoSize = True
        Me.lblSelectedCount.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectedCount.Location = New System.Drawing.Point(106, 2)
        Me.lblSelectedCount.Name = "lblSelectedCount"
        Me.lblSelectedCount.Size = New System.Drawing.Size(72, 15)
        Me.lblSelectedCount.TabIndex = 1
        Me.lblSelectedCount.TabStop = True
        Me.lblSelectedCount.Text = "Selected (0)"
        '
        'chkSelectAll
        '
        Me.chkSelectAll.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkSelectAll.Location = New System.Drawing.Point(2, 2)
        Me.chkSelectAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Properties.Caption = "Select All"
        Me.chkSelectAll.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSelectAll.Size = New System.Drawing.Size(98, 19)
        Me.chkSelectAll.StyleController = Me.checkboxstyle
        Me.chkSelectAll.TabIndex = 0
        '
        'checkboxstyle
        '
        Me.checkboxstyle.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkboxstyle.Appearance.Options.UseFont = True
        Me.checkboxstyle.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkboxstyle.AppearanceDisabled.Options.UseFont = True
        Me.checkboxstyle.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkboxstyle.AppearanceDropDown.Options.UseFont = True
        Me.checkboxstyle.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkboxstyle.AppearanceDropDownHeader.Options.UseFont = True
        Me.checkboxstyle.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkboxstyle.AppearanceFocused.Options.UseFont = True
        Me.checkboxstyle.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkboxstyle.AppearanceReadOnly.Options.UseFont = True
        '
        'tabPgErrorList
        '
        Me.tabPgErrorList.Controls.Add(Me.grErrorList)
        Me.tabPgErrorList.Name = "tabPgErrorList"
        Me.tabPgErrorList.Size = New System.Drawing.Size(1147, 598)
        Me.tabPgErrorList.Text = "Error List"
        '
        'grErrorList
        '
        Me.grErrorList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grErrorList.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grErrorList.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grErrorList.Location = New System.Drawing.Point(0, 0)
        Me.grErrorList.MainView = Me.grVwErrorList
        Me.grErrorList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grErrorList.Name = "grErrorList"
        Me.grErrorList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit323, Me.RepositoryItemTextEdit1})
        Me.grErrorList.Size = New System.Drawing.Size(1147, 598)
        Me.grErrorList.TabIndex = 269
        Me.grErrorList.TabStop = False
        Me.grErrorList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwErrorList})
        '
        'grVwErrorList
        '
        Me.grVwErrorList.GridControl = Me.grErrorList
        Me.grVwErrorList.Name = "grVwErrorList"
        Me.grVwErrorList.OptionsView.ShowAutoFilterRow = True
        Me.grVwErrorList.OptionsView.ShowFooter = True
        Me.grVwErrorList.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemCheckEdit323
        '
        Me.RepositoryItemCheckEdit323.AutoHeight = False
        Me.RepositoryItemCheckEdit323.Caption = "<Empty>"
        Me.RepositoryItemCheckEdit323.Name = "RepositoryItemCheckEdit323"
        Me.RepositoryItemCheckEdit323.ValueChecked = CType(1, Single)
        Me.RepositoryItemCheckEdit323.ValueGrayed = CType(0, Single)
        Me.RepositoryItemCheckEdit323.ValueUnchecked = CType(0, Single)
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'frmLDClientImport
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1153, 700)
        Me.Controls.Add(Me.tabLDCLientDetails)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmLDClientImport"
        Me.Text = " Client Import"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.cboStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMultiFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMultiFirmName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFirmNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabLDCLientDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLDCLientDetails.ResumeLayout(False)
        Me.tabPgClientList.ResumeLayout(False)
        CType(Me.grLDClientList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwClientList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repochkld, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlSelectAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSelectAll.ResumeLayout(False)
        Me.pnlSelectAll.PerformLayout()
        CType(Me.chkSelectAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkboxstyle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPgErrorList.ResumeLayout(False)
        CType(Me.grErrorList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwErrorList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit323, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
