<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDalvezoSignImport
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDalvezoSignImport))
        Me.grConSignImport = New DevExpress.XtraGrid.GridControl()
        Me.grvwSignImport = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colCommonClientNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAccOpenDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.coHolder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSign = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repPicSign = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit()
        Me.colStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.colFlag = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInfo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repDateAcOpen = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.repImgcboStatus = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.pnlctrlMain = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.lblSelectedCount = New System.Windows.Forms.LinkLabel()
        Me.chkSelectAll = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barbut_Refresh = New DevExpress.XtraBars.BarButtonItem()
        Me.barbut_Exit = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.dckPnlSelection = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.grpCtrlOther = New DevExpress.XtraEditors.GroupControl()
        Me.chkAlreadyImported = New DevExpress.XtraEditors.CheckEdit()
        Me.grpCtrlImg = New DevExpress.XtraEditors.GroupControl()
        Me.but_Refresh = New DevExpress.XtraEditors.SimpleButton()
        Me.grpCtrlDate = New DevExpress.XtraEditors.GroupControl()
        Me.dte_Todate = New DevExpress.XtraEditors.DateEdit()
        Me.dte_Fromdate = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.but_Import = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.grConSignImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSignImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repPicSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDateAcOpen.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDateAcOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repImgcboStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlctrlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlctrlMain.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.chkSelectAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dckPnlSelection.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grpCtrlOther, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCtrlOther.SuspendLayout()
        CType(Me.chkAlreadyImported.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCtrlImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCtrlImg.SuspendLayout()
        CType(Me.grpCtrlDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCtrlDate.SuspendLayout()
        CType(Me.dte_Todate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dte_Todate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dte_Fromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dte_Fromdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grConSignImport
        '
        Me.grConSignImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConSignImport.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSignImport.Location = New System.Drawing.Point(2, 26)
        Me.grConSignImport.MainView = Me.grvwSignImport
        Me.grConSignImport.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSignImport.Name = "grConSignImport"
        Me.grConSignImport.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repChkSelect, Me.repDateAcOpen, Me.repImgcboStatus, Me.repPicSign, Me.RepositoryItemDateEdit1, Me.RepositoryItemPictureEdit1})
        Me.grConSignImport.Size = New System.Drawing.Size(724, 324)
        Me.grConSignImport.TabIndex = 0
        Me.grConSignImport.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSignImport})
        '
        'grvwSignImport
        '
        Me.grvwSignImport.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelect, Me.colCommonClientNo, Me.colClientCode, Me.colAccOpenDate, Me.coHolder, Me.colSign, Me.colStatus, Me.colFlag, Me.colInfo})
        Me.grvwSignImport.GridControl = Me.grConSignImport
        Me.grvwSignImport.GroupCount = 2
        Me.grvwSignImport.Name = "grvwSignImport"
        Me.grvwSignImport.OptionsView.AnimationType = DevExpress.XtraGrid.Views.Base.GridAnimationType.AnimateAllContent
        Me.grvwSignImport.OptionsView.ShowFooter = True
        Me.grvwSignImport.RowHeight = 30
        Me.grvwSignImport.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colAccOpenDate, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colClientCode, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colSelect
        '
        Me.colSelect.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelect.AppearanceHeader.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelect.Caption = "Select"
        Me.colSelect.ColumnEdit = Me.repChkSelect
        Me.colSelect.FieldName = "Select"
        Me.colSelect.Name = "colSelect"
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 62
        '
        'repChkSelect
        '
        Me.repChkSelect.AutoHeight = False
        Me.repChkSelect.Caption = "Check"
        Me.repChkSelect.Name = "repChkSelect"
        Me.repChkSelect.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.repChkSelect.ValueChecked = "1"
        Me.repChkSelect.ValueGrayed = "0"
        Me.repChkSelect.ValueUnchecked = "0"
        '
        'colCommonClientNo
        '
        Me.colCommonClientNo.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCommonClientNo.AppearanceHeader.Options.UseFont = True
        Me.colCommonClientNo.AppearanceHeader.Options.UseTextOptions = True
        Me.colCommonClientNo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCommonClientNo.Caption = "Common Client No."
        Me.colCommonClientNo.FieldName = "CommonClientNumber"
        Me.colCommonClientNo.Name = "colCommonClientNo"
        Me.colCommonClientNo.Visible = True
        Me.colCommonClientNo.VisibleIndex = 2
        Me.colCommonClientNo.Width = 188
        '
        'colClientCode
        '
        Me.colClientCode.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colClientCode.AppearanceHeader.Options.UseFont = True
        Me.colClientCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colClientCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colClientCode.Caption = "Client Code"
        Me.colClientCode.FieldName = "ClientCode"
        Me.colClientCode.Name = "colClientCode"
        Me.colClientCode.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count)})
        Me.colClientCode.Visible = True
        Me.colClientCode.VisibleIndex = 2
        Me.colClientCode.Width = 138
        '
        'colAccOpenDate
        '
        Me.colAccOpenDate.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colAccOpenDate.AppearanceHeader.Options.UseFont = True
        Me.colAccOpenDate.AppearanceHeader.Options.UseTextOptions = True
        Me.colAccOpenDate.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAccOpenDate.Caption = "A/C Opening Date"
        Me.colAccOpenDate.FieldName = "AcOpeningDate"
        Me.colAccOpenDate.Name = "colAccOpenDate"
        Me.colAccOpenDate.Visible = True
        Me.colAccOpenDate.VisibleIndex = 1
        Me.colAccOpenDate.Width = 137
        '
        'coHolder
        '
        Me.coHolder.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.coHolder.AppearanceCell.Options.UseFont = True
        Me.coHolder.AppearanceCell.Options.UseTextOptions = True
        Me.coHolder.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.coHolder.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.coHolder.AppearanceHeader.Options.UseFont = True
        Me.coHolder.AppearanceHeader.Options.UseTextOptions = True
        Me.coHolder.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.coHolder.Caption = "Holder"
        Me.coHolder.FieldName = "Holder"
        Me.coHolder.Name = "coHolder"
        Me.coHolder.Visible = True
        Me.coHolder.VisibleIndex = 1
        '
        'colSign
        '
        Me.colSign.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSign.AppearanceHeader.Options.UseFont = True
        Me.colSign.AppearanceHeader.Options.UseTextOptions = True
        Me.colSign.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSign.Caption = "Sign"
        Me.colSign.ColumnEdit = Me.repPicSign
        Me.colSign.FieldName = "Sign"
        Me.colSign.Name = "colSign"
        Me.colSign.UnboundType = DevExpress.Data.UnboundColumnType.Object
        Me.colSign.Visible = True
        Me.colSign.VisibleIndex = 3
        Me.colSign.Width = 142
        '
        'repPicSign
        '
        Me.repPicSign.AutoHeight = False
        Me.repPicSign.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repPicSign.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repPicSign.Name = "repPicSign"
        Me.repPicSign.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.repPicSign.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        '
        'colStatus
        '
        Me.colStatus.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colStatus.AppearanceHeader.Options.UseFont = True
        Me.colStatus.AppearanceHeader.Options.UseTextOptions = True
        Me.colStatus.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colStatus.Caption = "Status"
        Me.colStatus.ColumnEdit = Me.RepositoryItemPictureEdit1
        Me.colStatus.FieldName = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.UnboundType = DevExpress.Data.UnboundColumnType.Object
        Me.colStatus.Visible = True
        Me.colStatus.VisibleIndex = 4
        Me.colStatus.Width = 93
        '
        'RepositoryItemPictureEdit1
        '
        Me.RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        Me.RepositoryItemPictureEdit1.NullText = " "
        Me.RepositoryItemPictureEdit1.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        '
        'colFlag
        '
        Me.colFlag.Caption = "GridColumn1"
        Me.colFlag.FieldName = "StatusFlag"
        Me.colFlag.Name = "colFlag"
        '
        'colInfo
        '
        Me.colInfo.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colInfo.AppearanceCell.Options.UseFont = True
        Me.colInfo.AppearanceCell.Options.UseTextOptions = True
        Me.colInfo.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInfo.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colInfo.AppearanceHeader.Options.UseFont = True
        Me.colInfo.AppearanceHeader.Options.UseTextOptions = True
        Me.colInfo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInfo.Caption = "Info"
        Me.colInfo.FieldName = "Info"
        Me.colInfo.Name = "colInfo"
        Me.colInfo.Visible = True
        Me.colInfo.VisibleIndex = 5
        Me.colInfo.Width = 251
        '
        'repDateAcOpen
        '
        Me.repDateAcOpen.AutoHeight = False
        Me.repDateAcOpen.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repDateAcOpen.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repDateAcOpen.Name = "repDateAcOpen"
        '
        'repImgcboStatus
        '
        Me.repImgcboStatus.AutoHeight = False
        Me.repImgcboStatus.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repImgcboStatus.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Fail", "0", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Success", "1", 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Process", "3", 2)})
        Me.repImgcboStatus.Name = "repImgcboStatus"
        '
        'RepositoryItemDateEdit1
        '
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        '
        'pnlctrlMain
        '
        Me.pnlctrlMain.Controls.Add(Me.grConSignImport)
        Me.pnlctrlMain.Controls.Add(Me.PanelControl1)
        Me.pnlctrlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlctrlMain.Location = New System.Drawing.Point(262, 31)
        Me.pnlctrlMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlctrlMain.Name = "pnlctrlMain"
        Me.pnlctrlMain.Size = New System.Drawing.Size(728, 352)
        Me.pnlctrlMain.TabIndex = 2
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.lblSelectedCount)
        Me.PanelControl1.Controls.Add(Me.chkSelectAll)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(724, 24)
        Me.PanelControl1.TabIndex = 1
        '
        'lblSelectedCount
        '
        Me.lblSelectedCount.AutoSize = True
        Me.lblSelectedCount.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.lblSelectedCount.Location = New System.Drawing.Point(100, 3)
        Me.lblSelectedCount.Name = "lblSelectedCount"
        Me.lblSelectedCount.Size = New System.Drawing.Size(72, 15)
        Me.lblSelectedCount.TabIndex = 3
        Me.lblSelectedCount.TabStop = True
        Me.lblSelectedCount.Text = "Selected : 0"
        '
        'chkSelectAll
        '
        Me.chkSelectAll.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkSelectAll.Location = New System.Drawing.Point(2, 2)
        Me.chkSelectAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelectAll.Properties.Appearance.Options.UseFont = True
        Me.chkSelectAll.Properties.Caption = " Select All"
        Me.chkSelectAll.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSelectAll.Size = New System.Drawing.Size(87, 20)
        Me.chkSelectAll.TabIndex = 2
        '
        'PictureEdit1
        '
        Me.PictureEdit1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureEdit1.Location = New System.Drawing.Point(2, 21)
        Me.PictureEdit1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureEdit1.MenuManager = Me.BarManager1
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit1.Size = New System.Drawing.Size(214, 0)
        Me.PictureEdit1.TabIndex = 4
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockManager = Me.DockManager1
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barbut_Exit, Me.barbut_Refresh})
        Me.BarManager1.MaxItemId = 4
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barbut_Refresh), New DevExpress.XtraBars.LinkPersistInfo(Me.barbut_Exit, True)})
        Me.Bar1.Text = "Tools"
        '
        'barbut_Refresh
        '
        Me.barbut_Refresh.Caption = "&Refresh"
        Me.barbut_Refresh.Id = 3
        Me.barbut_Refresh.ImageOptions.Image = CType(resources.GetObject("barbut_Refresh.ImageOptions.Image"), System.Drawing.Image)
        Me.barbut_Refresh.ImageOptions.LargeImage = CType(resources.GetObject("barbut_Refresh.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barbut_Refresh.Name = "barbut_Refresh"
        Me.barbut_Refresh.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barbut_Exit
        '
        Me.barbut_Exit.Caption = "&Exit"
        Me.barbut_Exit.Id = 1
        Me.barbut_Exit.ImageOptions.Image = CType(resources.GetObject("barbut_Exit.ImageOptions.Image"), System.Drawing.Image)
        Me.barbut_Exit.ImageOptions.LargeImage = CType(resources.GetObject("barbut_Exit.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barbut_Exit.Name = "barbut_Exit"
        Me.barbut_Exit.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(990, 31)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 383)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(990, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 352)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(990, 31)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 352)
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me
        Me.DockManager1.MenuManager = Me.BarManager1
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.dckPnlSelection})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl"})
        '
        'dckPnlSelection
        '
        Me.dckPnlSelection.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dckPnlSelection.Appearance.Options.UseFont = True
        Me.dckPnlSelection.Controls.Add(Me.DockPanel1_Container)
        Me.dckPnlSelection.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.dckPnlSelection.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dckPnlSelection.ID = New System.Guid("b733b24c-2e08-4a41-a7db-e81bbe766026")
        Me.dckPnlSelection.Location = New System.Drawing.Point(0, 31)
        Me.dckPnlSelection.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dckPnlSelection.Name = "dckPnlSelection"
        Me.dckPnlSelection.OriginalSize = New System.Drawing.Size(262, 200)
        Me.dckPnlSelection.Size = New System.Drawing.Size(262, 352)
        Me.dckPnlSelection.Text = "Criteria"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.grpCtrlOther)
        Me.DockPanel1_Container.Controls.Add(Me.grpCtrlImg)
        Me.DockPanel1_Container.Controls.Add(Me.but_Refresh)
        Me.DockPanel1_Container.Controls.Add(Me.grpCtrlDate)
        Me.DockPanel1_Container.Controls.Add(Me.but_Import)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 23)
        Me.DockPanel1_Container.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(253, 325)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'grpCtrlOther
        '
        Me.grpCtrlOther.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grpCtrlOther.AppearanceCaption.Options.UseFont = True
        Me.grpCtrlOther.Controls.Add(Me.chkAlreadyImported)
        Me.grpCtrlOther.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpCtrlOther.Location = New System.Drawing.Point(0, 85)
        Me.grpCtrlOther.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpCtrlOther.Name = "grpCtrlOther"
        Me.grpCtrlOther.Size = New System.Drawing.Size(253, 51)
        Me.grpCtrlOther.TabIndex = 1
        Me.grpCtrlOther.Text = "Other :"
        '
        'chkAlreadyImported
        '
        Me.chkAlreadyImported.Location = New System.Drawing.Point(9, 26)
        Me.chkAlreadyImported.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkAlreadyImported.MenuManager = Me.BarManager1
        Me.chkAlreadyImported.Name = "chkAlreadyImported"
        Me.chkAlreadyImported.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.chkAlreadyImported.Properties.Appearance.Options.UseFont = True
        Me.chkAlreadyImported.Properties.Caption = "Include Already Imported"
        Me.chkAlreadyImported.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkAlreadyImported.Size = New System.Drawing.Size(171, 19)
        Me.chkAlreadyImported.TabIndex = 0
        '
        'grpCtrlImg
        '
        Me.grpCtrlImg.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grpCtrlImg.AppearanceCaption.Options.UseFont = True
        Me.grpCtrlImg.Controls.Add(Me.PictureEdit1)
        Me.grpCtrlImg.Location = New System.Drawing.Point(0, 143)
        Me.grpCtrlImg.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpCtrlImg.Name = "grpCtrlImg"
        Me.grpCtrlImg.Size = New System.Drawing.Size(218, 19)
        Me.grpCtrlImg.TabIndex = 12
        Me.grpCtrlImg.Text = "Selected Image"
        Me.grpCtrlImg.Visible = False
        '
        'but_Refresh
        '
        Me.but_Refresh.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but_Refresh.Appearance.Options.UseFont = True
        Me.but_Refresh.ImageOptions.Image = CType(resources.GetObject("but_Refresh.ImageOptions.Image"), System.Drawing.Image)
        Me.but_Refresh.Location = New System.Drawing.Point(34, 177)
        Me.but_Refresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.but_Refresh.Name = "but_Refresh"
        Me.but_Refresh.Size = New System.Drawing.Size(131, 31)
        Me.but_Refresh.TabIndex = 2
        Me.but_Refresh.Text = "&Refresh"
        '
        'grpCtrlDate
        '
        Me.grpCtrlDate.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grpCtrlDate.Appearance.Options.UseFont = True
        Me.grpCtrlDate.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grpCtrlDate.AppearanceCaption.Options.UseFont = True
        Me.grpCtrlDate.Controls.Add(Me.dte_Todate)
        Me.grpCtrlDate.Controls.Add(Me.dte_Fromdate)
        Me.grpCtrlDate.Controls.Add(Me.LabelControl6)
        Me.grpCtrlDate.Controls.Add(Me.LabelControl5)
        Me.grpCtrlDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpCtrlDate.Location = New System.Drawing.Point(0, 0)
        Me.grpCtrlDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpCtrlDate.Name = "grpCtrlDate"
        Me.grpCtrlDate.Size = New System.Drawing.Size(253, 85)
        Me.grpCtrlDate.TabIndex = 0
        Me.grpCtrlDate.Text = "A/C Opening Date Range :"
        '
        'dte_Todate
        '
        Me.dte_Todate.EditValue = Nothing
        Me.dte_Todate.Location = New System.Drawing.Point(79, 55)
        Me.dte_Todate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dte_Todate.Name = "dte_Todate"
        Me.dte_Todate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.dte_Todate.Properties.Appearance.Options.UseFont = True
        Me.dte_Todate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dte_Todate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dte_Todate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.dte_Todate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dte_Todate.Size = New System.Drawing.Size(125, 20)
        Me.dte_Todate.TabIndex = 1
        '
        'dte_Fromdate
        '
        Me.dte_Fromdate.EditValue = Nothing
        Me.dte_Fromdate.Location = New System.Drawing.Point(79, 31)
        Me.dte_Fromdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dte_Fromdate.Name = "dte_Fromdate"
        Me.dte_Fromdate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.dte_Fromdate.Properties.Appearance.Options.UseFont = True
        Me.dte_Fromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dte_Fromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dte_Fromdate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.dte_Fromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dte_Fromdate.Size = New System.Drawing.Size(125, 20)
        Me.dte_Fromdate.TabIndex = 0
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(23, 58)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl6.TabIndex = 6
        Me.LabelControl6.Text = "To Date :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(8, 33)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl5.TabIndex = 5
        Me.LabelControl5.Text = "From Date :"
        '
        'but_Import
        '
        Me.but_Import.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but_Import.Appearance.Options.UseFont = True
        Me.but_Import.Enabled = False
        Me.but_Import.ImageOptions.Image = CType(resources.GetObject("but_Import.ImageOptions.Image"), System.Drawing.Image)
        Me.but_Import.Location = New System.Drawing.Point(34, 218)
        Me.but_Import.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.but_Import.Name = "but_Import"
        Me.but_Import.Size = New System.Drawing.Size(131, 31)
        Me.but_Import.TabIndex = 3
        Me.but_Import.Text = "&Import Sign"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "No.png")
        Me.ImageList1.Images.SetKeyName(1, "Yes.png")
        '
        'FrmDalvezoSignImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 383)
        Me.Controls.Add(Me.pnlctrlMain)
        Me.Controls.Add(Me.dckPnlSelection)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmDalvezoSignImport"
        Me.Text = "Signature Importing"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grConSignImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSignImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repPicSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDateAcOpen.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDateAcOpen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repImgcboStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlctrlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlctrlMain.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.chkSelectAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dckPnlSelection.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grpCtrlOther, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCtrlOther.ResumeLayout(False)
        CType(Me.chkAlreadyImported.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCtrlImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCtrlImg.ResumeLayout(False)
        CType(Me.grpCtrlDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCtrlDate.ResumeLayout(False)
        Me.grpCtrlDate.PerformLayout()
        CType(Me.dte_Todate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dte_Todate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dte_Fromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dte_Fromdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grConSignImport As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSignImport As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents pnlctrlMain As DevExpress.XtraEditors.PanelControl
    Friend WithEvents colSelect As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colCommonClientNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSign As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents but_Import As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAccOpenDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repDateAcOpen As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barbut_Exit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbut_Refresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tooltipSign As CCMToolTipCtrl
    Friend WithEvents repImgcboStatus As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents dckPnlSelection As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents but_Refresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grpCtrlDate As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dte_Todate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dte_Fromdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents repPicSign As DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
    Friend WithEvents RepositoryItemPictureEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents colFlag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInfo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grpCtrlImg As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpCtrlOther As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkAlreadyImported As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblSelectedCount As LinkLabel
    Friend WithEvents chkSelectAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents coHolder As DevExpress.XtraGrid.Columns.GridColumn
End Class
