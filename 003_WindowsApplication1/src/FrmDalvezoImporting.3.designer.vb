Partial Class FrmDalvezoImporting
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDalvezoImporting))
        Dim XyDiagram3D1 As DevExpress.XtraCharts.XYDiagram3D = New DevExpress.XtraCharts.XYDiagram3D()
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim StackedBar3DSeriesView1 As DevExpress.XtraCharts.StackedBar3DSeriesView = New DevExpress.XtraCharts.StackedBar3DSeriesView()
        Dim Series2 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim StackedBar3DSeriesView2 As DevExpress.XtraCharts.StackedBar3DSeriesView = New DevExpress.XtraCharts.StackedBar3DSeriesView()
        Dim StackedBar3DSeriesView3 As DevExpress.XtraCharts.StackedBar3DSeriesView = New DevExpress.XtraCharts.StackedBar3DSeriesView()
        Me.but_Import = New DevExpress.XtraEditors.SimpleButton()
        Me.but_downloadResp = New DevExpress.XtraEditors.SimpleButton()
        Me.txt_RespFile = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.hylnkSampleFile = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.butedit_ImportFile = New DevExpress.XtraEditors.ButtonEdit()
        Me.tabctrl_Stats = New DevExpress.XtraTab.XtraTabControl()
        Me.tabSignGrid = New DevExpress.XtraTab.XtraTabPage()
        Me.GrconSignstatus = New DevExpress.XtraGrid.GridControl()
        Me.GrvwSignStatus = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barbut_Import = New DevExpress.XtraBars.BarButtonItem()
        Me.barbut_Excel = New DevExpress.XtraBars.BarButtonItem()
        Me.barbut_Exit = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.dockmgrStats = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.hideContainerLeft = New DevExpress.XtraBars.Docking.AutoHideContainer()
        Me.dckpnl_Parameter = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.grpctrlOther = New DevExpress.XtraEditors.GroupControl()
        Me.cboHolder = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboFileName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.cboUser = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboClientCode = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.rdogrpStatus = New DevExpress.XtraEditors.RadioGroup()
        Me.butSubmit = New DevExpress.XtraEditors.SimpleButton()
        Me.grpCtrlDate = New DevExpress.XtraEditors.GroupControl()
        Me.dte_Todate = New DevExpress.XtraEditors.DateEdit()
        Me.dte_Fromdate = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.butRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.dckpnl_Import = New DevExpress.XtraBars.Docking.DockPanel()
        Me.ControlContainer1 = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.btnSignatureImport = New DevExpress.XtraEditors.SimpleButton()
        Me.lblRejectcount = New DevExpress.XtraEditors.LabelControl()
        Me.lblSuccesscount = New DevExpress.XtraEditors.LabelControl()
        Me.lblRejectstatus = New DevExpress.XtraEditors.LabelControl()
        Me.lblSuccessStatus = New DevExpress.XtraEditors.LabelControl()
        Me.RadioGrpImportInv = New DevExpress.XtraEditors.RadioGroup()
        Me.tabpgGraph = New DevExpress.XtraTab.XtraTabPage()
        Me.chrtctrl_Import = New DevExpress.XtraCharts.ChartControl()
        Me.tabpgGrid = New DevExpress.XtraTab.XtraTabPage()
        Me.grconImportStats = New DevExpress.XtraGrid.GridControl()
        Me.grVwImportStats = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_TransId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_FileName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Date = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_ClientCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Firmnumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Holder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_UserName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Status = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Info = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repMemedit_Info = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        Me.tabpgFile = New DevExpress.XtraTab.XtraTabPage()
        Me.webbrwXmlData = New System.Windows.Forms.WebBrowser()
        Me.fileDlgXml = New System.Windows.Forms.OpenFileDialog()
        Me.DockPanel5_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.ImageCollectionNewM = New DevExpress.Utils.ImageCollection(Me.components)
        Me.chkModifiedFlag = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.txt_RespFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.butedit_ImportFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabctrl_Stats, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabctrl_Stats.SuspendLayout()
        Me.tabSignGrid.SuspendLayout()
        CType(Me.GrconSignstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrvwSignStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dockmgrStats, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hideContainerLeft.SuspendLayout()
        Me.dckpnl_Parameter.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grpctrlOther, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpctrlOther.SuspendLayout()
        CType(Me.cboHolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rdogrpStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCtrlDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCtrlDate.SuspendLayout()
        CType(Me.dte_Todate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dte_Todate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dte_Fromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dte_Fromdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dckpnl_Import.SuspendLayout()
        Me.ControlContainer1.SuspendLayout()
        CType(Me.RadioGrpImportInv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpgGraph.SuspendLayout()
        CType(Me.chrtctrl_Import, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram3D1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBar3DSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBar3DSeriesView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StackedBar3DSeriesView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpgGrid.SuspendLayout()
        CType(Me.grconImportStats, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwImportStats, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repMemedit_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpgFile.SuspendLayout()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkModifiedFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'but_Import
        '
        Me.but_Import.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.but_Import.Appearance.Options.UseFont = True
        Me.but_Import.ImageOptions.Image = CType(resources.GetObject("but_Import.ImageOptions.Image"), System.Drawing.Image)
        Me.but_Import.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.but_Import.Location = New System.Drawing.Point(76, 224)
        Me.but_Import.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.but_Import.Name = "but_Import"
        Me.but_Import.Size = New System.Drawing.Size(112, 37)
        Me.but_Import.TabIndex = 4
        Me.but_Import.Text = "Import"
        '
        'but_downloadResp
        '
        Me.but_downloadResp.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.but_downloadResp.Appearance.Options.UseFont = True
        Me.but_downloadResp.Enabled = False
        Me.but_downloadResp.ImageOptions.Image = CType(resources.GetObject("but_downloadResp.ImageOptions.Image"), System.Drawing.Image)
        Me.but_downloadResp.Location = New System.Drawing.Point(119, 108)
        Me.but_downloadResp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.but_downloadResp.Name = "but_downloadResp"
        Me.but_downloadResp.Size = New System.Drawing.Size(137, 21)
        Me.but_downloadResp.TabIndex = 3
        Me.but_downloadResp.Text = "Save Reponse File"
        '
        'txt_RespFile
        '
        Me.txt_RespFile.EditValue = "Response.txt"
        Me.txt_RespFile.Location = New System.Drawing.Point(5, 84)
        Me.txt_RespFile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_RespFile.Name = "txt_RespFile"
        Me.txt_RespFile.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.txt_RespFile.Properties.Appearance.Options.UseFont = True
        Me.txt_RespFile.Size = New System.Drawing.Size(252, 20)
        Me.txt_RespFile.TabIndex = 2
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Location = New System.Drawing.Point(3, 65)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(103, 14)
        Me.LabelControl10.TabIndex = 6
        Me.LabelControl10.Text = "Response File Name:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(3, 10)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Import File :"
        '
        'hylnkSampleFile
        '
        Me.hylnkSampleFile.EditValue = "( Sample File )"
        Me.hylnkSampleFile.Location = New System.Drawing.Point(76, 8)
        Me.hylnkSampleFile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.hylnkSampleFile.Name = "hylnkSampleFile"
        Me.hylnkSampleFile.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hylnkSampleFile.Properties.Appearance.Options.UseFont = True
        Me.hylnkSampleFile.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hylnkSampleFile.Size = New System.Drawing.Size(85, 18)
        Me.hylnkSampleFile.TabIndex = 5
        '
        'butedit_ImportFile
        '
        Me.butedit_ImportFile.AllowDrop = True
        Me.butedit_ImportFile.Location = New System.Drawing.Point(5, 28)
        Me.butedit_ImportFile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.butedit_ImportFile.Name = "butedit_ImportFile"
        Me.butedit_ImportFile.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.butedit_ImportFile.Properties.Appearance.Options.UseFont = True
        Me.butedit_ImportFile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.butedit_ImportFile.Size = New System.Drawing.Size(252, 20)
        Me.butedit_ImportFile.TabIndex = 0
        '
        'tabctrl_Stats
        '
        Me.tabctrl_Stats.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabctrl_Stats.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Bottom
        Me.tabctrl_Stats.Location = New System.Drawing.Point(335, 31)
        Me.tabctrl_Stats.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tabctrl_Stats.Name = "tabctrl_Stats"
        Me.tabctrl_Stats.SelectedTabPage = Me.tabSignGrid
        Me.tabctrl_Stats.Size = New System.Drawing.Size(797, 355)
        Me.tabctrl_Stats.TabIndex = 2
        Me.tabctrl_Stats.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabpgGraph, Me.tabpgGrid, Me.tabpgFile, Me.tabSignGrid})
        '
        'tabSignGrid
        '
        Me.tabSignGrid.Appearance.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tabSignGrid.Appearance.Header.Options.UseFont = True
        Me.tabSignGrid.Controls.Add(Me.GrconSignstatus)
        Me.tabSignGrid.Name = "tabSignGrid"
        Me.tabSignGrid.Size = New System.Drawing.Size(791, 326)
        Me.tabSignGrid.Text = "Signature Status"
        '
        'GrconSignstatus
        '
        Me.GrconSignstatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrconSignstatus.Location = New System.Drawing.Point(0, 0)
        Me.GrconSignstatus.MainView = Me.GrvwSignStatus
        Me.GrconSignstatus.MenuManager = Me.BarManager1
        Me.GrconSignstatus.Name = "GrconSignstatus"
        Me.GrconSignstatus.Size = New System.Drawing.Size(791, 326)
        Me.GrconSignstatus.TabIndex = 0
        Me.GrconSignstatus.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrvwSignStatus})
        '
        'GrvwSignStatus
        '
        Me.GrvwSignStatus.GridControl = Me.GrconSignstatus
        Me.GrvwSignStatus.Name = "GrvwSignStatus"
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockManager = Me.dockmgrStats
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barbut_Import, Me.barbut_Excel, Me.barbut_Exit})
        Me.BarManager1.MaxItemId = 3
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barbut_Import), New DevExpress.XtraBars.LinkPersistInfo(Me.barbut_Excel, True), New DevExpress.XtraBars.LinkPersistInfo(Me.barbut_Exit, True)})
        Me.Bar1.Text = "Tools"
        '
        'barbut_Import
        '
        Me.barbut_Import.Caption = "Import"
        Me.barbut_Import.Id = 0
        Me.barbut_Import.ImageOptions.Image = CType(resources.GetObject("barbut_Import.ImageOptions.Image"), System.Drawing.Image)
        Me.barbut_Import.ImageOptions.LargeImage = CType(resources.GetObject("barbut_Import.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barbut_Import.Name = "barbut_Import"
        Me.barbut_Import.PaintStyle = CType((DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu Or DevExpress.XtraBars.BarItemPaintStyle.CaptionInControl), DevExpress.XtraBars.BarItemPaintStyle)
        Me.barbut_Import.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'barbut_Excel
        '
        Me.barbut_Excel.Caption = "Excel"
        Me.barbut_Excel.Id = 1
        Me.barbut_Excel.ImageOptions.Image = CType(resources.GetObject("barbut_Excel.ImageOptions.Image"), System.Drawing.Image)
        Me.barbut_Excel.ImageOptions.LargeImage = CType(resources.GetObject("barbut_Excel.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barbut_Excel.Name = "barbut_Excel"
        Me.barbut_Excel.PaintStyle = CType((DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu Or DevExpress.XtraBars.BarItemPaintStyle.CaptionInControl), DevExpress.XtraBars.BarItemPaintStyle)
        '
        'barbut_Exit
        '
        Me.barbut_Exit.Caption = "Exit"
        Me.barbut_Exit.Id = 2
        Me.barbut_Exit.ImageOptions.Image = CType(resources.GetObject("barbut_Exit.ImageOptions.Image"), System.Drawing.Image)
        Me.barbut_Exit.ImageOptions.LargeImage = CType(resources.GetObject("barbut_Exit.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barbut_Exit.Name = "barbut_Exit"
        Me.barbut_Exit.PaintStyle = CType((DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu Or DevExpress.XtraBars.BarItemPaintStyle.CaptionInControl), DevExpress.XtraBars.BarItemPaintStyle)
        '
        'Bar3
        '
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1132, 31)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 386)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1132, 23)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 355)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1132, 31)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 355)
        '
        'dockmgrStats
        '
        Me.dockmgrStats.AutoHideContainers.AddRange(New DevExpress.XtraBars.Docking.AutoHideContainer() {Me.hideContainerLeft})
        Me.dockmgrStats.Form = Me
        Me.dockmgrStats.MenuManager = Me.BarManager1
        Me.dockmgrStats.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.dckpnl_Import})
        Me.dockmgrStats.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl"})
        '
        'hideContainerLeft
        '
        Me.hideContainerLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.hideContainerLeft.Controls.Add(Me.dckpnl_Parameter)
        Me.hideContainerLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.hideContainerLeft.Location = New System.Drawing.Point(0, 31)
        Me.hideContainerLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.hideContainerLeft.Name = "hideContainerLeft"
        Me.hideContainerLeft.Size = New System.Drawing.Size(19, 355)
        '
        'dckpnl_Parameter
        '
        Me.dckpnl_Parameter.Controls.Add(Me.DockPanel1_Container)
        Me.dckpnl_Parameter.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.dckpnl_Parameter.ID = New System.Guid("d787c259-ac82-490b-a7e6-628a35ddcdb7")
        Me.dckpnl_Parameter.Location = New System.Drawing.Point(-218, 0)
        Me.dckpnl_Parameter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dckpnl_Parameter.Name = "dckpnl_Parameter"
        Me.dckpnl_Parameter.OriginalSize = New System.Drawing.Size(218, 200)
        Me.dckpnl_Parameter.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.dckpnl_Parameter.SavedIndex = 0
        Me.dckpnl_Parameter.Size = New System.Drawing.Size(218, 355)
        Me.dckpnl_Parameter.Text = "Parameters"
        Me.dckpnl_Parameter.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.grpctrlOther)
        Me.DockPanel1_Container.Controls.Add(Me.butSubmit)
        Me.DockPanel1_Container.Controls.Add(Me.grpCtrlDate)
        Me.DockPanel1_Container.Controls.Add(Me.butRefresh)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 23)
        Me.DockPanel1_Container.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(209, 328)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'grpctrlOther
        '
        Me.grpctrlOther.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grpctrlOther.Appearance.Options.UseFont = True
        Me.grpctrlOther.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grpctrlOther.AppearanceCaption.Options.UseFont = True
        Me.grpctrlOther.Controls.Add(Me.cboHolder)
        Me.grpctrlOther.Controls.Add(Me.cboFileName)
        Me.grpctrlOther.Controls.Add(Me.LabelControl9)
        Me.grpctrlOther.Controls.Add(Me.cboUser)
        Me.grpctrlOther.Controls.Add(Me.cboClientCode)
        Me.grpctrlOther.Controls.Add(Me.LabelControl8)
        Me.grpctrlOther.Controls.Add(Me.LabelControl7)
        Me.grpctrlOther.Controls.Add(Me.LabelControl4)
        Me.grpctrlOther.Controls.Add(Me.LabelControl3)
        Me.grpctrlOther.Controls.Add(Me.rdogrpStatus)
        Me.grpctrlOther.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpctrlOther.Location = New System.Drawing.Point(0, 73)
        Me.grpctrlOther.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpctrlOther.Name = "grpctrlOther"
        Me.grpctrlOther.Size = New System.Drawing.Size(209, 203)
        Me.grpctrlOther.TabIndex = 6
        Me.grpctrlOther.Text = "Other Criteria"
        '
        'cboHolder
        '
        Me.cboHolder.EditValue = "All Holder"
        Me.cboHolder.Location = New System.Drawing.Point(80, 47)
        Me.cboHolder.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboHolder.Name = "cboHolder"
        Me.cboHolder.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.cboHolder.Properties.Appearance.Options.UseFont = True
        Me.cboHolder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHolder.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboHolder.Properties.Items.AddRange(New Object() {"All Holder", "1", "2", "3"})
        Me.cboHolder.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboHolder.Size = New System.Drawing.Size(92, 20)
        Me.cboHolder.TabIndex = 12
        '
        'cboFileName
        '
        Me.cboFileName.Location = New System.Drawing.Point(18, 112)
        Me.cboFileName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboFileName.Name = "cboFileName"
        Me.cboFileName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.cboFileName.Properties.Appearance.Options.UseFont = True
        Me.cboFileName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFileName.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboFileName.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboFileName.Size = New System.Drawing.Size(153, 20)
        Me.cboFileName.TabIndex = 3
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Location = New System.Drawing.Point(8, 97)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl9.TabIndex = 11
        Me.LabelControl9.Text = "File Name :"
        '
        'cboUser
        '
        Me.cboUser.Location = New System.Drawing.Point(80, 71)
        Me.cboUser.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboUser.Name = "cboUser"
        Me.cboUser.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.cboUser.Properties.Appearance.Options.UseFont = True
        Me.cboUser.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboUser.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboUser.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboUser.Size = New System.Drawing.Size(92, 20)
        Me.cboUser.TabIndex = 2
        '
        'cboClientCode
        '
        Me.cboClientCode.Location = New System.Drawing.Point(80, 24)
        Me.cboClientCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboClientCode.Name = "cboClientCode"
        Me.cboClientCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.cboClientCode.Properties.Appearance.Options.UseFont = True
        Me.cboClientCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboClientCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboClientCode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboClientCode.Size = New System.Drawing.Size(93, 20)
        Me.cboClientCode.TabIndex = 0
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(6, 136)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl8.TabIndex = 7
        Me.LabelControl8.Text = "Status :"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(6, 73)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl7.TabIndex = 6
        Me.LabelControl7.Text = "User Name :"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(6, 50)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Holder :"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(4, 26)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Client Code :"
        '
        'rdogrpStatus
        '
        Me.rdogrpStatus.EditValue = "A"
        Me.rdogrpStatus.Location = New System.Drawing.Point(18, 151)
        Me.rdogrpStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rdogrpStatus.Name = "rdogrpStatus"
        Me.rdogrpStatus.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.rdogrpStatus.Properties.Appearance.Options.UseFont = True
        Me.rdogrpStatus.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("S", "Success"), New DevExpress.XtraEditors.Controls.RadioGroupItem("A", "All"), New DevExpress.XtraEditors.Controls.RadioGroupItem("R", "Rejected")})
        Me.rdogrpStatus.Size = New System.Drawing.Size(153, 45)
        Me.rdogrpStatus.TabIndex = 4
        '
        'butSubmit
        '
        Me.butSubmit.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.butSubmit.Appearance.Options.UseFont = True
        Me.butSubmit.Location = New System.Drawing.Point(91, 295)
        Me.butSubmit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.butSubmit.Name = "butSubmit"
        Me.butSubmit.Size = New System.Drawing.Size(72, 23)
        Me.butSubmit.TabIndex = 7
        Me.butSubmit.Text = "Submit"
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
        Me.grpCtrlDate.Size = New System.Drawing.Size(209, 73)
        Me.grpCtrlDate.TabIndex = 5
        Me.grpCtrlDate.Text = "Date Criteria"
        '
        'dte_Todate
        '
        Me.dte_Todate.EditValue = Nothing
        Me.dte_Todate.Location = New System.Drawing.Point(80, 48)
        Me.dte_Todate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dte_Todate.Name = "dte_Todate"
        Me.dte_Todate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.dte_Todate.Properties.Appearance.Options.UseFont = True
        Me.dte_Todate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dte_Todate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dte_Todate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.dte_Todate.Size = New System.Drawing.Size(93, 20)
        Me.dte_Todate.TabIndex = 1
        '
        'dte_Fromdate
        '
        Me.dte_Fromdate.EditValue = Nothing
        Me.dte_Fromdate.Location = New System.Drawing.Point(80, 24)
        Me.dte_Fromdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dte_Fromdate.Name = "dte_Fromdate"
        Me.dte_Fromdate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.dte_Fromdate.Properties.Appearance.Options.UseFont = True
        Me.dte_Fromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dte_Fromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dte_Fromdate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.dte_Fromdate.Size = New System.Drawing.Size(93, 20)
        Me.dte_Fromdate.TabIndex = 0
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(9, 50)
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
        Me.LabelControl5.Location = New System.Drawing.Point(8, 26)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl5.TabIndex = 5
        Me.LabelControl5.Text = "From Date :"
        '
        'butRefresh
        '
        Me.butRefresh.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.butRefresh.Appearance.Options.UseFont = True
        Me.butRefresh.Location = New System.Drawing.Point(14, 295)
        Me.butRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.butRefresh.Name = "butRefresh"
        Me.butRefresh.Size = New System.Drawing.Size(72, 23)
        Me.butRefresh.TabIndex = 8
        Me.butRefresh.Text = "Refresh"
        '
        'dckpnl_Import
        '
        Me.dckpnl_Import.Controls.Add(Me.ControlContainer1)
        Me.dckpnl_Import.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.dckpnl_Import.FloatSize = New System.Drawing.Size(316, 200)
        Me.dckpnl_Import.ID = New System.Guid("7ae70361-e4e6-477c-abe1-9c226515b7f2")
        Me.dckpnl_Import.Location = New System.Drawing.Point(19, 31)
        Me.dckpnl_Import.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dckpnl_Import.Name = "dckpnl_Import"
        Me.dckpnl_Import.Options.AllowDockFill = False
        Me.dckpnl_Import.Options.AllowDockRight = False
        Me.dckpnl_Import.Options.AllowDockTop = False
        Me.dckpnl_Import.Options.AllowFloating = False
        Me.dckpnl_Import.OriginalSize = New System.Drawing.Size(316, 200)
        Me.dckpnl_Import.Size = New System.Drawing.Size(316, 355)
        Me.dckpnl_Import.Text = "Import"
        '
        'ControlContainer1
        '
        Me.ControlContainer1.Controls.Add(Me.chkModifiedFlag)
        Me.ControlContainer1.Controls.Add(Me.btnSignatureImport)
        Me.ControlContainer1.Controls.Add(Me.lblRejectcount)
        Me.ControlContainer1.Controls.Add(Me.lblSuccesscount)
        Me.ControlContainer1.Controls.Add(Me.lblRejectstatus)
        Me.ControlContainer1.Controls.Add(Me.lblSuccessStatus)
        Me.ControlContainer1.Controls.Add(Me.RadioGrpImportInv)
        Me.ControlContainer1.Controls.Add(Me.but_Import)
        Me.ControlContainer1.Controls.Add(Me.LabelControl1)
        Me.ControlContainer1.Controls.Add(Me.hylnkSampleFile)
        Me.ControlContainer1.Controls.Add(Me.but_downloadResp)
        Me.ControlContainer1.Controls.Add(Me.butedit_ImportFile)
        Me.ControlContainer1.Controls.Add(Me.txt_RespFile)
        Me.ControlContainer1.Controls.Add(Me.LabelControl10)
        Me.ControlContainer1.Location = New System.Drawing.Point(4, 23)
        Me.ControlContainer1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ControlContainer1.Name = "ControlContainer1"
        Me.ControlContainer1.Size = New System.Drawing.Size(307, 328)
        Me.ControlContainer1.TabIndex = 0
        '
        'btnSignatureImport
        '
        Me.btnSignatureImport.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.btnSignatureImport.Appearance.Options.UseFont = True
        Me.btnSignatureImport.ImageOptions.Image = CType(resources.GetObject("btnSignatureImport.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSignatureImport.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnSignatureImport.Location = New System.Drawing.Point(66, 267)
        Me.btnSignatureImport.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnSignatureImport.Name = "btnSignatureImport"
        Me.btnSignatureImport.Size = New System.Drawing.Size(131, 37)
        Me.btnSignatureImport.TabIndex = 9
        Me.btnSignatureImport.Text = "Signature Import"
        '
        'lblRejectcount
        '
        Me.lblRejectcount.Location = New System.Drawing.Point(230, 189)
        Me.lblRejectcount.Name = "lblRejectcount"
        Me.lblRejectcount.Size = New System.Drawing.Size(0, 13)
        Me.lblRejectcount.TabIndex = 10
        '
        'lblSuccesscount
        '
        Me.lblSuccesscount.Location = New System.Drawing.Point(102, 189)
        Me.lblSuccesscount.Name = "lblSuccesscount"
        Me.lblSuccesscount.Size = New System.Drawing.Size(0, 13)
        Me.lblSuccesscount.TabIndex = 9
        '
        'lblRejectstatus
        '
        Me.lblRejectstatus.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.lblRejectstatus.Appearance.Options.UseFont = True
        Me.lblRejectstatus.Location = New System.Drawing.Point(152, 189)
        Me.lblRejectstatus.Name = "lblRejectstatus"
        Me.lblRejectstatus.Size = New System.Drawing.Size(74, 14)
        Me.lblRejectstatus.TabIndex = 9
        Me.lblRejectstatus.Text = "Reject Status -"
        '
        'lblSuccessStatus
        '
        Me.lblSuccessStatus.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.lblSuccessStatus.Appearance.Options.UseFont = True
        Me.lblSuccessStatus.Location = New System.Drawing.Point(17, 189)
        Me.lblSuccessStatus.Name = "lblSuccessStatus"
        Me.lblSuccessStatus.Size = New System.Drawing.Size(83, 14)
        Me.lblSuccessStatus.TabIndex = 8
        Me.lblSuccessStatus.Text = "Success Status -"
        '
        'RadioGrpImportInv
        '
        Me.RadioGrpImportInv.Location = New System.Drawing.Point(5, 144)
        Me.RadioGrpImportInv.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioGrpImportInv.MenuManager = Me.BarManager1
        Me.RadioGrpImportInv.Name = "RadioGrpImportInv"
        Me.RadioGrpImportInv.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Client Import"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Investment Account")})
        Me.RadioGrpImportInv.Size = New System.Drawing.Size(252, 26)
        Me.RadioGrpImportInv.TabIndex = 7
        Me.RadioGrpImportInv.Visible = False
        '
        'tabpgGraph
        '
        Me.tabpgGraph.Appearance.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tabpgGraph.Appearance.Header.Options.UseFont = True
        Me.tabpgGraph.Controls.Add(Me.chrtctrl_Import)
        Me.tabpgGraph.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tabpgGraph.Name = "tabpgGraph"
        Me.tabpgGraph.Size = New System.Drawing.Size(791, 326)
        Me.tabpgGraph.Text = "Graph"
        '
        'chrtctrl_Import
        '
        Me.chrtctrl_Import.CrosshairOptions.ShowValueLabels = True
        XyDiagram3D1.RotationMatrixSerializable = "0.766044443118978;-0.219846310392954;0.604022773555054;0;0;0.939692620785908;0.34" &
    "2020143325669;0;-0.642787609686539;-0.262002630229385;0.719846310392954;0;0;0;0;1"
        XyDiagram3D1.RuntimeRotation = True
        XyDiagram3D1.RuntimeScrolling = True
        XyDiagram3D1.RuntimeZooming = True
        Me.chrtctrl_Import.Diagram = XyDiagram3D1
        Me.chrtctrl_Import.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chrtctrl_Import.Legend.Name = "Default Legend"
        Me.chrtctrl_Import.Location = New System.Drawing.Point(0, 0)
        Me.chrtctrl_Import.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chrtctrl_Import.Name = "chrtctrl_Import"
        Series1.Name = "Series 1"
        Series1.View = StackedBar3DSeriesView1
        Series2.Name = "Series 2"
        Series2.View = StackedBar3DSeriesView2
        Me.chrtctrl_Import.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1, Series2}
        Me.chrtctrl_Import.SeriesTemplate.View = StackedBar3DSeriesView3
        Me.chrtctrl_Import.Size = New System.Drawing.Size(791, 326)
        Me.chrtctrl_Import.TabIndex = 0
        Me.chrtctrl_Import.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.[True]
        '
        'tabpgGrid
        '
        Me.tabpgGrid.Appearance.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tabpgGrid.Appearance.Header.Options.UseFont = True
        Me.tabpgGrid.Controls.Add(Me.grconImportStats)
        Me.tabpgGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tabpgGrid.Name = "tabpgGrid"
        Me.tabpgGrid.Size = New System.Drawing.Size(791, 326)
        Me.tabpgGrid.Text = "Table"
        '
        'grconImportStats
        '
        Me.grconImportStats.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconImportStats.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconImportStats.Location = New System.Drawing.Point(0, 0)
        Me.grconImportStats.MainView = Me.grVwImportStats
        Me.grconImportStats.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconImportStats.Name = "grconImportStats"
        Me.grconImportStats.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repMemedit_Info})
        Me.grconImportStats.Size = New System.Drawing.Size(791, 326)
        Me.grconImportStats.TabIndex = 0
        Me.grconImportStats.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwImportStats})
        '
        'grVwImportStats
        '
        Me.grVwImportStats.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_TransId, Me.col_FileName, Me.col_Date, Me.col_ClientCode, Me.col_Firmnumber, Me.col_Holder, Me.col_UserName, Me.col_Status, Me.col_Info})
        Me.grVwImportStats.GridControl = Me.grconImportStats
        Me.grVwImportStats.Name = "grVwImportStats"
        Me.grVwImportStats.OptionsView.ColumnAutoWidth = False
        Me.grVwImportStats.OptionsView.EnableAppearanceEvenRow = True
        Me.grVwImportStats.OptionsView.EnableAppearanceOddRow = True
        '
        'col_TransId
        '
        Me.col_TransId.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_TransId.AppearanceHeader.Options.UseFont = True
        Me.col_TransId.AppearanceHeader.Options.UseTextOptions = True
        Me.col_TransId.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_TransId.Caption = "Transaction"
        Me.col_TransId.FieldName = "TRANSACTIONID"
        Me.col_TransId.Name = "col_TransId"
        Me.col_TransId.Visible = True
        Me.col_TransId.VisibleIndex = 0
        '
        'col_FileName
        '
        Me.col_FileName.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_FileName.AppearanceHeader.Options.UseFont = True
        Me.col_FileName.AppearanceHeader.Options.UseTextOptions = True
        Me.col_FileName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_FileName.Caption = "FileName"
        Me.col_FileName.FieldName = "FILENAME"
        Me.col_FileName.Name = "col_FileName"
        Me.col_FileName.OptionsColumn.AllowEdit = False
        Me.col_FileName.Visible = True
        Me.col_FileName.VisibleIndex = 1
        Me.col_FileName.Width = 107
        '
        'col_Date
        '
        Me.col_Date.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.col_Date.AppearanceHeader.Options.UseFont = True
        Me.col_Date.Caption = "Trans Date"
        Me.col_Date.FieldName = "TRANDATE"
        Me.col_Date.Name = "col_Date"
        Me.col_Date.Visible = True
        Me.col_Date.VisibleIndex = 2
        '
        'col_ClientCode
        '
        Me.col_ClientCode.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_ClientCode.AppearanceHeader.Options.UseFont = True
        Me.col_ClientCode.AppearanceHeader.Options.UseTextOptions = True
        Me.col_ClientCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_ClientCode.Caption = "Client Code"
        Me.col_ClientCode.FieldName = "CLIENTCODE"
        Me.col_ClientCode.Name = "col_ClientCode"
        Me.col_ClientCode.OptionsColumn.AllowEdit = False
        Me.col_ClientCode.Visible = True
        Me.col_ClientCode.VisibleIndex = 3
        Me.col_ClientCode.Width = 87
        '
        'col_Firmnumber
        '
        Me.col_Firmnumber.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_Firmnumber.AppearanceHeader.Options.UseFont = True
        Me.col_Firmnumber.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Firmnumber.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Firmnumber.Caption = "FirmNumber"
        Me.col_Firmnumber.FieldName = "FIRMNUMBER"
        Me.col_Firmnumber.Name = "col_Firmnumber"
        Me.col_Firmnumber.OptionsColumn.AllowEdit = False
        Me.col_Firmnumber.Visible = True
        Me.col_Firmnumber.VisibleIndex = 4
        Me.col_Firmnumber.Width = 108
        '
        'col_Holder
        '
        Me.col_Holder.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_Holder.AppearanceHeader.Options.UseFont = True
        Me.col_Holder.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Holder.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Holder.Caption = "Holder"
        Me.col_Holder.FieldName = "HOLDER"
        Me.col_Holder.Name = "col_Holder"
        Me.col_Holder.OptionsColumn.AllowEdit = False
        Me.col_Holder.Visible = True
        Me.col_Holder.VisibleIndex = 5
        Me.col_Holder.Width = 82
        '
        'col_UserName
        '
        Me.col_UserName.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_UserName.AppearanceHeader.Options.UseFont = True
        Me.col_UserName.AppearanceHeader.Options.UseTextOptions = True
        Me.col_UserName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_UserName.Caption = "UserName"
        Me.col_UserName.FieldName = "USERNAME"
        Me.col_UserName.Name = "col_UserName"
        Me.col_UserName.OptionsColumn.AllowEdit = False
        Me.col_UserName.Visible = True
        Me.col_UserName.VisibleIndex = 6
        Me.col_UserName.Width = 82
        '
        'col_Status
        '
        Me.col_Status.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_Status.AppearanceHeader.Options.UseFont = True
        Me.col_Status.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Status.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Status.Caption = "Status"
        Me.col_Status.FieldName = "STATUS"
        Me.col_Status.Name = "col_Status"
        Me.col_Status.OptionsColumn.AllowEdit = False
        Me.col_Status.Visible = True
        Me.col_Status.VisibleIndex = 7
        Me.col_Status.Width = 82
        '
        'col_Info
        '
        Me.col_Info.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_Info.AppearanceHeader.Options.UseFont = True
        Me.col_Info.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Info.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Info.Caption = "Info"
        Me.col_Info.ColumnEdit = Me.repMemedit_Info
        Me.col_Info.FieldName = "INFO"
        Me.col_Info.Name = "col_Info"
        Me.col_Info.Visible = True
        Me.col_Info.VisibleIndex = 8
        Me.col_Info.Width = 73
        '
        'repMemedit_Info
        '
        Me.repMemedit_Info.AutoHeight = False
        Me.repMemedit_Info.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repMemedit_Info.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repMemedit_Info.Name = "repMemedit_Info"
        Me.repMemedit_Info.ReadOnly = True
        '
        'tabpgFile
        '
        Me.tabpgFile.Appearance.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabpgFile.Appearance.Header.Options.UseFont = True
        Me.tabpgFile.Controls.Add(Me.webbrwXmlData)
        Me.tabpgFile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tabpgFile.Name = "tabpgFile"
        Me.tabpgFile.Size = New System.Drawing.Size(791, 326)
        Me.tabpgFile.Text = "File Content"
        '
        'webbrwXmlData
        '
        Me.webbrwXmlData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webbrwXmlData.Location = New System.Drawing.Point(0, 0)
        Me.webbrwXmlData.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.webbrwXmlData.MinimumSize = New System.Drawing.Size(17, 16)
        Me.webbrwXmlData.Name = "webbrwXmlData"
        Me.webbrwXmlData.Size = New System.Drawing.Size(791, 326)
        Me.webbrwXmlData.TabIndex = 0
        '
        'fileDlgXml
        '
        Me.fileDlgXml.Filter = "Xml|*.xml"
        Me.fileDlgXml.Title = "Open Xml File"
        '
        'DockPanel5_Container
        '
        Me.DockPanel5_Container.Location = New System.Drawing.Point(4, 24)
        Me.DockPanel5_Container.Name = "DockPanel5_Container"
        Me.DockPanel5_Container.Size = New System.Drawing.Size(192, 375)
        Me.DockPanel5_Container.TabIndex = 0
        '
        'ImageCollectionNewM
        '
        Me.ImageCollectionNewM.ImageStream = CType(resources.GetObject("ImageCollectionNewM.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNewM.InsertGalleryImage("exporttoxls_16x16.png", "images/export/exporttoxls_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/export/exporttoxls_16x16.png"), 0)
        Me.ImageCollectionNewM.Images.SetKeyName(0, "exporttoxls_16x16.png")
        '
        'chkModifiedFlag
        '
        Me.chkModifiedFlag.Location = New System.Drawing.Point(182, 7)
        Me.chkModifiedFlag.MenuManager = Me.BarManager1
        Me.chkModifiedFlag.Name = "chkModifiedFlag"
        Me.chkModifiedFlag.Properties.Caption = "Modified Flag"
        Me.chkModifiedFlag.Size = New System.Drawing.Size(97, 19)
        Me.chkModifiedFlag.TabIndex = 11
        Me.chkModifiedFlag.Visible = False
        '
        'FrmDalvezoImporting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1132, 409)
        Me.Controls.Add(Me.tabctrl_Stats)
        Me.Controls.Add(Me.dckpnl_Import)
        Me.Controls.Add(Me.hideContainerLeft)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmDalvezoImporting"
        Me.Text = "Importing data"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.txt_RespFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.butedit_ImportFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabctrl_Stats, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabctrl_Stats.ResumeLayout(False)
        Me.tabSignGrid.ResumeLayout(False)
        CType(Me.GrconSignstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrvwSignStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dockmgrStats, System.ComponentModel.ISupportInitialize).EndInit()
        Me.hideContainerLeft.ResumeLayout(False)
        Me.dckpnl_Parameter.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grpctrlOther, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpctrlOther.ResumeLayout(False)
        Me.grpctrlOther.PerformLayout()
        CType(Me.cboHolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rdogrpStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCtrlDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCtrlDate.ResumeLayout(False)
        Me.grpCtrlDate.PerformLayout()
        CType(Me.dte_Todate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dte_Todate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dte_Fromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dte_Fromdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dckpnl_Import.ResumeLayout(False)
        Me.ControlContainer1.ResumeLayout(False)
        Me.ControlContainer1.PerformLayout()
        CType(Me.RadioGrpImportInv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpgGraph.ResumeLayout(False)
        CType(XyDiagram3D1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBar3DSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBar3DSeriesView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StackedBar3DSeriesView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chrtctrl_Import, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpgGrid.ResumeLayout(False)
        CType(Me.grconImportStats, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwImportStats, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repMemedit_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpgFile.ResumeLayout(False)
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkModifiedFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
